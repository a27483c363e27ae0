' Chooses and plays the computer hands' cards for a Low No Trump trick, and runs one whole trick.
' PlayTrickLowNT goes round the seats in the fixed order Phand, WHand, NHand, EHand, starting from
' the leader. It waits for the human at Phand and calls the lead, second, third and fourth seat
' routines for the other seats. Every routine reads and writes shared state in VarsAndSetup: the
' Cards table indexed 1 to 52 with each card's Position and btSuit, and StartCard, SecondCard,
' ThirdCard and FourthCard with their suits, which later seats compare against, so the seats must
' run in trick order. Within the led suit a larger ValueLowNT beats a smaller one in these
' comparisons, and a card valued ValLowNT.Ace gets special priority.
Option Explicit On
Option Strict On

Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Low Card No Trump"
    ''' <summary>
    ''' Picks the card for the third seat, whose partner is the leader. When following suit it plays
    ''' the lowest card if the lead is an Ace, if PartnerWinningThirdLowNT returns True, or if the
    ''' second player followed suit with a card whose ValueLow is Ace. Otherwise it tries an Ace of
    ''' the led suit, then the first led-suit card that beats the second card, then the lowest
    ''' led-suit card. A void hand discards through GetLowestCardHand.
    ''' </summary>
    Private Sub PlayThirdCardLowNT(ByVal Who As VarsAndSetup.WH)
        Dim CardNum As Integer = -1
        Dim i As Integer
        If HasStartSuit(Who) Then
            If VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT = VarsAndSetup.ValLowNT.Ace Then ' does leader have a ace then I have to play low card also
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            ElseIf PartnerWinningThirdLowNT() Then
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            ElseIf VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLow = VarsAndSetup.ValLow.Ace And VarsAndSetup.SecondSuit = VarsAndSetup.StartSuit Then
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            Else
                'first make sure there is not a ace that would win play that
                For i = 1 To 52
                    ' Scans indexes upward for an Ace of the led suit and takes the first match in
                    ' index order; GoTo CardChosen skips the remaining tests and the lowest-card
                    ' fallback.
                    If (VarsAndSetup.Cards(i).Position = Who) Then
                        If VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit And VarsAndSetup.Cards(i).ValueLowNT = VarsAndSetup.ValLowNT.Ace Then
                            CardNum = i
                            GoTo CardChosen
                        End If
                    End If
                Next
                ' is there any cards higher than the second card played
                For i = 1 To 52
                    ' The SecondSuit test sits inside the loop, so when the second player did not
                    ' follow suit no card qualifies and the branch falls to the lowest led-suit
                    ' card. Example: the second card's ValueLowNT is 6 and this hand holds
                    ' led-suit cards of 4 and 9, so the 9 is taken.
                    If VarsAndSetup.Cards(i).Position = Who And VarsAndSetup.SecondSuit = VarsAndSetup.StartSuit Then
                        If (VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit) And (VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT) Then
                            CardNum = i
                            GoTo CardChosen
                        End If
                    End If
                Next
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            End If
        Else
            CardNum = GetLowestCardHand(Who, VarsAndSetup.HighLow.LowPlay, True)
        End If
' Every selection path jumps or falls through to here. If nothing was chosen, the first card this
' hand holds in index order is used as a last resort.
CardChosen:
        If CardNum = -1 Then
            For i = 1 To 52
                If VarsAndSetup.Cards(i).Position = Who Then
                    CardNum = i
                    Exit For
                End If
            Next
        End If
        If CardNum = -1 Then
            MsgBox(" Something wrong regarding second card " & Who & " did not find one to play", MsgBoxStyle.OkOnly)
        End If
        ' ThirdSuit is taken from the chosen card rather than assumed to be the led suit, because
        ' PartnerWinningFourthLowNT and PlayFourthCardLowNT branch on whether the third seat
        ' followed.
        VarsAndSetup.ThirdCard = CardNum
        VarsAndSetup.ThirdSuit = VarsAndSetup.Cards(VarsAndSetup.ThirdCard).btSuit
        PlayCard(Who, VarsAndSetup.ThirdCard)
    End Sub
    ''' <summary>
    ''' Tells the fourth seat whether its partner, the second player, is winning so far. It returns
    ''' False when the second player did not follow suit. If both the second and third players
    ''' followed, the second card must beat both the lead and the third card: lead 5, second 8,
    ''' third 3 gives True, while a third card of 9 gives False. If only the second player followed,
    ''' beating the lead is enough. The default False covers every other case.
    ''' </summary>
    Private Function PartnerWinningFourthLowNT() As Boolean
        PartnerWinningFourthLowNT = False
        If VarsAndSetup.SecondSuit <> VarsAndSetup.StartSuit Then
            PartnerWinningFourthLowNT = False
        Else
            ' Early exit: once the second card is below either of the other led-suit cards the
            ' partner cannot be winning, so the later tests are skipped.
            If VarsAndSetup.StartSuit = VarsAndSetup.SecondSuit And VarsAndSetup.StartSuit = VarsAndSetup.ThirdSuit Then
                If VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT < VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT Or
                 VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT < VarsAndSetup.Cards(VarsAndSetup.ThirdCard).ValueLowNT Then
                    PartnerWinningFourthLowNT = False
                    Exit Function
                End If
            End If
            If VarsAndSetup.SecondSuit = VarsAndSetup.StartSuit And VarsAndSetup.ThirdSuit = VarsAndSetup.StartSuit Then
                If VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT And
                 VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.ThirdCard).ValueLowNT Then
                    PartnerWinningFourthLowNT = True
                    Exit Function
                End If
            End If
            ' The third player discarded, so that card cannot win and only the lead has to be
            ' beaten.
            If VarsAndSetup.SecondSuit = VarsAndSetup.StartSuit And VarsAndSetup.ThirdSuit <> VarsAndSetup.StartSuit Then
                If VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT Then
                    PartnerWinningFourthLowNT = True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Picks the last card of the trick. When following suit and the partner is not already
    ''' winning, it looks for a led-suit card that beats every led-suit card already played, using
    ''' one loop for each combination of which middle seats followed. If none qualifies, or if the
    ''' partner is winning, it plays the lowest led-suit card. A void hand discards through
    ''' GetLowestCardHand. The choice is stored in FourthCard and FourthSuit before PlayCard.
    ''' </summary>
    Private Sub PlayFourthCardLowNT(ByVal Who As VarsAndSetup.WH)
        Dim CardNum As Integer = -1
        Dim i As Integer
        If HasStartSuit(Who) Then
            If PartnerWinningFourthLowNT() Then
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            Else
                If VarsAndSetup.StartSuit = VarsAndSetup.ThirdSuit And VarsAndSetup.StartSuit = VarsAndSetup.SecondSuit Then
                    ' already taken care of possibility of Partner winning his trick so play any higher card
                    For i = 52 To 1 Step -1
                        ' The scan runs from index 52 down, so the qualifying card with the
                        ' largest index is taken, and all three earlier cards must be beaten.
                        ' Example: lead 4, second 6, third 5; a held 7 qualifies and a held 5 does
                        ' not.
                        If VarsAndSetup.Cards(i).Position = Who Then
                            If (VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit) _
                            And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT _
                            And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.ThirdCard).ValueLowNT _
                            And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT Then
                                CardNum = i
                                GoTo CardChosen
                            End If
                        End If
                    Next
                End If

                ' The second player discarded, so only the lead and the third card count.
                If VarsAndSetup.StartSuit = VarsAndSetup.ThirdSuit And VarsAndSetup.StartSuit <> VarsAndSetup.SecondSuit _
                      And VarsAndSetup.StartSuit = VarsAndSetup.ThirdSuit Then
                    For i = 52 To 1 Step -1
                        If VarsAndSetup.Cards(i).Position = Who Then
                            If VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit _
                            And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT _
                            And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.ThirdCard).ValueLowNT Then
                                CardNum = i
                                GoTo CardChosen
                            End If
                        End If
                    Next
                End If
                ' The third player discarded, so the lead and the second card are the ones to
                ' beat.
                If VarsAndSetup.StartSuit = VarsAndSetup.SecondSuit _
                     And VarsAndSetup.StartSuit <> VarsAndSetup.ThirdSuit Then
                    For i = 52 To 1 Step -1
                        If VarsAndSetup.Cards(i).Position = Who Then
                            If VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit _
                                And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT _
                                And VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.SecondCard).ValueLowNT Then
                                CardNum = i
                                GoTo CardChosen
                            End If
                        End If
                    Next
                End If
                ' Both middle players discarded, so beating the lead card alone is enough to win
                ' the trick.
                If VarsAndSetup.StartSuit <> VarsAndSetup.SecondSuit _
                     And VarsAndSetup.StartSuit <> VarsAndSetup.ThirdSuit Then
                    For i = 52 To 1 Step -1
                        If VarsAndSetup.Cards(i).Position = Who Then
                            If VarsAndSetup.Cards(i).btSuit = VarsAndSetup.StartSuit Then
                                If VarsAndSetup.Cards(i).ValueLowNT > VarsAndSetup.Cards(VarsAndSetup.StartCard).ValueLowNT Then
                                    CardNum = i
                                    GoTo CardChosen
                                End If
                            End If
                        End If
                    Next
                End If
                ' Reached when no loop found a led-suit card that beats what was played.
                CardNum = LowestCardSuit(VarsAndSetup.StartSuit, Who, VarsAndSetup.HighLow.LowPlay)
            End If
        Else
            CardNum = GetLowestCardHand(Who, VarsAndSetup.HighLow.LowPlay, True)
        End If
CardChosen:
        ' This fallback scans downward, like the selection loops, and takes the held card with the
        ' largest index.
        If CardNum = -1 Then
            For i = 52 To 1 Step -1
                If VarsAndSetup.Cards(i).Position = Who Then
                    CardNum = i
                    Exit For
                End If
            Next
        End If

        If CardNum = -1 Then
            MsgBox(" Something wrong regarding fourth card " & Who & " did not find one to play", MsgBoxStyle.OkOnly)
        End If
        VarsAndSetup.FourthCard = CardNum
        VarsAndSetup.FourthSuit = VarsAndSetup.Cards(VarsAndSetup.FourthCard).btSuit
        PlayCard(Who, VarsAndSetup.FourthCard)
    End Sub
    ''' <summary>
    ''' Chooses the lead. An Ace held in any suit goes first, taking the lowest index among them.
    ''' Otherwise each of the four blocks of 13 indexes (1–13, 14–26, 27–39, 40–52) is checked in
    ''' turn. A block's first index is led once its last index has been played, its second index
    ''' once its last and first are played, and its third index once its last, first and second are
    ''' played. If none of this applies, the card from GetLowestCardHand is led.
    ''' </summary>
    Private Sub PlayFirstCardLowNT(ByVal Who As VarsAndSetup.WH)

        Dim CardNum As Integer = -1
        Dim i As Integer
        For i = 1 To 52 ' Play Ace if have it
            If VarsAndSetup.Cards(i).Position = Who Then
                If VarsAndSetup.Cards(i).ValueLowNT = VarsAndSetup.ValLowNT.Ace Then
                    CardNum = i
                    GoTo CardChosen
                End If
            End If
        Next
        ' Example: if index 13 has been played and this hand holds index 1, index 1 is led; if
        ' another seat holds index 1, the check moves on to the next block.
        If VarsAndSetup.CardPlayed(13) Then
            If VarsAndSetup.Cards(1).Position = Who Then
                CardNum = 1
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(26) Then
            If VarsAndSetup.Cards(14).Position = Who Then
                CardNum = 14
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(39) Then
            If VarsAndSetup.Cards(27).Position = Who Then
                CardNum = 27
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(52) Then
            If VarsAndSetup.Cards(40).Position = Who Then
                CardNum = 40
                GoTo CardChosen
            End If
        End If
        ' --- then play King 
        If VarsAndSetup.CardPlayed(13) And VarsAndSetup.CardPlayed(1) Then
            If VarsAndSetup.Cards(2).Position = Who Then
                CardNum = 2
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(26) And VarsAndSetup.CardPlayed(14) Then
            If VarsAndSetup.Cards(15).Position = Who Then
                CardNum = 15
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(39) And VarsAndSetup.CardPlayed(27) Then
            If VarsAndSetup.Cards(28).Position = Who Then
                CardNum = 28
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(52) And VarsAndSetup.CardPlayed(40) Then
            If VarsAndSetup.Cards(41).Position = Who Then
                CardNum = 41
                GoTo CardChosen
            End If
        End If

        ' --- then play Queen if have and have played ace/king
        If VarsAndSetup.CardPlayed(13) And VarsAndSetup.CardPlayed(1) And VarsAndSetup.CardPlayed(2) Then
            If VarsAndSetup.Cards(3).Position = Who Then
                CardNum = 3
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(26) And VarsAndSetup.CardPlayed(14) And VarsAndSetup.CardPlayed(15) Then
            If VarsAndSetup.Cards(16).Position = Who Then
                CardNum = 16
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(39) And VarsAndSetup.CardPlayed(27) And VarsAndSetup.CardPlayed(28) Then
            If VarsAndSetup.Cards(29).Position = Who Then
                CardNum = 29
                GoTo CardChosen
            End If
        End If
        If VarsAndSetup.CardPlayed(52) And VarsAndSetup.CardPlayed(40) And VarsAndSetup.CardPlayed(41) Then
            If VarsAndSetup.Cards(42).Position = Who Then
                CardNum = 42
                GoTo CardChosen
            End If
        End If
        ' Reached only when none of the block checks matched.
        CardNum = GetLowestCardHand(Who, VarsAndSetup.HighLow.LowPlay, True)
CardChosen:
        If CardNum = -1 Then
            For i = 1 To 52
                If VarsAndSetup.Cards(i).Position = Who Then
                    CardNum = i
                    Exit For
                End If
            Next
        End If
        If VarsAndSetup.StartCard = -1 Then
            MsgBox(" Something wrong regarding first card " & Who & " did not find one to play", MsgBoxStyle.OkOnly)
        End If
        ' StartSuit becomes the suit that later seats must follow, and the third and fourth seat
        ' routines compare their cards against StartCard.
        VarsAndSetup.StartCard = CardNum
        VarsAndSetup.StartSuit = VarsAndSetup.Cards(VarsAndSetup.StartCard).btSuit
        PlayCard(Who, VarsAndSetup.StartCard)
    End Sub
    ''' <summary>
    ''' Plays one trick starting from WhoLeading and then sets up the next one. The seats always
    ''' follow in the order Phand, WHand, NHand, EHand, wrapping round, so each case differs only in
    ''' where the human's turn falls. After the four cards, the tallies and labels are updated, the
    ''' cards are cleared, and then either CheckBidMade runs or PlayHand is called with the winner
    ''' leading.
    ''' </summary>
    Private Sub PlayTrickLowNT(ByVal WhoLeading As VarsAndSetup.WH)
        ' The trick is counted before any card is played, so the test against 12 below already
        ' includes this trick.
        VarsAndSetup.NumTricksPlayed += 1
        Select Case WhoLeading
            Case VarsAndSetup.WH.Phand
                ' On the human's turn PlayersTurn is raised, then the loop pumps Windows messages
                ' with DoEvents so the form keeps processing events until PlayerHasPlayed becomes
                ' True. Both flags are reset afterwards so the next wait starts clean.
                VarsAndSetup.PlayersTurn = True
                VarsAndSetup.UpdateStatus(My.Settings.Pname + " please click on the card you wish to play.", 1)
                While Not VarsAndSetup.PlayerHasPlayed
                    System.Windows.Forms.Application.DoEvents()
                End While
                VarsAndSetup.PlayerHasPlayed = False
                VarsAndSetup.PlayersTurn = False
                ' Each PlayingFirst to PlayingFourth marker is set right after that seat's turn,
                ' so by the end of the Select all four hold this trick's seating.
                VarsAndSetup.PlayingFirst = VarsAndSetup.WH.Phand
                PlaySecondCardLowNT(VarsAndSetup.WH.WHand)
                VarsAndSetup.PlayingSecond = VarsAndSetup.WH.WHand
                PlayThirdCardLowNT(VarsAndSetup.WH.NHand)
                VarsAndSetup.PlayingThird = VarsAndSetup.WH.NHand
                PlayFourthCardLowNT(VarsAndSetup.WH.EHand)
                VarsAndSetup.PlayingFourth = VarsAndSetup.WH.EHand
            Case VarsAndSetup.WH.WHand
                PlayFirstCardLowNT(VarsAndSetup.WH.WHand)
                VarsAndSetup.PlayingFirst = VarsAndSetup.WH.WHand
                PlaySecondCardLowNT(VarsAndSetup.WH.NHand)
                VarsAndSetup.PlayingSecond = VarsAndSetup.WH.NHand
                PlayThirdCardLowNT(VarsAndSetup.WH.EHand)
                VarsAndSetup.PlayingThird = VarsAndSetup.WH.EHand
                ' Here the human plays fourth, and PlayingFourth is set before the wait instead of
                ' after it.
                VarsAndSetup.PlayersTurn = True
                VarsAndSetup.PlayingFourth = VarsAndSetup.WH.Phand
                VarsAndSetup.UpdateStatus(My.Settings.Pname + " please click card you wish to play.", 1)
                While Not VarsAndSetup.PlayerHasPlayed
                    System.Windows.Forms.Application.DoEvents()
                End While
                VarsAndSetup.PlayerHasPlayed = False
                VarsAndSetup.PlayersTurn = False
            Case VarsAndSetup.WH.NHand
                PlayFirstCardLowNT(VarsAndSetup.WH.NHand)
                VarsAndSetup.PlayingFirst = VarsAndSetup.WH.NHand
                PlaySecondCardLowNT(VarsAndSetup.WH.EHand)
                VarsAndSetup.PlayingSecond = VarsAndSetup.WH.EHand
                VarsAndSetup.PlayersTurn = True
                VarsAndSetup.PlayingThird = VarsAndSetup.WH.Phand
                VarsAndSetup.UpdateStatus(My.Settings.Pname + " please click card you wish to play.", 1)
                While Not VarsAndSetup.PlayerHasPlayed
                    System.Windows.Forms.Application.DoEvents()
                End While
                VarsAndSetup.PlayerHasPlayed = False
                VarsAndSetup.PlayersTurn = False
                PlayFourthCardLowNT(VarsAndSetup.WH.WHand)
                VarsAndSetup.PlayingFourth = VarsAndSetup.WH.WHand
            Case VarsAndSetup.WH.EHand
                PlayFirstCardLowNT(VarsAndSetup.WH.EHand)
                VarsAndSetup.PlayingFirst = VarsAndSetup.WH.EHand
                VarsAndSetup.PlayersTurn = True
                VarsAndSetup.PlayingSecond = VarsAndSetup.WH.Phand
                VarsAndSetup.UpdateStatus(My.Settings.Pname + " please click card you wish to play.", 1)
                While Not VarsAndSetup.PlayerHasPlayed
                    System.Windows.Forms.Application.DoEvents()
                End While
                VarsAndSetup.PlayerHasPlayed = False
                VarsAndSetup.PlayersTurn = False
                PlayThirdCardLowNT(VarsAndSetup.WH.WHand)
                VarsAndSetup.PlayingThird = VarsAndSetup.WH.WHand
                PlayFourthCardLowNT(VarsAndSetup.WH.NHand)
                VarsAndSetup.PlayingFourth = VarsAndSetup.WH.NHand
        End Select
        ' GetWinnerTrickLowNT sets TrickWinner, which drives both the tally and the next lead.
        GetWinnerTrickLowNT()
        ' Phand and NHand add to TricksTeamP while WHand and EHand add to TricksTeamW, so the
        ' partnerships are Phand with NHand and WHand with EHand. Each branch also updates that
        ' seat's own count and label.
        If VarsAndSetup.TrickWinner = VarsAndSetup.WH.Phand Then
            VarsAndSetup.TricksP += 1
            VarsAndSetup.TricksTeamP += 1
            LblYourMade.Text = CStr(VarsAndSetup.TricksTeamP)
            LblPlayer.Text = My.Settings.Pname + " Tricks " + CStr(VarsAndSetup.TricksP)
        ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.WHand Then
            VarsAndSetup.TricksW += 1
            VarsAndSetup.TricksTeamW += 1
            LblTheirMade.Text = CStr(VarsAndSetup.TricksTeamW)
            LblWest.Text = My.Settings.Wname & " Tricks " & VarsAndSetup.TricksW
        ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.NHand Then
            VarsAndSetup.TricksN += 1
            VarsAndSetup.TricksTeamP += 1
            LblYourMade.Text = CStr(VarsAndSetup.TricksTeamP)
            LblNorth.Text = My.Settings.Nname & "- Tricks " & VarsAndSetup.TricksN
        ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.EHand Then
            VarsAndSetup.TricksE += 1
            VarsAndSetup.TricksTeamW += 1
            LblTheirMade.Text = CStr(VarsAndSetup.TricksTeamW)
            LblEast.Text = My.Settings.Ename + " Tricks " + CStr(VarsAndSetup.TricksE)
        End If
        ' PauseIt runs before JustMoveCardsOut, so the finished trick is cleared only after the
        ' pause.
        VarsAndSetup.PauseIt()
        JustMoveCardsOut()
        ' After the twelfth trick the hand ends with CheckBidMade. Otherwise the winner becomes
        ' WhoStarts and PlayHand starts the next trick with that seat leading, so tricks follow
        ' one another through these calls rather than through a loop here.
        If VarsAndSetup.NumTricksPlayed = 12 Then
            CheckBidMade()
        Else
            If VarsAndSetup.TrickWinner = VarsAndSetup.WH.Phand Then
                VarsAndSetup.UpdateStatus(My.Settings.Pname + " you won the trick, please click card to play.", 1)
                VarsAndSetup.WhoStarts = VarsAndSetup.WH.Phand
                PlayHand(VarsAndSetup.WH.Phand)
            ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.EHand Then
                VarsAndSetup.UpdateStatus(My.Settings.Ename + " won this trick and will now lead a card.", 1)
                VarsAndSetup.WhoStarts = VarsAndSetup.WH.EHand
                PlayHand(VarsAndSetup.WH.EHand)
            ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.WHand Then
                VarsAndSetup.UpdateStatus(My.Settings.Wname + " won this trick and will now lead a card.", 1)
                VarsAndSetup.WhoStarts = VarsAndSetup.WH.WHand
                PlayHand(VarsAndSetup.WH.WHand)
            ElseIf VarsAndSetup.TrickWinner = VarsAndSetup.WH.NHand Then
                VarsAndSetup.UpdateStatus(My.Settings.Nname + " won this trick and will now lead a card.", 1)
                VarsAndSetup.WhoStarts = VarsAndSetup.WH.NHand
                PlayHand(VarsAndSetup.WH.NHand)
            End If
        End If
    End Sub
#End Region

End Class
