' Runs the computer's bidding for the East seat and records a West bid on the Table form, all
' through form-level state: the Bid, Low, High and TempTrumps arrays, plus Trumps, BidWinner and
' DelayMs. ActionBidEast scores the hands WH.EHand and WH.WHand in every suit with HandValueLow
' and HandValueHigh. It then tries diamonds, clubs, hearts and spades in that order, low mode
' before high, and announces the first bid whose score threshold and earlier-bid limit are both
' met. If no tier bids, East either passes or, as dealer with dealer bidding on, is made to bid 3
' high. AnnounceBidWest stores a West bid in slot 2 of the arrays and names WH.WHand as BidWinner.
' It holds a longer delay around the beep and pause, then restores the user's speed.
Option Strict On


Partial Public Class Table
    Inherits System.Windows.Forms.Form

    'BIDS

    Private Sub AnnounceBidWest(ByVal BidNum As Integer, ByVal TheTrump As Suits, ByVal HiLow As HighLow)
        ' West's bid goes into slot 2 of Bid, Low, High and TempTrumps. DelayMs is raised to 1500
        ' while the announcement is shown, then set back to My.Settings.Speed at the end of the
        ' method.
        DelayMs = 1500
        ' ActionBidEast reads this value first: a West bid of 5 or more makes East pass at once.
        ' It also counts in the earlier-bid limit of every bidding tier there.
        Bid(2) = BidNum
        ' Only LowPlay and HighPlay are tested, so the label and status text are written only for
        ' those two modes. The bid, winner and trump below are recorded whatever HiLow is.
        If HiLow = HighLow.LowPlay Then
            Low(2) = True
            LblWest.Text = My.Settings.Wname + " BIDS " + CStr(Bid(2)) + " LOW."
            UpdateStatus(My.Settings.Wname + " Bid Low " + CStr(Bid(2)) + ".", 1)
        End If
        If HiLow = HighLow.HighPlay Then
            High(2) = True
            LblWest.Text = My.Settings.Wname + " BIDS " + CStr(Bid(2)) + " HIGH."
            UpdateStatus(My.Settings.Wname + " Bid High " + CStr(Bid(2)) + ".", 1)
        End If
        ' BidWinner is set without comparing BidNum to any earlier bid, so whichever seat
        ' announces last holds it.
        BidWinner = WH.WHand
        ' The trump is kept in TempTrumps(2), not in Trumps; ActionBidEast tests Trumps, so this
        ' value does not reach East's bidding decision directly.
        TempTrumps(2) = TheTrump
        PlayBeepSound()
        PauseIt()
        ' DelayMs returns to the user's speed setting only after the beep and pause, so the 1500
        ' value covers this announcement alone.
        DelayMs = My.Settings.Speed

    End Sub

    ' look at the next block - these are the ranges the computer uses to determine bids and trump
    Private Sub ActionBidEast()
        ' The ...East locals are filled from WH.WHand and the ...West locals from WH.EHand, the
        ' hand whose bid this method makes. The ...West scores choose the suit, the mode and the
        ' tier. The matching ...East score only picks between the tier's two bid levels. Every bid
        ' is followed by Exit Sub, so at most one bid is announced per call, and the first branch
        ' that qualifies wins.
        Dim DiamondEast As Integer = 0
        Dim ClubEast As Integer = 0
        Dim HeartEast As Integer = 0
        Dim SpadeEast As Integer = 0
        Dim DiamondWest As Integer = 0
        Dim ClubWest As Integer = 0
        Dim HeartWest As Integer = 0
        Dim SpadeWest As Integer = 0
        Dim DiamondEastHigh As Integer = 0
        Dim ClubEastHigh As Integer = 0
        Dim HeartEastHigh As Integer = 0
        Dim SpadeEastHigh As Integer = 0
        Dim DiamondWestHigh As Integer = 0
        Dim ClubWestHigh As Integer = 0
        Dim HeartWestHigh As Integer = 0
        Dim SpadeWestHigh As Integer = 0
        Dim NewSuit As Suits
        Dim TSuit As Suits

        ' A West bid of 5 or more stops East's bidding before any hand is scored. For example,
        ' Bid(2)=5 passes here, while Bid(2)=4 goes on to the next test.
        If Bid(2) >= 5 Then 'If bid is already 5

            AnnouncePass(WH.EHand)

        ElseIf Trumps = Suits.NoSuit Then 'It is possible for trumps to be nosuit, if West passes first round, and East's hand sucks

            ' With no trump suit set, East passes straight away; the dealer fallback at the end of
            ' the method is not reached on this path.
            AnnouncePass(WH.EHand)

        Else

            ' Bidding runs with a 1000 ms delay. Only the pass path at the end puts DelayMs back
            ' to the user's speed; the early passes above leave it untouched.
            DelayMs = 1000
            ' These WH.WHand scores act as a partner bonus: a score of 100 or more (80 in most
            ' opening tiers) raises the chosen bid by one level.
            DiamondEast = HandValueLow(WH.WHand, Suits.Diamonds) 'floats have value for bidding purposes
            ClubEast = HandValueLow(WH.WHand, Suits.Clubs)
            HeartEast = HandValueLow(WH.WHand, Suits.Hearts)
            SpadeEast = HandValueLow(WH.WHand, Suits.Spades)
            DiamondEastHigh = HandValueHigh(WH.WHand, Suits.Diamonds)
            ClubEastHigh = HandValueHigh(WH.WHand, Suits.Clubs)
            HeartEastHigh = HandValueHigh(WH.WHand, Suits.Hearts)
            SpadeEastHigh = HandValueHigh(WH.WHand, Suits.Spades)

            ' These WH.EHand scores decide whether East bids at all and in which suit and mode. A
            ' suit must beat its rivals strictly before any tier is tried.
            DiamondWest = HandValueLow(WH.EHand, Suits.Diamonds) 'floats have value for bidding purposes
            ClubWest = HandValueLow(WH.EHand, Suits.Clubs)
            HeartWest = HandValueLow(WH.EHand, Suits.Hearts)
            SpadeWest = HandValueLow(WH.EHand, Suits.Spades)
            DiamondWestHigh = HandValueHigh(WH.EHand, Suits.Diamonds)
            ClubWestHigh = HandValueHigh(WH.EHand, Suits.Clubs)
            HeartWestHigh = HandValueHigh(WH.EHand, Suits.Hearts)
            SpadeWestHigh = HandValueHigh(WH.EHand, Suits.Spades)

            ' Diamond low must strictly beat the other three low scores, so ties lose. For
            ' example, DiamondWest=150 and ClubWest=150 means neither the diamond nor the club low
            ' branch can fire.
            If DiamondWest > ClubWest And DiamondWest > HeartWest And DiamondWest > SpadeWest Then
                ' It must also exceed the high scores listed here. For example, DiamondWest=160
                ' with SpadeWestHigh=170 skips diamond low, leaving the high branches to decide.
                If DiamondWest > DiamondWestHigh And DiamondWest > ClubWestHigh And DiamondWest > HeartWestHigh And DiamondWest > SpadeWestHigh Then

                    ' Tiers run from 200 down. A tier whose score is met but whose earlier-bid
                    ' limit fails falls through to the next lower tier. For example,
                    ' DiamondWest=195 with Bid(1)=4 skips this tier on score, then passes the 190
                    ' tier's limit and bids 5 or 6.
                    If DiamondWest >= 200 Then
                        ' Bid(1), Bid(2) and Bid(3) must all be below 6, so both possible bids of
                        ' this tier, 6 and 7, exceed every earlier bid.
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            ' The low flag is set before announcing. Slot 4 is the slot this
                            ' method sets for East, in the same way that AnnounceBidWest uses slot
                            ' 2.
                            Low(4) = True
                            ' The partner score picks the level: DiamondEast=100 gives 7, and
                            ' DiamondEast=99 gives 6.
                            If DiamondEast >= 100 Then
                                AnnounceBidEast(7, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The 190 tier needs every earlier bid below 5 and bids 6 or 5. For example,
                    ' Bid(3)=5 blocks this tier, and the 150 tier below is blocked too.
                    If DiamondWest >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            Low(4) = True
                            If DiamondEast >= 100 Then
                                AnnounceBidEast(6, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The 150 tier needs every earlier bid below 4 and bids 5 or 4, so its bid
                    ' still tops the highest bid it allows.
                    If DiamondWest >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            Low(4) = True
                            If DiamondEast >= 100 Then
                                AnnounceBidEast(5, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The 120 tier only opens the bidding: all three earlier bid slots must be 0.
                    ' The partner bar drops to 80. For example, DiamondWest=130 with
                    ' DiamondEast=85 bids 4, and with DiamondEast=70 bids 3.
                    If DiamondWest >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            Low(4) = True
                            If DiamondEast >= 80 Then
                                AnnounceBidEast(4, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Diamonds, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If

            ' Diamond high is reached only when diamond low did not bid. It uses the HandValueHigh
            ' scores and sets High(4) rather than Low(4), and ties again lose to the other suits.
            If DiamondWestHigh > ClubWestHigh And DiamondWestHigh > HeartWestHigh And DiamondWestHigh > SpadeWestHigh Then 'Look to see if your hilow works for another suit
                ' High mode is chosen only when its score beats the low scores listed. For
                ' example, DiamondWestHigh=180 with HeartWest=190 skips this branch.
                If DiamondWestHigh > DiamondWest And DiamondWestHigh > HeartWest And DiamondWestHigh > SpadeWest Then 'confirms high split
                    ' The four tiers and earlier-bid limits are the same as in low mode, but the
                    ' partner's high score in the same suit decides between the two levels.
                    If DiamondWestHigh >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            High(4) = True
                            If DiamondEastHigh >= 100 Then
                                AnnounceBidEast(7, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If DiamondWestHigh >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            High(4) = True
                            If DiamondEastHigh >= 100 Then
                                AnnounceBidEast(6, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If DiamondWestHigh >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            High(4) = True
                            If DiamondEastHigh >= 100 Then
                                AnnounceBidEast(5, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' In the high-mode opening tier, a partner high score of 80 or more bids 4;
                    ' otherwise East bids 3.
                    If DiamondWestHigh >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            High(4) = True
                            If DiamondEastHigh >= 80 Then
                                AnnounceBidEast(4, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Diamonds, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If

            'Now check for Clubs 
            If ClubWest > DiamondWest And ClubWest > HeartWest And ClubWest > SpadeWest Then
                ' Club low is tried only if no diamond branch bid. It must beat the club, heart
                ' and spade high scores as well as the other low scores.
                If ClubWest > ClubWestHigh And ClubWest > HeartWestHigh And ClubWest > SpadeWestHigh Then
                    If ClubWest >= 200 Then
                        ' The same tier ladder as diamonds applies, with ClubEast choosing between
                        ' the two levels. For example, ClubWest=210, ClubEast=120 and no earlier
                        ' bid of 6 or more bids 7 low in clubs.
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            Low(4) = True
                            If ClubEast >= 100 Then
                                AnnounceBidEast(7, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWest >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            Low(4) = True
                            If ClubEast >= 100 Then
                                AnnounceBidEast(6, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWest >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            Low(4) = True
                            If ClubEast >= 100 Then
                                AnnounceBidEast(5, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWest >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            Low(4) = True
                            If ClubEast >= 80 Then
                                AnnounceBidEast(4, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Clubs, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If
            ' Club high is tested against the club high scores of the other suits and against
            ' their low scores before any tier is tried.
            If ClubWestHigh > DiamondWestHigh And ClubWestHigh > HeartWestHigh And ClubWestHigh > SpadeWestHigh Then
                If ClubWestHigh > DiamondWest And ClubWestHigh > HeartWest And ClubWestHigh > SpadeWest Then
                    If ClubWestHigh >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            High(4) = True
                            If ClubEastHigh >= 100 Then
                                AnnounceBidEast(7, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWestHigh >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            High(4) = True
                            If ClubEastHigh >= 100 Then
                                AnnounceBidEast(6, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWestHigh >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            High(4) = True
                            If ClubEastHigh >= 100 Then
                                AnnounceBidEast(5, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If ClubWestHigh >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            High(4) = True
                            ' With no bids yet, ClubWestHigh=125 and ClubEastHigh=80 bid 4 high in
                            ' clubs; ClubEastHigh=79 bids 3.
                            If ClubEastHigh >= 80 Then
                                AnnounceBidEast(4, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Clubs, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            'Now check for Hearts 
            If HeartWest > DiamondWest And HeartWest > ClubWest And HeartWest > SpadeWest Then
                ' Heart low lists all four high scores, HeartWestHigh included, so hearts bids low
                ' only when that beats hearts' own high score.
                If HeartWest > DiamondWestHigh And HeartWest > ClubWestHigh And HeartWest > HeartWestHigh And HeartWest > SpadeWestHigh Then
                    If HeartWest >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            Low(4) = True
                            If HeartEast >= 100 Then
                                AnnounceBidEast(7, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWest >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            Low(4) = True
                            If HeartEast >= 100 Then
                                AnnounceBidEast(6, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWest >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            Low(4) = True
                            If HeartEast >= 100 Then
                                AnnounceBidEast(5, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWest >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            Low(4) = True
                            If HeartEast >= 80 Then
                                AnnounceBidEast(4, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Hearts, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If

            ' Heart high is tried after heart low and must beat the other high scores and the low
            ' scores of diamonds, clubs and spades.
            If HeartWestHigh > DiamondWestHigh And HeartWestHigh > ClubWestHigh And HeartWestHigh > SpadeWestHigh Then
                If HeartWestHigh > DiamondWest And HeartWestHigh > ClubWest And HeartWestHigh > SpadeWest Then
                    If HeartWestHigh >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            High(4) = True
                            If HeartEastHigh >= 100 Then
                                AnnounceBidEast(7, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWestHigh >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            High(4) = True
                            If HeartEastHigh >= 100 Then
                                AnnounceBidEast(6, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWestHigh >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            High(4) = True
                            If HeartEastHigh >= 100 Then
                                AnnounceBidEast(5, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If HeartWestHigh >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            High(4) = True
                            ' This opening tier uses a partner bar of 100 where the other opening
                            ' tiers use 80. For example, HeartEastHigh=90 bids 3 here.
                            If HeartEastHigh >= 100 Then
                                AnnounceBidEast(4, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Hearts, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                End If
            End If

            'Now check for Spades
            If SpadeWest > DiamondWest And SpadeWest > ClubWest And SpadeWest > HeartWest Then
                ' Spades is the last suit. Spade low is compared with the spade, club and heart
                ' high scores listed before its tiers run.
                If SpadeWest > SpadeWestHigh And SpadeWest > ClubWestHigh And SpadeWest > HeartWestHigh Then
                    If SpadeWest >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            Low(4) = True
                            If SpadeEast >= 100 Then
                                AnnounceBidEast(7, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' For example, SpadeWest=192 with every earlier bid at most 4 bids 5, or 6
                    ' when SpadeEast is 100 or more.
                    If SpadeWest >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            Low(4) = True
                            If SpadeEast >= 100 Then
                                AnnounceBidEast(6, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                    If SpadeWest >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            Low(4) = True
                            If SpadeEast >= 100 Then
                                AnnounceBidEast(5, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If SpadeWest >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            Low(4) = True
                            If SpadeEast >= 80 Then
                                AnnounceBidEast(4, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Spades, HighLow.LowPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Spade high is the last scored branch. If it does not bid either, control reaches the
            ' dealer check below.
            If SpadeWestHigh > DiamondWestHigh And SpadeWestHigh > ClubWestHigh And SpadeWestHigh > HeartWestHigh Then
                If SpadeWestHigh > DiamondWest And SpadeWestHigh > ClubWest And SpadeWestHigh > HeartWest Then
                    If SpadeWestHigh >= 200 Then
                        If (Bid(1) < 6 And Bid(2) < 6 And Bid(3) < 6) And (Bid(1) <> 7 And Bid(2) <> 7 And Bid(3) <> 7) Then
                            High(4) = True
                            If SpadeEastHigh >= 100 Then
                                AnnounceBidEast(7, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(6, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If SpadeWestHigh >= 190 Then
                        If (Bid(1) < 5 And Bid(2) < 5 And Bid(3) < 5) And (Bid(1) <> 6 And Bid(2) <> 6 And Bid(3) <> 6) Then
                            High(4) = True
                            If SpadeEastHigh >= 100 Then
                                AnnounceBidEast(6, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(5, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' For example, SpadeWestHigh=160 with an earlier bid of 3 passes the limit (3
                    ' is below 4) and bids 4, or 5 with partner help.
                    If SpadeWestHigh >= 150 Then
                        If (Bid(1) < 4 And Bid(2) < 4 And Bid(3) < 4) And (Bid(1) <> 5 And Bid(2) <> 5 And Bid(3) <> 5) Then
                            High(4) = True
                            If SpadeEastHigh >= 100 Then
                                AnnounceBidEast(5, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(4, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If

                    If SpadeWestHigh >= 120 Then
                        If (Bid(1) = 0 And Bid(2) = 0 And Bid(3) = 0) Then
                            High(4) = True
                            If SpadeEastHigh >= 80 Then
                                AnnounceBidEast(4, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            Else
                                AnnounceBidEast(3, Suits.Spades, HighLow.HighPlay)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If


            ' Reached only when no suit tier bid. When dealer bidding is on and East is the
            ' dealer, East bids instead of passing.
            If DealerBids = True And Dealer = WH.EHand Then
                ' Each pass of the loop makes the same call on WH.EHand, so NewSuit ends up
                ' holding the suit that GetSuitWithHighestValueHigh returns for that hand.
                For TSuit = Suits.Diamonds To Suits.Spades
                    NewSuit = GetSuitWithHighestValueHigh(WH.EHand)
                Next

                ' Unlike the tier bids, this path writes Trumps itself before announcing. The 3
                ' high bid is made without checking earlier bids or scores.
                Trumps = NewSuit
                High(4) = True
                AnnounceBidEast(3, Trumps, HighLow.HighPlay)
            Else
                ' East passes when it is not the dealer or dealer bidding is off. DelayMs is
                ' restored from the 1000 set for bidding.
                AnnouncePass(WH.EHand)
                DelayMs = My.Settings.Speed
            End If

        End If

    End Sub


End Class
