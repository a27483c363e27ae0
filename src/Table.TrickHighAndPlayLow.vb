' Chooses and plays cards for the computer hands and runs one trick of a four-hand trick-taking
' game. PlayTrickHigh moves through the seats in the fixed cycle Phand, WHand, NHand, EHand,
' starting from the leader. It calls the per-seat choosers for the computer hands and pumps the
' message loop until the human's card arrives. The choosers share form state: they read Cards
' positions, CardPlayed and Trumps, and record their pick in StartCard/StartSuit,
' SecondCard/SecondSuit or ThirdCard/ThirdSuit before PlayCard, so later seats depend on earlier
' ones having run. After the fourth card the trick is credited to a partnership and its winner
' leads the next trick through PlayHand, until twelve tricks end the hand.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the lead card for Who in high play. It tries sure winners first, then non-trump aces,
    ''' then suit cards made safe by higher cards already played, and otherwise the lowest card.
    ''' </summary>
    Private Sub PlayFirstCardHigh(ByVal Who As WH)
        ' -1 means nothing has been chosen yet, and the fallback after Exit1 tests for it.
        Dim CardToPlay As Integer = -1
        Dim I, J, K, L, M As Integer
        ' Cards 54 and 53 are checked ahead of every suit. 53 is led only once CardPlayed(54) is
        ' true, which keeps the ordering of 54 above 53 used throughout.
        If Cards(54).Position = Who Then
            CardToPlay = 54
            GoTo Exit1
        End If
        If Cards(53).Position = Who And CardPlayed(54) Then
            CardToPlay = 53
            GoTo Exit1
        End If
        ' For the trump suit the code treats indices 13, 26, 39 and 52 as the tops of clubs,
        ' hearts, spades and diamonds, and the three indices below each as the next cards down.
        ' The ElseIf chain tests only the highest of those four cards that Who holds, so holding
        ' 13 and 12 while 53 is still out leads neither. Example: with Trumps = Hearts, Who
        ' holding 25, and 54, 53 and 26 all played, the chooser leads 25.
        Select Case Trumps
            Case Suits.Clubs
                If Cards(13).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) Then CardToPlay = 13 : GoTo Exit1
                ElseIf Cards(12).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(13) Then CardToPlay = 12 : GoTo Exit1
                ElseIf Cards(11).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(13) And CardPlayed(12) Then CardToPlay = 11 : GoTo Exit1
                ElseIf Cards(10).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(13) And CardPlayed(12) And CardPlayed(11) Then CardToPlay = 10 : GoTo Exit1
                End If
            Case Suits.Hearts
                If Cards(26).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) Then CardToPlay = 26 : GoTo Exit1
                ElseIf Cards(25).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(26) Then CardToPlay = 25 : GoTo Exit1
                ElseIf Cards(24).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(26) And CardPlayed(25) Then CardToPlay = 24 : GoTo Exit1
                ElseIf Cards(23).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(26) And CardPlayed(25) And CardPlayed(24) Then CardToPlay = 23 : GoTo Exit1
                End If
            Case Suits.Spades
                If Cards(39).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) Then CardToPlay = 39 : GoTo Exit1
                ElseIf Cards(38).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(39) Then CardToPlay = 38 : GoTo Exit1
                ElseIf Cards(37).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(39) And CardPlayed(38) Then CardToPlay = 37 : GoTo Exit1
                ElseIf Cards(36).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(39) And CardPlayed(38) And CardPlayed(37) Then CardToPlay = 36 : GoTo Exit1
                End If
            Case Suits.Diamonds
                If Cards(52).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) Then CardToPlay = 52 : GoTo Exit1
                ElseIf Cards(51).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(52) Then CardToPlay = 51 : GoTo Exit1
                ElseIf Cards(50).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(52) And CardPlayed(51) Then CardToPlay = 50 : GoTo Exit1
                ElseIf Cards(49).Position = Who Then
                    If CardPlayed(54) And CardPlayed(53) And CardPlayed(52) And CardPlayed(51) And CardPlayed(50) Then CardToPlay = 49 : GoTo Exit1
                End If
        End Select
        ' An ace of a non-trump suit is led next. Suits are checked in the fixed order diamonds,
        ' clubs, hearts, spades, and the first suit that yields an ace is used even if a later
        ' suit also has one.
        For I = 1 To 52
            If Cards(I).Position = Who Then
                If Trumps <> Suits.Diamonds Then
                    If Cards(I).btSuit = Suits.Diamonds Then
                        If Cards(I).ValueHigh = ValHigh.Ace Then
                            CardToPlay = I
                            GoTo Exit1
                        End If
                    End If
                End If
            End If
        Next
        For J = 1 To 52
            If Cards(J).Position = Who Then
                If Trumps <> Suits.Clubs Then
                    If Cards(J).btSuit = Suits.Clubs Then
                        If Cards(J).ValueHigh = ValHigh.Ace Then
                            CardToPlay = J
                            GoTo Exit1
                        End If
                    End If
                End If
            End If
        Next
        For K = 1 To 52
            If Cards(K).Position = Who Then
                If Trumps <> Suits.Hearts Then
                    If Cards(K).btSuit = Suits.Hearts Then
                        If Cards(K).ValueHigh = ValHigh.Ace Then
                            CardToPlay = K
                            GoTo Exit1
                        End If
                    End If
                End If
            End If
        Next

        For L = 1 To 52
            If Cards(L).Position = Who Then
                If Trumps <> Suits.Spades Then
                    If Cards(L).btSuit = Suits.Spades Then
                        If Cards(L).ValueHigh = ValHigh.Ace Then
                            CardToPlay = L
                            GoTo Exit1
                        End If
                    End If
                End If
            End If
        Next
        ' With no ace to lead, a suit's second card is led once its top card is out, then a third
        ' card once the top two are out, then a fourth once the top three are out. These checks
        ' cover all four suits, trumps included, and do not look at 53 or 54. Each depth is
        ' scanned across every suit before the next depth is tried. Example: if CardPlayed(39) is
        ' true and Who holds 38, the chooser leads 38 before any deeper check.
        If CardPlayed(13) Then
            If Cards(12).Position = Who Then
                CardToPlay = 12
                GoTo Exit1
            End If
        End If
        If CardPlayed(26) Then
            If Cards(25).Position = Who Then
                CardToPlay = 25
                GoTo Exit1
            End If
        End If
        If CardPlayed(39) Then
            If Cards(38).Position = Who Then
                CardToPlay = 38
                GoTo Exit1
            End If
        End If
        If CardPlayed(52) Then
            If Cards(51).Position = Who Then
                CardToPlay = 51
                GoTo Exit1
            End If
        End If
        If CardPlayed(13) And CardPlayed(12) Then
            If Cards(11).Position = Who Then
                CardToPlay = 11
                GoTo Exit1
            End If
        End If
        If CardPlayed(26) And CardPlayed(25) Then
            If Cards(24).Position = Who Then
                CardToPlay = 24
                GoTo Exit1
            End If
        End If
        If CardPlayed(39) And CardPlayed(38) Then
            If Cards(37).Position = Who Then
                CardToPlay = 37
                GoTo Exit1
            End If
        End If
        If CardPlayed(52) And CardPlayed(51) Then
            If Cards(50).Position = Who Then
                CardToPlay = 50
                GoTo Exit1
            End If
        End If
        If CardPlayed(13) And CardPlayed(12) And CardPlayed(11) Then
            If Cards(10).Position = Who Then
                CardToPlay = 10
                GoTo Exit1
            End If
        End If
        If CardPlayed(26) And CardPlayed(25) And CardPlayed(24) Then
            If Cards(23).Position = Who Then
                CardToPlay = 23
                GoTo Exit1
            End If
        End If
        If CardPlayed(39) And CardPlayed(38) And CardPlayed(37) Then
            If Cards(36).Position = Who Then
                CardToPlay = 36
                GoTo Exit1
            End If
        End If
        If CardPlayed(52) And CardPlayed(51) And CardPlayed(50) Then
            If Cards(49).Position = Who Then
                CardToPlay = 49
                GoTo Exit1
            End If
        End If
        ' When no sure card is found, GetLowestCardHand in HighPlay mode supplies the lead.
        CardToPlay = GetLowestCardHand(Who, HighLow.HighPlay, False)
Exit1:
        ' This safety net, used if nothing was chosen, takes the first card by index from 1 to 54
        ' that Who still holds.
        If CardToPlay = -1 Then
            For M = 1 To 54
                If Cards(M).Position = Who Then
                    CardToPlay = M
                    Exit For
                End If
            Next
        End If
        ' The lead is recorded in StartCard and StartSuit before PlayCard, and the low-play
        ' choosers for later seats compare their cards against these.
        If CardToPlay >= 1 Then
            StartCard = CardToPlay
            StartSuit = Cards(StartCard).btSuit
            PlayCard(Who, StartCard)
        Else
            MsgBox(" Something wrong regarding first card high " & Who & " did not find one to play")
        End If
    End Sub
    ''' <summary>
    ''' Plays one full trick led by WhoLeading, tallies it, and hands the lead to the winner.
    ''' PlayingFirst through PlayingFourth record which hand sat in each position of the cycle.
    ''' </summary>
    Private Sub PlayTrickHigh(ByVal WhoLeading As WH)
        ' The trick is counted before play, so the twelve-trick check after scoring already
        ' includes this trick.
        NumTricksPlayed += 1
        Select Case WhoLeading
            Case WH.Phand
                ' PlayersTurn is raised before the wait. The loop pumps Windows messages with
                ' DoEvents until PlayerHasPlayed becomes True, which keeps the form responsive
                ' while this method blocks.
                PlayersTurn = True
                UpdateStatus(My.Settings.Pname & " please click card you wish to play.", 1)

                While Not PlayerHasPlayed
                    Application.DoEvents()
                End While
                ' Both flags are cleared at once so that the next wait for the human blocks again
                ' instead of falling straight through.
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayingFirst = WH.Phand
                PlaySecondCardHigh(WH.WHand)
                PlayingSecond = WH.WHand
                PlayThirdCardHigh(WH.NHand)
                PlayingThird = WH.NHand
                PlayFourthCardHigh(WH.EHand)
                PlayingFourth = WH.EHand
            Case WH.WHand
                PlayFirstCardHigh(WH.WHand)
                PlayingFirst = WH.WHand
                PlaySecondCardHigh(WH.NHand)
                PlayingSecond = WH.NHand
                PlayThirdCardHigh(WH.EHand)
                PlayingThird = WH.EHand
                ' Here the human plays fourth, and PlayingFourth is set before the wait. In the
                ' Phand case, by contrast, PlayingFirst is set only after the human has played.
                PlayersTurn = True
                PlayingFourth = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click card you wish to play.", 1)
                While Not PlayerHasPlayed
                    Application.DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False
            Case WH.NHand
                PlayFirstCardHigh(WH.NHand)
                PlayingFirst = WH.NHand
                PlaySecondCardHigh(WH.EHand)
                PlayingSecond = WH.EHand
                PlayersTurn = True
                PlayingThird = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click card you wish to play.", 1)
                While Not PlayerHasPlayed
                    Application.DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayFourthCardHigh(WH.WHand)
                PlayingFourth = WH.WHand
            Case WH.EHand
                PlayFirstCardHigh(WH.EHand)
                PlayingFirst = WH.EHand
                PlayersTurn = True
                PlayingSecond = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click card you wish to play.", 1)
                While Not PlayerHasPlayed
                    Application.DoEvents()
                End While
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayThirdCardHigh(WH.WHand)
                PlayingThird = WH.WHand
                PlayFourthCardHigh(WH.NHand)
                PlayingFourth = WH.NHand
        End Select

        ' GetWinnerTrickHigh sets TrickWinner, which the tallies below read.
        GetWinnerTrickHigh()
        ' Player and North add to TricksTeamP, and West and East add to TricksTeamW. This makes
        ' the partnerships player with North and West with East.
        If TrickWinner = WH.Phand Then
            TricksP += 1
            TricksTeamP += 1
            LblYourMade.Text = CStr(TricksTeamP)
            LblPlayer.Text = My.Settings.Pname & "  Tricks: " & TricksP
        ElseIf TrickWinner = WH.WHand Then
            TricksW += 1
            TricksTeamW += 1
            LblTheirMade.Text = CStr(TricksTeamW)
            LblWest.Text = My.Settings.Wname & " Tricks: " & TricksW
        ElseIf TrickWinner = WH.NHand Then
            TricksN += 1
            TricksTeamP += 1
            LblYourMade.Text = CStr(TricksTeamP)
            LblNorth.Text = My.Settings.Nname & " Tricks: " & TricksN
        ElseIf TrickWinner = WH.EHand Then
            TricksE += 1
            TricksTeamW += 1
            LblTheirMade.Text = CStr(TricksTeamW)
            LblEast.Text = My.Settings.Ename & " Tricks: " & TricksE
        End If
        JustMoveCardsOut()
        ' After the twelfth trick the hand is scored by CheckBidMade and no further lead is
        ' started.
        If NumTricksPlayed = 12 Then CheckBidMade() : Exit Sub
        ' The winner is stored in WhoStarts and leads next through PlayHand, so each trick starts
        ' the following one from inside this call.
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
    End Sub
    ''' <summary>
    ''' Chooses the second card in low play. When following suit, it takes the first card by index
    ''' whose ValueLow exceeds the lead's if BeatStartCard reports that such a card exists, and
    ''' otherwise the lowest card of the suit. When void in the lead suit, it throws the lowest card
    ''' against a trump lead, or else plays the first trump by index, or else the lowest card.
    ''' </summary>
    Private Sub PlaySecondCardLow(ByVal Who As WH)
        Dim I, J, K As Integer
        Dim CardToPlay As Integer = -1
        If HasStartSuit(Who) Then
            If Not BeatStartCard(Who, HighLow.LowPlay) Then
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            Else
                ' The scan goes by index, not by value, so the first qualifying card is played
                ' even if it is not the smallest card above the lead. Example: against a lead with
                ' ValueLow 5, holding index 20 (ValueLow 9) and index 22 (ValueLow 6) in the suit,
                ' index 20 is played.
                For I = 1 To 54
                    If Cards(I).Position = Who Then
                        If Cards(I).btSuit = StartSuit Then
                            If Cards(I).ValueLow > Cards(StartCard).ValueLow Then
                                CardToPlay = I
                                GoTo Exit1
                            End If
                        End If
                    End If
                Next
                ' This line is reached only when BeatStartCard was true but the scan found no
                ' higher card.
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            End If
        Else
            If StartSuit = Trumps Then
                CardToPlay = GetLowestCardHand(Who, HighLow.LowPlay, False)
            Else
                ' Any trump qualifies here, with no comparison against the lead.
                For J = 1 To 54
                    If Cards(J).Position = Who Then
                        If Cards(J).btSuit = Trumps Then
                            CardToPlay = J
                            GoTo Exit1
                        End If
                    End If
                Next
                CardToPlay = GetLowestCardHand(Who, HighLow.LowPlay, False)
            End If
        End If
Exit1:
        ' This fallback loop has no Exit For, so it runs to 54 and ends on the highest-indexed
        ' card that Who holds.
        If CardToPlay = -1 Then
            For K = 1 To 54
                If Cards(K).Position = Who Then
                    CardToPlay = K
                End If
            Next
        End If
        ' SecondCard and SecondSuit are the values that PlayThirdCardLow compares against.
        If CardToPlay >= 1 Then
            SecondCard = CardToPlay
            SecondSuit = Cards(SecondCard).btSuit
            PlayCard(Who, SecondCard)
        Else
            MsgBox(" Something wrong regarding second card low " & Who & " did not find one to play")
        End If
    End Sub

    ''' <summary>
    ''' Chooses the third card in low play; with seats cycling P, W, N, E, this seat is the leader's
    ''' partner. It plays low when the trick looks settled: a lead of 54, a lead of 53 with 54 gone,
    ''' PartnerThirdWinning true, a plain lead trumped by the second seat, or the second seat's
    ''' ValueLow ace on a plain lead. Otherwise it tries to top the second card.
    ''' </summary>
    Private Sub PlayThirdCardLow(ByVal Who As WH)
        Dim I, J, K, CardToPlay As Integer
        ' Here 0, not -1, marks that nothing has been chosen, and the fallback after Exit1 tests
        ' for 0.
        CardToPlay = 0
        If HasStartSuit(Who) Then
            If StartCard = 54 Then '  going to win trick
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf StartCard = 53 And CardPlayed(54) Then
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf PartnerThirdWinning(HighLow.LowPlay, False) Then
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf SecondSuit = Trumps And StartSuit <> Trumps Then
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf Cards(SecondCard).ValueLow = ValLow.Ace And SecondSuit = StartSuit And StartSuit <> Trumps Then
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf StartSuit = Trumps And SecondSuit = Trumps Then
                If Cards(54).Position = Who Then
                    CardToPlay = 54
                    GoTo Exit1
                End If
                If Cards(53).Position = Who And CardPlayed(54) Then CardToPlay = 53 : GoTo Exit1
                For I = 1 To 54
                    If Cards(I).Position = Who And SecondSuit = StartSuit Then
                        If Cards(I).btSuit = StartSuit And Cards(I).ValueLow > Cards(SecondCard).ValueLow Then CardToPlay = I : GoTo Exit1
                    End If
                Next
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            Else

                ' The second card followed and beats the lead. This takes the first card by index
                ' that is above the second card by ValueLow, not the smallest one.
                For I = 1 To 54  ' beats second - return lowest
                    If Cards(I).Position = Who And Cards(I).btSuit = StartSuit Then
                        If Cards(I).ValueLow > Cards(SecondCard).ValueLow Then
                            CardToPlay = I
                            GoTo Exit1
                        End If
                    End If
                Next
                CardToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            End If

        Else ' play trumps if you have them

            ' Void in the lead suit with the partner winning means a plain low discard.
            If PartnerThirdWinning(HighLow.LowPlay, False) Then
                CardToPlay = GetLowestCardHand(Who, HighLow.LowPlay, False)
            ElseIf StartSuit <> Trumps Then
                ' The second seat trumped, so it overtrumps with 54, with 53 once 54 is gone, or
                ' with the first trump by index above the second card. If none of these exists,
                ' play falls through to the lowest card.
                If SecondSuit = Trumps Then
                    If Cards(54).Position = Who Then
                        CardToPlay = 54
                        GoTo Exit1
                    End If
                    If Cards(53).Position = Who And CardPlayed(54) Then CardToPlay = 53 : GoTo Exit1
                    For I = 1 To 54
                        If Cards(I).Position = Who Then
                            If Cards(I).btSuit = Trumps Then
                                If Cards(I).ValueLow > Cards(SecondCard).ValueLow Then CardToPlay = I : GoTo Exit1
                            End If
                        End If
                    Next
                End If
                ' The second seat did not trump, so any trump wins the pick, taking the first one
                ' by index.
                If SecondSuit <> Trumps Then
                    For J = 1 To 54
                        If Cards(J).Position = Who Then

                            If Cards(J).btSuit = Trumps Then
                                CardToPlay = J
                                GoTo Exit1
                            End If
                        End If
                    Next
                End If

            End If
            ' This is reached when no trump play was made, including every trump lead while void.
            ' The lowest card goes into ThirdCard and CardToPlay, and ThirdCard is assigned again
            ' after Exit1.
            ThirdCard = GetLowestCardHand(Who, HighLow.LowPlay, False)
            CardToPlay = ThirdCard
        End If

Exit1:
        ' The fallback takes the first card by index that Who holds and stops there with Exit For.
        If CardToPlay = 0 Then
            For K = 1 To 54
                If Cards(K).Position = Who Then
                    CardToPlay = K
                    Exit For
                End If
            Next
        End If
        ' ThirdCard and ThirdSuit are recorded before PlayCard, alongside the earlier seats'
        ' values.
        If CardToPlay >= 1 Then
            ThirdCard = CardToPlay
            ThirdSuit = Cards(CardToPlay).btSuit
            PlayCard(Who, ThirdCard)
        Else
            MsgBox(" Something wrong regarding third card low " & Who & " did not find one to play")
        End If
    End Sub

End Class
