Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Bidding Routines"

    Private Sub BtnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGo.Click

        'This Procedure does elementary checks on the bid. It makes sure that a bid amount, trump suit and High/Low option are checked. 

        If DealerBids = True Then
            'If the player has to bid as the dealer then they must not check Pass
            If RBPass.Checked = True Then
                MessageBox.Show(My.Settings.Pname & " you have to make a bid as Dealer as all other players passed. Please try again", "Must make Bid", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                RBPass.Checked = False
                Exit Sub
            End If
        End If


        '1. If they Check any amount then they have to check High or Low

        If BtnBid3.Checked = True Or BtnBid4.Checked = True Or BtnBid5.Checked = True Or BtnBid6.Checked = True Or BtnBid7.Checked = True Then
            'If they have not then we need to ask them to check them
            If BtnHigh.Checked = False And BtnLow.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Check more or click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '2. If they Check any amount then they have to check a trump suit or no trump

        If BtnBid3.Checked = True Or BtnBid4.Checked = True Or BtnBid5.Checked = True Or BtnBid6.Checked = True Or BtnBid7.Checked = True Then
            'If they have not then we need to ask them to check them
            If RBClubs.Checked = False And RBHearts.Checked = False And RBSpades.Checked = False And RBDiamonds.Checked = False And BtnNo.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Check more or click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '3. If they Check a Trump suit or No Trumps, then they have to check High or Low

        If RBClubs.Checked = True Or RBHearts.Checked = True Or RBSpades.Checked = True Or RBDiamonds.Checked = True Or BtnNo.Checked = True Then
            'If they have not then we need to ask them to check them
            If BtnHigh.Checked = False And BtnLow.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '4. If they Check a Trump suit or No Trumps, then they have to check a number

        If RBClubs.Checked = True Or RBHearts.Checked = True Or RBSpades.Checked = True Or RBDiamonds.Checked = True Or BtnNo.Checked = True Then
            'If they have not then we need to ask them to check them
            If BtnBid3.Checked = False And BtnBid4.Checked = False And BtnBid5.Checked = False And BtnBid6.Checked = False And BtnBid7.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '5. If they Check High or Low then they have to check a number

        If BtnHigh.Checked = True Or BtnLow.Checked = True Then
            'If they have not then we need to ask them to check them
            If BtnBid3.Checked = False And BtnBid4.Checked = False And BtnBid5.Checked = False And BtnBid6.Checked = False And BtnBid7.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        '6. If they Check High or Low then they have to check a Trump suit or NoTrump

        If BtnHigh.Checked = True Or BtnLow.Checked = True Then
            'If they have not then we need to ask them to check them
            If RBClubs.Checked = False And RBHearts.Checked = False And RBSpades.Checked = False And RBDiamonds.Checked = False And BtnNo.Checked = False Then
                MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If


        '7. If they Pass then they cannot check anything else

        If RBPass.Checked = True Then
            'If they have checked anything else then we need to tell them
            If BtnBid3.Checked = True Or BtnBid4.Checked = True Or BtnBid5.Checked = True Or BtnBid6.Checked = True Or BtnBid7.Checked = True Or BtnHigh.Checked = True Or BtnLow.Checked = True Or BtnNo.Checked = True Or RBDiamonds.Checked = True Or RBClubs.Checked = True Or RBHearts.Checked = True Or RBSpades.Checked = True Then
                MessageBox.Show("You have already clicked Pass. You cannot Bid and Pass. Press Reset button.", "Please click Reset button", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        '8. If they Check a Bid number then they have to select High or Low and No Trump or a suit

        If BtnBid3.Checked = True Or BtnBid4.Checked = True Or BtnBid5.Checked = True Or BtnBid6.Checked = True Or BtnBid7.Checked = True Then
            If BtnHigh.Checked = False And BtnLow.Checked = False And BtnNo.Checked = False Then
                MessageBox.Show("You have not clicked on Number and Trump and High or Low. Press Reset button to start again.", "Please click Reset button.", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        '9. If they Check nothing at all then they have to bid or Pass

        If BtnBid3.Checked = False And BtnBid4.Checked = False And BtnBid5.Checked = False And BtnBid6.Checked = False And BtnBid7.Checked = False And RBPass.Checked = False Then
            MessageBox.Show(My.Settings.Pname & ". you have not checked all the required buttons. Check more or click Reset and start again.", "Correct number buttons not checked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        '##################################################################################################################################################################################################################################
        'So, the above way of checking for the correct buttons being checked is laborious but needs to check for every eventuality. 
        'Now if a Players bid is higher than all the others then we need to reflect that by 1 - putting that bid in the Bid(1) array.
        '2 - Hiding the bid box so the bidding can carry on.
        '##################################################################################################################################################################################################################################

        'First see if they have checked Pass.

        If RBPass.Checked = True Then
            ' A pass leaves Bid(1) as it was. Hiding the box and setting CarryOn lets the bidding
            ' carry on past the human player.
            Pass(1) = True
            DeleteChecks()
            CarryOn = True
            High(1) = False
            Low(1) = False
            GroupBoxBid.Visible = False
            Exit Sub
        End If


        'Next run through the options for each bid number. 1-Bid not high enough. 2-Bid Low. 3-Bid High. 4-Bid High and No Trumps. 5-Bid Low and No trumps.


        '#############################################################################################################################

        'BID 3

        '###########################    NO TRUMPS IS NOT CHECKED     #################################################################


        If BtnBid3.Checked = True And BtnNo.Checked = False Then

            ' Clearing Pass here means a bid that was accepted cannot leave Pass checked along
            ' with it.
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) >= 3 Or Bid(2) >= 3 Or Bid(4) >= 3 Then
                MessageBox.Show(My.Settings.Pname & " this bid or higher has already been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                DeleteChecks()
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 3, Low but not the No Trumps button.
            If BtnBid3.Checked = True And BtnLow.Checked = True Then

                Bid(1) = 3
                Low(1) = True

                'This test will be if they checked Number 3 but High.
            End If

            ' High and Low are tested separately, so a rule-3 or rule-5 failure has already exited
            ' before this point. Only one of the two flags is set by this path.
            If BtnBid3.Checked = True And BtnHigh.Checked = True Then

                Bid(1) = 3
                High(1) = True
            End If
        End If

        '################################      CHECKED NO TRUMPS     #############################################

        If BtnBid3.Checked = True And BtnNo.Checked = True Then

            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) > 3 Or Bid(2) > 3 Or Bid(4) > 3 Then
                MessageBox.Show(My.Settings.Pname & " a higher bid has been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                DeleteChecks()
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 3, no trumps and high.
            If BtnBid3.Checked = True And BtnNo.Checked = True And BtnHigh.Checked = True Then

                Bid(1) = 3
                High(1) = True
                NoTrumps(1) = True

                'This test will be if they checked Number 3 no trumps but Low.
            End If

            If BtnBid3.Checked = True And BtnNo.Checked = True And BtnLow.Checked = True Then
                Bid(1) = 3
                NoTrumps(1) = True
                Low(1) = True
            End If

        End If

        '#############################################################################################################################

        'BID 4

        '############################    NO TRUMPS NOT CHECKED     ###################################################

        If BtnBid4.Checked = True And BtnNo.Checked = False Then

            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) >= 4 Or Bid(4) >= 4 Or Bid(2) >= 4 Then
                MessageBox.Show(My.Settings.Pname & " this bid or higher has already been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                ' Unlike the bid-3 and no-trump rejections, this clears only the amount and the
                ' High/Low buttons. A suit the player checked stays selected for the next try.
                BtnBid4.Checked = False
                BtnHigh.Checked = False
                BtnLow.Checked = False
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 4, Low
            If BtnBid4.Checked = True And BtnLow.Checked = True Then
                Bid(1) = 4
                Low(1) = True

                'This test will be if they checked Bid 4, High
            End If
            If BtnBid4.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 4
                High(1) = True
            End If
        End If

        '###############################    NO TRUMPS CHECKED     ####################################################

        If BtnBid4.Checked = True And BtnNo.Checked = True Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) > 4 Or Bid(2) > 4 Or Bid(4) > 4 Then

                MessageBox.Show(My.Settings.Pname & " a higher bid has been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                DeleteChecks()
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 4, No, High.
            If BtnBid4.Checked = True And BtnNo.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 4
                High(1) = True
                NoTrumps(1) = True

                'This test will be if they checked Bid 4, No, Low.
            End If

            If BtnBid4.Checked = True And BtnNo.Checked = True And BtnLow.Checked = True Then
                NoTrumps(1) = True
                Low(1) = True
                Bid(1) = 4
            End If
        End If

        '#############################################################################################################################

        'BID 5

        '###############################    NO TRUMPS NOT CHECKED   ###################################################

        If BtnBid5.Checked = True And BtnNo.Checked = False Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) >= 5 Or Bid(4) >= 5 Or Bid(2) >= 5 Then
                MessageBox.Show(My.Settings.Pname & " this bid or higher has already been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                BtnBid5.Checked = False
                BtnHigh.Checked = False
                BtnLow.Checked = False
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 5, Low
            If BtnBid5.Checked = True And BtnLow.Checked = True Then
                Bid(1) = 5
                Low(1) = True

                'This test will be if they checked Bid 5, High
            End If

            If BtnBid5.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 5
                High(1) = True
            End If
        End If

        '################################      CHECKED NO TRUMPS     #############################################

        If BtnBid5.Checked = True And BtnNo.Checked = True Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) > 5 Or Bid(2) > 5 Or Bid(4) > 5 Then
                MessageBox.Show(My.Settings.Pname & " a higher bid has been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                DeleteChecks()
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 5, No trumps and High.
            If BtnBid5.Checked = True And BtnNo.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 5
                High(1) = True
                NoTrumps(1) = True

                'This test will be if they checked Bid 5, No trumps and Low.
            End If

            If BtnBid5.Checked = True And BtnNo.Checked = True And BtnLow.Checked = True Then
                NoTrumps(1) = True
                Low(1) = True
                Bid(1) = 5
            End If
        End If

        '#############################################################################################################################

        'BID 6

        '########################### NO TRUMPS NOT CHECKED   #################################################################


        If BtnBid6.Checked = True And BtnNo.Checked = False Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(2) >= 6 Or Bid(3) >= 6 Or Bid(4) >= 6 Then
                MessageBox.Show(My.Settings.Pname & " this bid or higher has already been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                BtnBid6.Checked = False
                BtnHigh.Checked = False
                BtnLow.Checked = False
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 6, Low
            If BtnBid6.Checked = True And BtnLow.Checked = True Then
                Bid(1) = 6
                Low(1) = True
            End If

            'This test will be if they checked Bid 6, High
            If BtnBid6.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 6
                High(1) = True
            End If
        End If

        '##########################  CHECKED NO TRUMPS     ###################################

        If BtnBid6.Checked = True And BtnNo.Checked = True Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(3) > 6 Or Bid(2) > 6 Or Bid(4) > 6 Then
                MessageBox.Show(My.Settings.Pname & " a higher bid has been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                DeleteChecks()
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 6, No, High
            If BtnBid6.Checked = True And BtnNo.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 6
                High(1) = True
                NoTrumps(1) = True

                'This test will be if they checked Bid 6, No, Low
            End If

            If BtnBid6.Checked = True And BtnNo.Checked = True And BtnLow.Checked = True Then
                NoTrumps(1) = True
                Low(1) = True
                Bid(1) = 6
            End If
        End If

        '#####################################################################################################################

        'BID 7

        '############################ NO TRUMPS NOT CHECKED   ###################################################

        If BtnBid7.Checked = True And BtnNo.Checked = False Then
            RBPass.Checked = False

            'FIRST - We want to see if the Bid is high enough.
            If Bid(2) = 7 Or Bid(3) = 7 Or Bid(4) = 7 Then
                MessageBox.Show(My.Settings.Pname & " this bid or higer has already been made. You must make a higher bid or click on Pass", "Pass or Higher bid needed.", MessageBoxButtons.OK)

                BtnBid7.Checked = False
                BtnHigh.Checked = False
                BtnLow.Checked = False
                Exit Sub
            End If

            'SECOND - Bid is high enough. First test would be if they checked Bid 7, Low
            If BtnBid7.Checked = True And BtnLow.Checked = True Then
                Bid(1) = 7
                Low(1) = True

                'This test will be if they checked Bid 7, High
            End If

            If BtnBid7.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 7
                High(1) = True
            End If
        End If

        '######################################## NO TRUMPS CHECKED   ##########################################

        If BtnBid7.Checked = True And BtnNo.Checked = True Then
            RBPass.Checked = False

            'FIRST - We want to see if they checked Bid 7, No, High
            If BtnBid7.Checked = True And BtnNo.Checked = True And BtnHigh.Checked = True Then
                Bid(1) = 7
                High(1) = True
                NoTrumps(1) = True
            End If

            If BtnBid7.Checked = True And BtnNo.Checked = True And BtnLow.Checked = True Then
                NoTrumps(1) = True
                Low(1) = True
                Bid(1) = 7
            End If
            '#############################################################################################################################

        End If

        ' Set the trumps variable to the Player chosen Trump suit.

        If RBDiamonds.Checked = True Then
            TempTrumps(1) = Suits.Diamonds
        ElseIf RBClubs.Checked = True Then
            TempTrumps(1) = Suits.Clubs
        ElseIf RBHearts.Checked = True Then
            TempTrumps(1) = Suits.Hearts
        ElseIf RBSpades.Checked = True Then
            TempTrumps(1) = Suits.Spades
        ElseIf BtnNo.Checked = True Then
            TempTrumps(1) = Suits.NoSuit
        End If

        '################################################################################################################
        'If we have got this far then the Players bid has been found to be high enough, so now we need to 
        ' 1 - Clear the bid buttons.
        ' 2 - Let the other Players carry on with the bidding.
        '################################################################################################################
        DeleteChecks()
        CarryOn = True
        GroupBoxBid.Visible = False

        Exit Sub

    End Sub

    ''' <summary>
    ''' This runs one round only. Each seat is asked once, in the cyclic order Player, West, North,
    ''' East, starting from the seat WhoStarts names. After that comes either the winner or the
    ''' forced dealer bid.
    ''' </summary>
    Private Sub GetTheBids()

        'BidWinner is set at loadform time, when there is no normal winner

        DealerBids = False

        If WhoStarts = WH.Phand Then
            ' Each status prompt for the human is written just before ActionBidPlayer, so the
            ' prompt appears at the player's own turn in the order.
            UpdateStatus(My.Settings.Pname & " you start the bidding. Make your bid as above or Check Pass.", 1)
            ActionBidPlayer()
            ActionBidWest()
            ActionBidNorth()
            ActionBidEast()
        End If

        If WhoStarts = WH.WHand Then
            UpdateStatus(My.Settings.Wname & " starts the bidding.", 1)
            ActionBidWest()
            ActionBidNorth()
            ActionBidEast()
            UpdateStatus(My.Settings.Pname & " your turn to bid. Make a bid as above or Check Pass.", 1)
            ActionBidPlayer()
        End If

        If WhoStarts = WH.NHand Then
            UpdateStatus(My.Settings.Nname & " starts the bidding.", 1)
            ActionBidNorth()
            ActionBidEast()
            UpdateStatus(My.Settings.Pname & " your turn to bid. Make a bid as above or Check Pass.", 1)
            ActionBidPlayer()
            ActionBidWest()
        End If

        If WhoStarts = WH.EHand Then
            UpdateStatus(My.Settings.Ename & " starts the bidding.", 1)
            ActionBidEast()
            UpdateStatus(My.Settings.Pname & " your turn to bid. Make a bid as above or Check Pass.", 1)
            ActionBidPlayer()
            ActionBidWest()
            ActionBidNorth()
        End If

        ' BidWinner holds the last seat that announced a bid, because AnnounceBidNorth and
        ' AnnounceBidEast set it each time. If it matches no seat, everyone passed, and the dealer
        ' is made to bid.
        If BidWinner = WH.Phand Then
            ActionWhoWinsBid(WH.Phand)
        ElseIf BidWinner = WH.WHand Then
            ActionWhoWinsBid(WH.WHand)
        ElseIf BidWinner = WH.NHand Then
            ActionWhoWinsBid(WH.NHand)
        ElseIf BidWinner = WH.EHand Then
            ActionWhoWinsBid(WH.EHand)
        ElseIf Dealer = WH.WHand Then
            WhoStarts = WH.WHand
            BidWinner = WH.WHand
            UpdateStatus("Every body passed so the Dealer " & My.Settings.Wname & " must bid and lead.", 1)
            DealerBids = True
            ActionBidWest()
            ActionWhoWinsBid(WH.WHand)
        ElseIf Dealer = WH.NHand Then
            WhoStarts = WH.NHand
            BidWinner = WH.NHand
            UpdateStatus("Every body passed so the Dealer " & My.Settings.Nname & " must bid and lead.", 1)
            DealerBids = True
            ActionBidNorth()
            ActionWhoWinsBid(WH.NHand)
        ElseIf Dealer = WH.EHand Then
            WhoStarts = WH.EHand
            BidWinner = WH.EHand
            UpdateStatus("Every body passed so the Dealer " & My.Settings.Ename & " must bid and lead.", 1)
            DealerBids = True
            ActionBidEast()
            ActionWhoWinsBid(WH.EHand)
        ElseIf Dealer = WH.Phand Then
            ' DealerBids must be True before ActionBidPlayer runs. Without it the human dealer
            ' could pick Pass again in BtnGo_Click.
            DealerBids = True
            WhoStarts = WH.Phand
            BidWinner = WH.Phand
            UpdateStatus(My.Settings.Pname & "Everybody passed so as dealer you must bid. Please make your bid.", 1)
            ActionBidPlayer()
            ActionWhoWinsBid(WH.Phand)
        End If


    End Sub

    ''' <summary>
    ''' This rates Who's hand for Low play. Cards of TheSuit count double and kitty cards count
    ''' once. Example: two cards of TheSuit worth 3 and 1 plus one other card worth 2 give (3+1)*2 +
    ''' 2 = 10, and then the ValueLow of each kitty card is added.
    ''' </summary>
    Private Function HandValueLow(ByVal Who As WH, ByVal TheSuit As Suits) As Integer
        'Checks a players hand for its value in Low playing

        'Every card the player holds adds its Low value, cards of the given suit add it twice, and the Kitty cards are added too.

        'This procedure is part of a Reset sequence so no screen outputs are allowed.

        'Variables used

        'Cards => is an array holding all the card objects  

        '*****************************************************************

        Dim temp As Integer = 0
        ' Cards is indexed from 1. Slots 1 to 52 are searched only for cards at Who's position,
        ' and 53 and 54 are the only slots counted as kitty cards.
        Dim cCardIndex As Integer = 1

        'Make a loop to go through the 52 cards to find those for the Players passed WH variable.

        Do While cCardIndex <= 52
            If Cards(cCardIndex).Position = Who Then

                'Add the cards value to our temp variable which is eventually returned

                temp += Cards(cCardIndex).ValueLow

                'Now look at the suited cards

                If Cards(cCardIndex).btSuit = TheSuit Then

                    'Add the cards value to our temp variable which is eventually returned

                    temp += Cards(cCardIndex).ValueLow

                End If

            End If

            cCardIndex += 1

        Loop

        'Now do the Kitty Cards

        If Cards(53).Position = WH.Kitty Or Cards(53).Position = Who Then
            temp += Cards(53).ValueLow
        End If

        If Cards(54).Position = WH.Kitty Or Cards(54).Position = Who Then
            temp += Cards(54).ValueLow
        End If

        Return temp

    End Function

    ''' <summary>
    ''' This mirrors HandValueLow card for card but sums ValueHigh. The kitty slots are read in the
    ''' other order, which does not change the total.
    ''' </summary>
    Private Function HandValueHigh(ByVal Who As WH, ByVal TheSuit As Suits) As Integer
        'Checks a players hand for its value in High playing

        'Every card the player holds adds its High value, cards of the given suit add it twice, and the Kitty cards are added too.

        'This procedure is part of a Reset sequence so no screen outputs are allowed.

        'Variables used

        'Cards => is an array holding all the card objects  

        '*****************************************************************

        Dim temp As Integer = 0
        Dim cCardIndex As Integer = 1

        'Make a loop to go through the 52 cards to find those for the Players passed WH variable.

        Do While cCardIndex <= 52
            If Cards(cCardIndex).Position = Who Then

                'Add the cards value to our temp variable which is eventually returned

                temp += Cards(cCardIndex).ValueHigh

                'Now look at the suited cards

                If Cards(cCardIndex).btSuit = TheSuit Then

                    'Add the cards value to our temp variable which is eventually returned

                    temp += Cards(cCardIndex).ValueHigh

                End If

            End If

            cCardIndex += 1

        Loop

        'Now do the Kitty Cards

        If Cards(54).Position = WH.Kitty Or Cards(54).Position = Who Then
            temp += Cards(54).ValueHigh
        End If

        If Cards(53).Position = WH.Kitty Or Cards(53).Position = Who Then
            temp += Cards(53).ValueHigh
        End If

        Return temp

    End Function

    Private Sub AnnouncePass(ByVal Who As WH)

        ' The pause length is set only for this announcement and is put back to the Speed setting
        ' afterwards, so later pauses run at the usual pace.
        DelayMs = 750

        ' Only the three computer seats have a case here. Any other Who, the human player
        ' included, changes no label or status but still beeps and pauses.
        Select Case Who
            Case WH.NHand
                LblNorth.Text = My.Settings.Nname & " I Pass."
                UpdateStatus(My.Settings.Nname & " has Passed.", 1)
            Case WH.WHand
                LblWest.Text = My.Settings.Wname & " I Pass."
                UpdateStatus(My.Settings.Wname & " has Passed.", 1)
            Case WH.EHand
                LblEast.Text = My.Settings.Ename & " I Pass."
                UpdateStatus(My.Settings.Ename & " has Passed.", 1)
        End Select

        PlayBeepSound()

        PauseIt()

        DelayMs = My.Settings.Speed

        Exit Sub

    End Sub

    Private Sub AnnounceBidNorth(ByVal BidNum As Integer, ByVal TheTrump As Suits, ByVal HiLow As HighLow)

        ' A bid stays on screen longer than a pass does: 1500 here, 1000 for East, and 750 in
        ' AnnouncePass.
        DelayMs = 1500

        ' North's bid, High/Low flag and suit go into slot 3, the slot BtnGo_Click compares
        ' against. The opposite High or Low flag is not cleared here, and a HiLow that is neither
        ' value sets no flag and no label text.
        Bid(3) = BidNum
        If HiLow = HighLow.LowPlay Then
            Low(3) = True
            LblNorth.Text = My.Settings.Nname & " I bid " & Bid(3) & " LOW."
            UpdateStatus(My.Settings.Nname & " Bid Low " & Bid(3) & ".", 1)
        End If

        If HiLow = HighLow.HighPlay Then
            High(3) = True
            LblNorth.Text = My.Settings.Nname & " I bid " & Bid(3) & " HIGH."
            UpdateStatus(My.Settings.Nname & " Bid High " & Bid(3) & ".", 1)
        End If
        ' Announcing a bid makes North the BidWinner with no comparison, so a caller should only
        ' announce a bid that outranks the current highest one.
        BidWinner = WH.NHand
        TempTrumps(3) = TheTrump
        PlayBeepSound()
        PauseIt()
        DelayMs = My.Settings.Speed
        Exit Sub

    End Sub

    ''' <summary>
    ''' BidNum is a Byte here but an Integer for North. East's bid, flag and suit go into slot 4.
    ''' </summary>
    Private Sub AnnounceBidEast(ByVal BidNum As Byte, ByVal TheTrump As Suits, ByVal HiLow As HighLow)

        DelayMs = 1000

        Bid(4) = BidNum
        If HiLow = HighLow.LowPlay Then
            Low(4) = True
            LblEast.Text = My.Settings.Ename & " I bid " & Bid(4) & " LOW,"
            UpdateStatus(My.Settings.Ename & " Bid Low " & Bid(4) & ".", 1)
        End If

        If HiLow = HighLow.HighPlay Then
            High(4) = True
            LblEast.Text = My.Settings.Ename & " I bid " & Bid(4) & " HIGH,"
            UpdateStatus(My.Settings.Ename & " Bid High " & Bid(4) & ".", 1)
        End If
        BidWinner = WH.EHand
        ' TempTrumps(4) records East's chosen suit with the bid. NoSuit would mean no trump, as in
        ' BtnGo_Click.
        TempTrumps(4) = TheTrump
        PlayBeepSound()
        PauseIt()
        ' The delay goes back to the Speed setting so that this seat's longer pause does not carry
        ' into the next announcement.
        DelayMs = My.Settings.Speed
        Exit Sub

    End Sub


#End Region

End Class
