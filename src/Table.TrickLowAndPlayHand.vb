' Plays one trick of a trumped low game, decides who took it, and chains straight into the next
' trick. PlayHand picks one of four trick routines from PlayingHigh and whether Trumps is NoSuit.
' PlayTrickLow runs the four plays in clockwise seat order and waits for the human player in a
' DoEvents loop until a card click sets PlayerHasPlayed. It then calls GetWinnerLow, which reads
' StartCard, SecondCard, ThirdCard and FourthCard with the PlayingFirst to PlayingFourth slots to
' set TrickWinner. Trick counts and labels are updated and the table is cleared; the winner then
' leads through PlayHand again, so each trick adds one nesting level until the twelfth hands off
' to CheckBidMade. Importing Application lets DoEvents be called without qualification.
Imports System.Windows.Forms.Application

Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seat order always runs clockwise from the leader: player, West, North, East, then around
    ''' again. Each Playing slot is filled before that seat's card is played, so GetWinnerLow can
    ''' later map each of the four card fields back to the seat that played it.
    ''' </summary>
    Private Sub PlayTrickLow(WhoLeads As WH)
        'Plays one trick in a game of low.
        NumTricksPlayed += 1
        Select Case WhoLeads
            ' The player leads, so PlayFirstCardLow is not called; the clicked card supplies the
            ' lead, and then the three computer seats follow in order.
            Case WH.Phand
                'Player leads
                PlayersTurn = True
                PlayingFirst = WH.Phand
                'wait for trigger from player card click event
                'Card clicked event will put cards in Jumble variables
                UpdateStatus(My.Settings.Pname & " Please click on the card you wish to play", 1)
                ' Busy-wait that keeps pumping window messages. Without DoEvents the click handler
                ' could never run, the flag would never change and the loop would never end.
                While PlayerHasPlayed = False
                    DoEvents()
                End While
                ' Reset at once so the next wait for the player blocks again instead of falling
                ' straight through on a stale True.
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayingSecond = WH.WHand
                PlaySecondCardLow(WH.WHand) 'Random
                PlayingThird = WH.NHand
                PlayThirdCardLow(WH.NHand) 'Random
                PlayingFourth = WH.EHand
                PlayFourthCardLow(WH.EHand) 'Random

            ' West leads, so the player is last to act, and nothing else is played after the click
            ' in this case.
            Case WH.WHand
                'West leads
                PlayingFirst = WH.WHand
                PlayFirstCardLow(WH.WHand) 'Random
                PlayingSecond = WH.NHand
                PlaySecondCardLow(WH.NHand) 'Random
                PlayingThird = WH.EHand
                PlayThirdCardLow(WH.EHand) 'Random
                ' Raised only for the span of the wait below and lowered right after the click,
                ' the same pattern as in the other three cases.
                PlayersTurn = True
                PlayingFourth = WH.Phand

                'wait for trigger from player card click event
                'Card clicked event will put cards in Jumble variables
                UpdateStatus(My.Settings.Pname & " please click on a card to play.", 1)
                While PlayerHasPlayed = False
                    DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False

            ' North leads: East plays second, the player plays third after the click, and West
            ' closes the trick.
            Case WH.NHand
                'North leads
                PlayingFirst = WH.NHand
                PlayFirstCardLow(WH.NHand) 'Random
                PlayingSecond = WH.EHand
                PlaySecondCardLow(WH.EHand) 'Random
                PlayersTurn = True
                PlayingThird = WH.Phand
                'wait for trigger from player card click event
                'Card clicked event will put cards in Jumble variables
                UpdateStatus(My.Settings.Pname & " please click on a card to play.", 1)
                While PlayerHasPlayed = False
                    DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False


                PlayingFourth = WH.WHand
                PlayFourthCardLow(WH.WHand) 'Random

            ' East leads: the player is second, and West and North play only after the click has
            ' been received.
            Case WH.EHand
                'East leads
                PlayingFirst = WH.EHand
                PlayFirstCardLow(WH.EHand) 'Random
                PlayersTurn = True
                PlayingSecond = WH.Phand

                'wait for trigger from player card click event
                'Card clicked event will put cards in Jumble variables
                UpdateStatus(My.Settings.Pname & " please click on a card to play.", 1)
                While PlayerHasPlayed = False
                    DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False


                PlayingThird = WH.WHand
                PlayThirdCardLow(WH.WHand) 'Random
                PlayingFourth = WH.NHand
                PlayFourthCardLow(WH.NHand) 'Random

        End Select

        ' Everything below depends on TrickWinner, which this call sets from the four cards and
        ' the Playing slots filled above.
        GetWinnerLow()

        'Update tricks and tricks team variables

        If TrickWinner = WH.Phand Then
            ' Seat counts feed the seat labels, while team counts pair the player with North in
            ' TricksTeamP and West with East in TricksTeamW, as the branches below show.
            TricksP += 1
            TricksTeamP += 1
            LblYourMade.Text = TricksTeamP
            LblPlayer.Text = My.Settings.Pname & "  Tricks: " & TricksP

        ElseIf TrickWinner = WH.WHand Then
            TricksW += 1
            TricksTeamW += 1
            LblTheirMade.Text = TricksTeamW
            LblWest.Text = My.Settings.Wname & " Tricks: " & TricksW
        ElseIf TrickWinner = WH.NHand Then
            TricksN += 1
            ' A trick taken by North is added to the player's team total.
            TricksTeamP += 1
            LblYourMade.Text = TricksTeamP
            LblNorth.Text = My.Settings.Nname & " Tricks: " & TricksN
        ElseIf TrickWinner = WH.EHand Then
            TricksE += 1
            ' A trick taken by East is added to West's team total.
            TricksTeamW += 1
            LblTheirMade.Text = TricksTeamW
            LblEast.Text = My.Settings.Ename & " Tricks: " & TricksE
        End If

        ' Called after scoring and before the next lead, so the table is empty when the following
        ' trick starts.
        JustMoveCardsOut()

        'Loop to next trick
        'after 12 tricks played, compare bid to tricks made
        If NumTricksPlayed = 12 Then
            ' After the twelfth trick the hand is checked against the bid, and no further trick is
            ' started from this routine.
            CheckBidMade()
        Else
            ' The winner leads next. WhoStarts records that seat, and PlayHand starts a trick that
            ' comes back into PlayTrickLow, so this call returns only after the last trick has
            ' been scored.
            If TrickWinner = WH.Phand Then
                UpdateStatus(My.Settings.Pname & " you won the trick, please click card to play.", 1)
                WhoStarts = WH.Phand
                PlayHand(WH.Phand)
            ElseIf TrickWinner = WH.EHand Then
                UpdateStatus(My.Settings.Ename & " won this trick and will now lead.", 1)
                WhoStarts = WH.EHand
                PlayHand(WH.EHand)
            ElseIf TrickWinner = WH.WHand Then
                UpdateStatus(My.Settings.Wname & " won this trick and will now lead.", 1)
                WhoStarts = WH.WHand
                PlayHand(WH.WHand)
            ElseIf TrickWinner = WH.NHand Then
                UpdateStatus(My.Settings.Nname & " won this trick and will now lead.", 1)
                WhoStarts = WH.NHand
                PlayHand(WH.NHand)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Settles the trick by a fixed order of precedence: big joker, then little joker, then the
    ''' trump ace, then the lowest trump, then the ace of the led suit, then the lowest card of the
    ''' led suit. Within each test the cards are checked in play order, and the first match sets
    ''' TrickWinner from the matching Playing slot. Card indexes group by suit: Diamonds 1 to 13,
    ''' Clubs 14 to 26, Hearts 27 to 39 and Spades 40 to 52, with the top index of each range
    ''' treated as its ace.
    ''' </summary>
    Private Sub GetWinnerLow()
        'determine who wins trick of low
        Dim indx As Integer
        ' Jokers are found by ValueLow rather than by index, so a joker wins whatever suit field
        ' it carries. The big joker is checked across all four cards before the little joker.
        If Cards(StartCard).ValueLow = ValLow.BigJokerL Then
            TrickWinner = PlayingFirst
        ElseIf Cards(SecondCard).ValueLow = ValLow.BigJokerL Then
            TrickWinner = PlayingSecond
        ElseIf Cards(ThirdCard).ValueLow = ValLow.BigJokerL Then
            TrickWinner = PlayingThird
        ElseIf Cards(FourthCard).ValueLow = ValLow.BigJokerL Then
            TrickWinner = PlayingFourth

        ElseIf Cards(StartCard).ValueLow = ValLow.LittleJokerL Then
            TrickWinner = PlayingFirst
        ElseIf Cards(SecondCard).ValueLow = ValLow.LittleJokerL Then
            TrickWinner = PlayingSecond
        ElseIf Cards(ThirdCard).ValueLow = ValLow.LittleJokerL Then
            TrickWinner = PlayingThird
        ElseIf Cards(FourthCard).ValueLow = ValLow.LittleJokerL Then
            TrickWinner = PlayingFourth

        Else
            ' Only the block that matches Trumps can act. If no trump card is in the trick, the
            ' block ends without Exit Sub and control falls through to the led-suit blocks further
            ' down.
            If Trumps = Suits.Diamonds Then
                'ace of Trump rules
                If StartCard = 13 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 13 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 13 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 13 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 1 And StartCard <= 12 Or SecondCard >= 1 And SecondCard <= 12 Or ThirdCard >= 1 And ThirdCard <= 12 Or FourthCard >= 1 And FourthCard <= 12 Then
                    ' The range test just above relies on And binding tighter than Or, so it reads
                    ' as four separate range checks joined by Or. The scan climbs from the low
                    ' end, so the lowest trump wins. For example, with Diamonds as trump and cards
                    ' 20, 5, 17 and 9, no card is 13, the scan meets 5 first, and the second seat
                    ' wins.
                    For indx = 1 To 12
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If

            ' Clubs as trump: 26 is the ace, and the lowest trump is searched for in 14 to 25.
            If Trumps = Suits.Clubs Then
                'ace of Trump rules
                If StartCard = 26 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 26 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 26 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 26 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 14 And StartCard <= 25 Or SecondCard >= 14 And SecondCard <= 25 Or ThirdCard >= 14 And ThirdCard <= 25 Or FourthCard >= 14 And FourthCard <= 25 Then
                    ' For example, with cards 20, 5, 17 and 30, the scan reaches 17 before 20, so
                    ' the third seat wins even though it played after the leader.
                    For indx = 14 To 25
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If

            ' Hearts as trump: 39 is the ace, and the lowest trump is searched for in 27 to 38.
            If Trumps = Suits.Hearts Then
                'ace of Trump rules
                If StartCard = 39 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 39 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 39 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 39 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 27 And StartCard <= 38 Or SecondCard >= 27 And SecondCard <= 38 Or ThirdCard >= 27 And ThirdCard <= 38 Or FourthCard >= 27 And FourthCard <= 38 Then
                    For indx = 27 To 38
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If

            ' Spades as trump: 52 is the ace, and the lowest trump is searched for in 40 to 51.
            If Trumps = Suits.Spades Then
                'ace of Trump rules
                If StartCard = 52 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 52 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 52 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 52 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 40 And StartCard <= 51 Or SecondCard >= 40 And SecondCard <= 51 Or ThirdCard >= 40 And ThirdCard <= 51 Or FourthCard >= 40 And FourthCard <= 51 Then
                    For indx = 40 To 51
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If

            ' Reached only when no trump decided the trick. The same ace-then-lowest rule is
            ' applied to the suit that was led, so a card of any other non-trump suit can never be
            ' set as the winner.
            If StartSuit = Suits.Diamonds Then
                'ace of Trump rules
                If StartCard = 13 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 13 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 13 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 13 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 1 And StartCard <= 12 Or SecondCard >= 1 And SecondCard <= 12 Or ThirdCard >= 1 And ThirdCard <= 12 Or FourthCard >= 1 And FourthCard <= 12 Then
                    ' For example, with Hearts as trump, no hearts in the trick, Diamonds led and
                    ' cards 7, 3, 40 and 11: none is 13, the scan meets 3 first and the second
                    ' seat wins, while the spade 40 plays no part.
                    For indx = 1 To 12
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Clubs led: the same test on 26, then the lowest card from 14 to 25.
            If StartSuit = Suits.Clubs Then
                'ace of Trump rules
                If StartCard = 26 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 26 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 26 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 26 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 14 And StartCard <= 25 Or SecondCard >= 14 And SecondCard <= 25 Or ThirdCard >= 14 And ThirdCard <= 25 Or FourthCard >= 14 And FourthCard <= 25 Then
                    For indx = 14 To 25
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Hearts led: the same test on 39, then the lowest card from 27 to 38.
            If StartSuit = Suits.Hearts Then
                'ace of Trump rules
                If StartCard = 39 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 39 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 39 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 39 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 27 And StartCard <= 38 Or SecondCard >= 27 And SecondCard <= 38 Or ThirdCard >= 27 And ThirdCard <= 38 Or FourthCard >= 27 And FourthCard <= 38 Then
                    For indx = 27 To 38
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            Exit Sub
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit Sub
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit Sub
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Spades led: the same test on 52, then the lowest card from 40 to 51.
            If StartSuit = Suits.Spades Then
                'ace of Trump rules
                If StartCard = 52 Then
                    TrickWinner = PlayingFirst
                    Exit Sub
                ElseIf SecondCard = 52 Then
                    TrickWinner = PlayingSecond
                    Exit Sub
                ElseIf ThirdCard = 52 Then
                    TrickWinner = PlayingThird
                    Exit Sub
                ElseIf FourthCard = 52 Then
                    TrickWinner = PlayingFourth
                    Exit Sub


                    'Down Lowest Trump Rule
                ElseIf StartCard >= 40 And StartCard <= 51 Or SecondCard >= 40 And SecondCard <= 51 Or ThirdCard >= 40 And ThirdCard <= 51 Or FourthCard >= 40 And FourthCard <= 51 Then
                    For indx = 40 To 51
                        If StartCard = indx Then
                            TrickWinner = PlayingFirst
                            ' This last block leaves with Exit For instead of Exit Sub. Nothing
                            ' follows it in the routine, so the result is the same.
                            Exit For
                        ElseIf SecondCard = indx Then
                            TrickWinner = PlayingSecond
                            Exit For
                        ElseIf ThirdCard = indx Then
                            TrickWinner = PlayingThird
                            Exit For
                        ElseIf FourthCard = indx Then
                            TrickWinner = PlayingFourth
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Routes a trick to one of four routines: PlayingHigh chooses high or low, and Trumps equal to
    ''' NoSuit chooses the no-trump variant. Each no-trump case returns at once. Only the trumped
    ''' cases also set the suit field of both joker entries.
    ''' </summary>
    Private Sub PlayHand(Who As WH)

        If PlayingHigh = True AndAlso Trumps = Suits.NoSuit Then
            PlayTrickHighNT(Who)
            Return
        End If
        If PlayingHigh = False AndAlso Trumps = Suits.NoSuit Then
            PlayTrickLowNT(Who)
            Return
        End If

        ' On the high path the joker suits are assigned only after PlayTrickHigh returns, while on
        ' the low path they are assigned before the trick starts.
        If PlayingHigh = True Then
            PlayTrickHigh(Who)
            Cards(54).btSuit = Trumps
            Cards(53).btSuit = Trumps
        Else
            ' Both joker entries take the trump suit before the low trick starts, so any read of
            ' btSuit during that trick sees the jokers as trumps.
            Cards(54).btSuit = Trumps
            Cards(53).btSuit = Trumps
            PlayTrickLow(Who)
        End If

    End Sub


End Class
