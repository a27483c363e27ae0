' Settles the end of bidding. The winning seat's trump suit and high or low direction are fixed,
' and the two jokers (Cards 53 and 54) take the trump suit or none. Labels and scores are updated
' and the winner takes the kitty. ActionWhoWinsBid drives the flow: it calls SortPWithJokers to
' lay out the player's hand and DealWithKitty, which calls DisplayKitty. Every routine works on
' the shared Cards array, whose Position field says where each card lies, and on the matching CDs
' picture controls that show them. A human winner picks discards by clicking, while any other seat
' discards six cards by rule; each wait spins on Application.DoEvents until CarryOn turns True,
' and then clears it.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "procedures start here"

    ' ********************************************************************************
    '                            START ROUTINES
    ' ********************************************************************************
    ' routine lays out the player's hand, with the jokers counted as trumps
    ' unless No Trump.

    Private Sub SortPWithJokers()

        ' There is one counter per suit pass. Each pass walks the whole deck from 1 to 54, so the
        ' hand ends up grouped left to right as diamonds, clubs, hearts and spades, and within a
        ' suit by deck index.
        Dim intCardTypeCount As Integer
        Dim intCardTypeCount1 As Integer
        Dim intCardTypeCount2 As Integer
        Dim intCardTypeCount3 As Integer
        Dim intCardLeft As Integer

        ' Only entry 1, the player's seat, is tested. When it names a suit, both jokers take the
        ' current Trumps value and are placed with that suit's group below. When it is NoSuit, the
        ' jokers keep their existing suit, and a NoSuit joker matches none of the four passes, so
        ' it is not placed here.
        If TempTrumps(1) <> Suits.NoSuit Then
            Cards(54).btSuit = Trumps
            Cards(53).btSuit = Trumps

        End If
        ' This is the starting x position, and every placed card moves the next one 40 pixels
        ' right. For example, the eighth card placed sits at 25 + 7 × 40 = 305, all at y 490.
        intCardLeft = 25

        ' then they are sorted by diamonds, clubs, hearts and spades all into
        ' playing trumps, but NOT No Trump

        For intCardTypeCount = 1 To 54
            If Cards(intCardTypeCount).Position = WH.Phand Then

                If Cards(intCardTypeCount).btSuit = Suits.Diamonds Then

                    ' The image is refreshed from the card data and the control is raised, so each
                    ' later card overlaps the one before it in layout order.
                    CDs(intCardTypeCount).Image = Cards(intCardTypeCount).Img
                    CDs(intCardTypeCount).BringToFront()
                    CDs(intCardTypeCount).Top = 490
                    CDs(intCardTypeCount).Left = intCardLeft

                    intCardLeft = intCardLeft + 40

                End If

            End If
        Next

        ' The second pass carries on from the same intCardLeft, so the first club sits 40 pixels
        ' right of the last diamond with no gap.
        For intCardTypeCount1 = 1 To 54
            If Cards(intCardTypeCount1).Position = WH.Phand Then

                If Cards(intCardTypeCount1).btSuit = Suits.Clubs Then
                    CDs(intCardTypeCount1).Image = Cards(intCardTypeCount1).Img
                    CDs(intCardTypeCount1).BringToFront()
                    CDs(intCardTypeCount1).Top = 490
                    CDs(intCardTypeCount1).Left = intCardLeft

                    intCardLeft = intCardLeft + 40
                End If

            End If

        Next
        ' Hearts follow clubs using the same running x position.
        For intCardTypeCount2 = 1 To 54
            If Cards(intCardTypeCount2).Position = WH.Phand Then
                If Cards(intCardTypeCount2).btSuit = Suits.Hearts Then
                    CDs(intCardTypeCount2).Image = Cards(intCardTypeCount2).Img
                    CDs(intCardTypeCount2).BringToFront()
                    CDs(intCardTypeCount2).Top = 490
                    CDs(intCardTypeCount2).Left = intCardLeft

                    intCardLeft = intCardLeft + 40

                End If
            End If
        Next
        ' Spades come last; any card of another suit value is skipped by all four passes.
        For intCardTypeCount3 = 1 To 54
            If Cards(intCardTypeCount3).Position = WH.Phand Then

                If Cards(intCardTypeCount3).btSuit = Suits.Spades Then
                    CDs(intCardTypeCount3).Image = Cards(intCardTypeCount3).Img
                    CDs(intCardTypeCount3).BringToFront()
                    CDs(intCardTypeCount3).Top = 490
                    CDs(intCardTypeCount3).Left = intCardLeft

                    intCardLeft = intCardLeft + 40

                End If
            End If
        Next


    End Sub

    'if trumps = notrump should have high or low plus jokers -displayed correctly else handled differently

    Private Sub DisplayKitty(ByVal Who As WH)

        ' The seat's own hand is laid out before the kitty cards are drawn, so the kitty, raised
        ' with BringToFront below, appears over it.
        SortBots(Who)

        Dim x As Integer
        ' Each seat has its own anchor: West stacks kitty cards downward at x 120 from y 188, East
        ' downward at x 500, North across at y 169 from x 200, and the player across at y 340 from
        ' x 200, each step 25 pixels.
        Dim WestKittyTop As Integer = 188
        Dim EastKittyTop As Integer = 188
        Dim KittyLeft As Integer = 200

        Select Case Who
            Case WH.WHand

                ' the for...next loop below checks every card and 
                ' if the card is part of the kitty displays it
                For x = 1 To 54

                    ' Only cards still marked Kitty are drawn. For the computer seats this routine
                    ' is called after DealWithKitty has already put the six discards back into the
                    ' kitty.
                    If Cards(x).Position = WH.Kitty Then
                        CDs(x).Image = Cards(x).Img
                        CDs(x).Top = WestKittyTop
                        CDs(x).Left = 120
                        WestKittyTop = WestKittyTop + 25
                        CDs(x).BringToFront()

                    End If

                Next
                ' After West's kitty is shown, the player's hand is laid out again with SortSouth.
                SortSouth()
            Case WH.EHand
                For x = 1 To 54

                    If Cards(x).Position = WH.Kitty Then
                        CDs(x).Image = Cards(x).Img
                        CDs(x).Top = EastKittyTop
                        CDs(x).Left = 500
                        EastKittyTop = EastKittyTop + 25
                        CDs(x).BringToFront()

                    End If

                Next
                ' East's hand is laid out a second time, now after its kitty cards have been
                ' drawn.
                SortBots(WH.EHand)
            Case WH.NHand
                ' the for...next loop below checks every card and 
                ' if the card is part of the kitty displays it

                For x = 1 To 54

                    If Cards(x).Position = WH.Kitty Then
                        CDs(x).Image = Cards(x).Img
                        CDs(x).Top = 169
                        CDs(x).Left = KittyLeft
                        KittyLeft = KittyLeft + 25
                        CDs(x).BringToFront()

                    End If

                Next
                SortBots(WH.NHand)
            Case WH.Phand


                For x = 1 To 54

                    If Cards(x).Position = WH.Kitty Then

                        ' Unlike the other seats, the player's branch moves the kitty cards into
                        ' the hand here, so the sort below and the later discard clicks treat them
                        ' as hand cards.
                        Cards(x).Position = WH.Phand

                        CDs(x).Image = Cards(x).Img
                        CDs(x).Top = 340
                        CDs(x).Left = KittyLeft
                        KittyLeft = KittyLeft + 25
                        CDs(x).BringToFront()

                    End If

                Next

                ' In No Trump the jokers hold NoSuit, which SortPWithJokers' suit passes would not
                ' place, so SortSouth lays out the hand instead and the player is told to discard
                ' any jokers.
                If Trumps = Suits.NoSuit Then
                    SortSouth()
                    MessageBox.Show(My.Settings.Pname + " should you have any Jokers in your hand you must discard them.", "Jokers must be discarded.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ElseIf Trumps <> Suits.NoSuit Then
                    SortPWithJokers()

                Else

                    SortSouth()

                End If

        End Select

    End Sub
    Private Sub DealWithKitty(ByVal WhichPlayer As WH)
        ' routine deals with player taking kitty
        ' checks for trumps and thenation high / low and ditches
        ' the discards. It should be noted at this point that No trumps cannot 
        ' occur unless the bid is nation (high / low) 

        ' n is a count of the number of cards the player discards
        Dim n As Integer = 0


        ' intloops are loop counters
        Dim intloop As Integer
        Dim intloop1 As Integer
        Dim intloop2 As Integer
        Dim intloop3 As Integer
        Dim intloop4 As Integer
        Dim intloop5 As Integer
        Dim intloop6 As Integer
        Dim intloop7 As Integer

        ' For the player the discards are made by clicking. For every other seat the kitty is
        ' merged into the hand, six cards are marked NotWanted, and those become the new kitty.
        Select Case WhichPlayer
            Case WH.Phand
                ' routine puts player hand back to allow alterations

                ' displays kitty cards 

                DisplayKitty(WH.Phand)
                ' The put-back and continue buttons are raised for the discard step. PlayersTurn
                ' and Swapping are set for the length of the wait below, and Swapping is cleared
                ' once CarryOn arrives.
                BtnPutBack.Visible = True
                BtnPutBack.BringToFront()
                ButtonContinue.Visible = True
                ButtonContinue.BringToFront()
                PlayersTurn = True
                Swapping = True
                UpdateStatus(My.Settings.Pname + " click total six cards to discard and if No trumps is being played must discard those.Click 'Carry On' when finished.", 1)
                ' The loop pumps UI messages until CarryOn becomes True. No discard count is
                ' checked here, so the routine carries on with whatever the player has done by
                ' then.
                Do Until CarryOn = True
                    Application.DoEvents()
                Loop
                ' CarryOn is cleared so the caller's own wait on the same flag does not pass
                ' straight through.
                CarryOn = False
                Swapping = False
            Case Else

                ' A high bid keeps eights and above, and a low bid keeps the low ranks; in both
                ' cases trumps are spared until the fallbacks.
                If High(WhichPlayer) Then

                    ' routine makes all the cards marked kitty the current players
                    For intloop1 = 1 To 54
                        If Cards(intloop1).Position = WH.Kitty Then
                            Cards(intloop1).Position = WhichPlayer
                        End If
                    Next
                    ' for a high bid throw away all cards under 8
                    For intloop2 = 1 To 54
                        If Cards(intloop2).Position = WhichPlayer Then

                            ' Any non-trump card whose ValueHigh is below Eight is discarded, in
                            ' deck index order, stopping once six are gone. For example, with four
                            ' such cards in the hand n ends at 4, and the fallback below takes two
                            ' more.
                            If Cards(intloop2).ValueHigh < ValHigh.Eight And Cards(intloop2).btSuit <> Trumps Then
                                Cards(intloop2).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            End If

                        End If
                    Next
                    ' in case not enought cards and n is less than the 6
                    ' which can be discarded throw away anything.
                    If n < 6 Then
                        ' The fallback discards any card still in the hand, in index order from 1,
                        ' trumps and jokers included, until n reaches six.
                        For intloop7 = 1 To 54
                            If Cards(intloop7).Position = WhichPlayer Then

                                Cards(intloop7).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            End If
                        Next
                    End If


                    ' Every card in the deck marked NotWanted, not only this turn's discards,
                    ' becomes part of the kitty.
                    For intloop3 = 1 To 54
                        If Cards(intloop3).Position = WH.NotWanted Then Cards(intloop3).Position = WH.Kitty
                    Next


                Else

                    ' if bid is low then the same procedures are valid but the cards thrown
                    ' away are kings down to sevens.
                    For intloop4 = 1 To 54
                        If Cards(intloop4).Position = WH.Kitty Then
                            Cards(intloop4).Position = WhichPlayer
                        End If
                    Next

                    ' The loop walks from index 52 down to 1, so the jokers at 53 and 54 are never
                    ' taken by this pass. The ElseIf chain only asks whether a card is a non-trump
                    ' King through Seven; cards are discarded in descending index order, not all
                    ' kings first and then queens.
                    For intloop5 = 52 To 1 Step -1

                        If Cards(intloop5).Position = WhichPlayer Then
                            If Cards(intloop5).Rank = Ranks.King And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Queen And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Jack And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Ten And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Nine And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Eight And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            ElseIf Cards(intloop5).Rank = Ranks.Seven And Cards(intloop5).btSuit <> Trumps Then

                                Cards(intloop5).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            End If


                        End If

                    Next
                    ' in case not enought cards and n is less than the 6
                    ' which can be discarded throw away anything.
                    If n < 6 Then

                        ' The second low-bid fallback takes any non-trump card except an Ace,
                        ' again from 52 downward. For example, after three King to Seven discards,
                        ' the next three non-trump, non-ace cards met going down the deck are
                        ' taken.
                        For intloop6 = 52 To 1 Step -1

                            If Cards(intloop6).Position = WhichPlayer And Cards(intloop6).btSuit <> Trumps Then
                                If Cards(intloop6).Rank <> Ranks.Ace Then
                                    Cards(intloop6).Position = WH.NotWanted
                                    n = n + 1
                                    If n = 6 Then Exit For

                                End If
                            End If
                        Next

                    End If
                    '  in  case there are still not enough remove all cards.

                    If n < 6 Then
                        ' The last resort takes any card in the hand from index 1 upward, trumps
                        ' and jokers included, so six cards are discarded whenever the hand holds
                        ' at least six.
                        For intloop = 1 To 54
                            If Cards(intloop).Position = WhichPlayer Then

                                Cards(intloop).Position = WH.NotWanted
                                n = n + 1
                                If n = 6 Then Exit For
                            End If
                        Next
                    End If
                    For intloop3 = 1 To 54
                        If Cards(intloop3).Position = WH.NotWanted Then
                            Cards(intloop3).Position = WH.Kitty

                        End If

                    Next
                End If

                ' The kitty display is chosen by seat. WhichPlayer cannot be Phand in this branch,
                ' because the outer Select handled that case.
                If WhichPlayer = WH.WHand Then

                    DisplayKitty(WH.WHand)

                ElseIf WhichPlayer = WH.EHand Then
                    DisplayKitty(WH.EHand)
                ElseIf WhichPlayer = WH.NHand Then
                    DisplayKitty(WH.NHand)
                End If

        End Select

    End Sub

    Private Sub ActionWhoWinsBid(ByVal WhichPlayer As WH)


        ' Seat labels are reset to plain names, dropping any trick count text, before the winner's
        ' label is given its count below.
        LblPlayer.Text = My.Settings.Pname
        LblWest.Text = My.Settings.Wname
        LblNorth.Text = My.Settings.Nname
        LblEast.Text = My.Settings.Ename

        ' The winner's own TempTrumps entry sets the game's Trumps. The jokers follow it, becoming
        ' NoSuit for No Trump or joining the chosen suit, before any layout runs.
        If TempTrumps(WhichPlayer) = Suits.NoSuit Then
            Trumps = Suits.NoSuit
            Cards(54).btSuit = Suits.NoSuit
            Cards(53).btSuit = Suits.NoSuit
            DisplayTrumps(Suits.NoSuit)
        Else
            Trumps = TempTrumps(WhichPlayer)
            Cards(54).btSuit = Trumps
            Cards(53).btSuit = Trumps
            'sort with jokers for display
            SortPWithJokers()


            DisplayTrumps(Trumps)
        End If
        ' Four separate checks pair high or low with trump or No Trump to set the FramScores
        ' caption and PlayingHigh. For example, a high bid with a suit and a bid value of 7 shows
        ' " UPTOWN  7". If neither High nor Low is True for the seat, none of them fire.
        If High(WhichPlayer) And Trumps = Suits.NoSuit Then
            SortPWithJokers()
            FramScores.Text = " UPTOWN NT " & Bid(WhichPlayer)
            FramScores.Update()
            BiddingOver = True
            PlayingHigh = True
        End If

        If Low(WhichPlayer) And Trumps = Suits.NoSuit Then
            SortPWithJokers()
            FramScores.Text = " DOWNTOWN NT " & Bid(WhichPlayer)
            FramScores.Update()
            BiddingOver = True
            PlayingHigh = False

        End If
        If High(WhichPlayer) And Trumps <> Suits.NoSuit Then
            SortPWithJokers()
            FramScores.Text = " UPTOWN  " & Bid(WhichPlayer)
            FramScores.Update()
            BiddingOver = True
            PlayingHigh = True
        End If
        If Low(WhichPlayer) And Trumps <> Suits.NoSuit Then
            PlayingHigh = False
            SortPWithJokers()
            FramScores.Text = " DOWNTOWN " & Bid(WhichPlayer)
            FramScores.Update()
            BiddingOver = True

        End If


        ' increment tricks count for team & individual
        ' returns WhoStarts (WH) for next hand to be played.
        ' call subroutine to show bid in status  box and  
        'control buttons and move from Bidding to playing

        WhoStarts = WhichPlayer

        ' Bid and High are indexed by seat: 1 for the player, 2 West, 3 North, 4 East. Player and
        ' North share TeamBidP, TricksTeamP and lblYourBid, while West and East share TeamBidW,
        ' TricksTeamW and LblTheirBid.
        Select Case WhichPlayer

            ' The player's branch calls DealWithKitty first, and that routine has its own CarryOn
            ' wait. The player therefore confirms twice: once after discarding, and again after
            ' the status prompt below.
            Case WH.Phand
                If High(1) Then
                    lblYourBid.Text = Bid(1) & " High"
                Else
                    lblYourBid.Text = Bid(1) & " Low"

                End If

                TeamBidP = Bid(1)

                DealWithKitty(WH.Phand)
                ' The player's own count is set to 1 rather than incremented, while each other
                ' seat adds 1 to its count. In every branch the winning team's total also rises by
                ' 1.
                TricksP = 1
                TricksTeamP = TricksTeamP + 1
                LblYourMade.Text = TricksTeamP
                LblPlayer.Text = My.Settings.Pname & " Tricks: " & TricksP
                LblNorth.Text = My.Settings.Nname
                LblWest.Text = My.Settings.Wname
                LblEast.Text = My.Settings.Ename

                UpdateStatus(My.Settings.Pname + " you won bid and will lead card. Press 'Return or click button when you have seen Kitty", 1)
                BtnNextHand.Visible = True
                BtnNextHand.BringToFront()

                ' BtnNextHand is shown and the routine then blocks in the loop until CarryOn is
                ' set, clearing it afterwards for the next wait.
                BiddingOver = True
                Do Until CarryOn = True
                    Application.DoEvents()

                Loop
                CarryOn = False

            ' West and East write to the opposing team's bid, tricks and labels. Here
            ' DealWithKitty runs after the labels and has no wait of its own, so the loop below is
            ' the only pause.
            Case WH.WHand
                If High(2) Then
                    LblTheirBid.Text = Bid(2) & " High."
                    PlayingHigh = True
                Else
                    LblTheirBid.Text = Bid(2) & " Low."
                    PlayingHigh = False
                End If

                ' A West or East win overwrites TeamBidW, the bid value that the two of them
                ' share.
                TeamBidW = Bid(2)
                TricksW = TricksW + 1

                TricksTeamW = TricksTeamW + 1

                LblTheirMade.Text = TricksTeamW
                LblWest.Text = My.Settings.Wname & " Tricks: " & TricksW
                LblTheirMade.Text = TricksTeamW
                LblNorth.Text = My.Settings.Nname
                LblPlayer.Text = My.Settings.Pname
                LblEast.Text = My.Settings.Ename
                DealWithKitty(WH.WHand)
                UpdateStatus(My.Settings.Wname + " won bid and will lead card. Press 'Return or click button when you have seen Kitty", 1)
                BtnNextHand.Visible = True
                BtnNextHand.BringToFront()
                BiddingOver = True
                Do Until CarryOn = True
                    Application.DoEvents()

                Loop
                CarryOn = False


            ' A North win updates the same team values as the player's branch: lblYourBid,
            ' TeamBidP and TricksTeamP.
            Case WH.NHand
                If High(3) Then
                    lblYourBid.Text = Bid(3) & " High."
                    PlayingHigh = True
                Else
                    lblYourBid.Text = Bid(3) & " Low."
                    PlayingHigh = False
                End If
                TeamBidP = Bid(3)
                TricksN = TricksN + 1

                TricksTeamP = TricksTeamP + 1

                LblYourMade.Text = TricksTeamP
                LblNorth.Text = My.Settings.Nname & " Tricks: " & TricksN
                LblPlayer.Text = My.Settings.Pname
                LblWest.Text = My.Settings.Wname
                LblEast.Text = My.Settings.Ename
                DealWithKitty(WH.NHand)
                UpdateStatus(My.Settings.Nname + " won bid and will lead card. Press 'Return or click button when you have seen Kitty", 1)
                BtnNextHand.Visible = True
                BtnNextHand.BringToFront()

                BiddingOver = True
                Do Until CarryOn = True
                    Application.DoEvents()

                Loop
                CarryOn = False

            ' East mirrors West, with its own trick count in TricksE and its bid stored in the
            ' shared TeamBidW.
            Case WH.EHand
                If High(4) Then
                    LblTheirBid.Text = Bid(4) & " High."
                    PlayingHigh = True
                Else
                    LblTheirBid.Text = Bid(4) & " Low."
                    PlayingHigh = False
                End If
                TeamBidW = Bid(4)
                TricksE = TricksE + 1

                TricksTeamW = TricksTeamW + 1

                LblTheirMade.Text = TricksTeamW
                LblEast.Text = My.Settings.Ename & " Tricks: " & TricksE
                LblNorth.Text = My.Settings.Nname
                LblWest.Text = My.Settings.Wname
                LblPlayer.Text = My.Settings.Pname
                DealWithKitty(WH.EHand)
                UpdateStatus(My.Settings.Ename + " won bid and will lead card. Press 'Return or click button when you have seen Kitty", 1)
                BtnNextHand.Visible = True
                BtnNextHand.BringToFront()
                BiddingOver = True
                Do Until CarryOn = True
                    Application.DoEvents()

                Loop
                CarryOn = False


        End Select
        ' BiddingOver is set again after the Select, so it is True even if WhichPlayer matched
        ' none of the cases. DelayMs is then reloaded from the Speed setting.
        BiddingOver = True
        DelayMs = My.Settings.Speed


    End Sub

    ''' <summary>
    ''' The reset button only calls DeleteChecks and changes no card or bidding state here.
    ''' </summary>
    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        DeleteChecks()
    End Sub


#End Region

End Class
