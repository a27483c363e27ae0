' Chooses and plays cards for the computer seats on the table form, working over the shared Cards
' array, whose entries carry a suit, a rank in two orderings (ValueHigh and ValueLow) and a
' Position naming the holder. GetLowestCardHand picks the weakest card a seat holds under the
' chosen ordering, preferring non-trump cards and falling back to any card it holds.
' PartnerThirdWinning reads the trick state already stored in StartCard, SecondCard, StartSuit and
' SecondSuit to judge whether the card led still beats the second card played. PlayCard takes a
' chosen index, shows it face up, moves it to the middle, marks it InStock, reports it and
' re-sorts that seat's hand, so a card index found by the first function can be passed straight to
' it.
Option Explicit On
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the index into Cards of the weakest card Who holds, or shows a message when Who
    ''' holds nothing. HiLo selects which rank field and which rank order count as weak. The first
    ''' search looks only at indices 1 to 52 and skips the Trumps suit, so a plain card is always
    ''' chosen over a trump or over index 53 or 54 whenever Who holds one.
    ''' </summary>
    Private Function GetLowestCardHand(ByVal Who As VarsAndSetup.WH, ByVal HiLo As HighLow, ByVal NoTrumps As Boolean) As Integer
        GetLowestCardHand = -1
        Dim l As Integer
        Dim LowestCard As Integer = -1
        Select Case HiLo
            ' High ordering: ranks are tried from Two upward, and each rank gets a full scan of
            ' all 52 cards before the next rank is tried. Exit Select leaves the whole Select at
            ' the first hit, so no higher rank is examined. Among plain cards of equal rank the
            ' lowest index wins. Example: Who holds plain Fives at 10 and 30 and a plain Three at
            ' 40; the Two pass finds nothing and the Three pass stops at 40, so 40 is returned.
            Case VarsAndSetup.HighLow.High
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Two Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Three Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Four Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Five Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Six Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Seven Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Eight Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Nine Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Ten Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Jack Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Queen Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.King Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                ' The Ace is the last rank tried, so Exit For is enough here: End Select follows
                ' straight after the loop.
                For l = 1 To 52
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueHigh = ValHigh.Ace Then
                                LowestCard = l
                                Exit For
                            End If
                        End If
                    End If
                Next l
            ' Low ordering: ValLow ranks are tried from King down to Ace, and each scan runs from
            ' index 52 down to 1, so among plain cards of equal rank the highest index wins.
            ' Example: Who holds a plain King at 12 and a plain Queen at 30; the King pass stops
            ' at 12 before Queens are ever looked at, so 12 is returned.
            Case VarsAndSetup.HighLow.Low
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.King Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Queen Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Jack Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Ten Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Nine Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Eight Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Seven Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Six Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Five Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Four Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Three Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Two Then
                                LowestCard = l
                                Exit Select
                            End If
                        End If
                    End If
                Next l
                For l = 52 To 1 Step -1
                    If Cards(l).btSuit <> Trumps Then
                        If Cards(l).Position = Who Then
                            If Cards(l).ValueLow = ValLow.Ace Then
                                LowestCard = l
                                Exit For
                            End If
                        End If
                    End If
                Next l
        End Select
        ' Reached only when Who holds no plain card among indices 1 to 52, meaning every card it
        ' holds is a trump or sits at 53 or 54. The fallback takes the first held card by position
        ' alone, ignoring suit and rank, over all 54 entries: upward from 1 in High mode, downward
        ' from 54 in Low mode, so in Low mode index 54 is taken first if held.
        If LowestCard = -1 Then
            Select Case HiLo
                Case VarsAndSetup.HighLow.High
                    For l = 1 To 54
                        If Cards(l).Position = Who Then
                            GetLowestCardHand = l
                            Exit Function
                        End If
                    Next l
                Case VarsAndSetup.HighLow.Low
                    For l = 54 To 1 Step -1
                        If Cards(l).Position = Who Then
                            GetLowestCardHand = l
                            Exit Function
                        End If
                    Next l
            End Select
        End If
        ' A fallback hit has already left the function, so LowestCard is -1 here only when Who holds
        ' no card at all.
        If LowestCard >= 1 Then
            GetLowestCardHand = LowestCard
        Else
            MsgBox(" failed to find the lowest card in hand for " & Who)
        End If
    End Function

    ''' <summary>
    ''' Returns True when the card led to the current trick beats the second card, judged before the
    ''' third card is played. The tests run in a fixed order and each returns at its first match, so
    ''' earlier rules override later ones: index 54 led, then index 53 led once 54 is gone, then
    ''' trump rules, then an Ace led in a followed suit, then a rank comparison. HighOrLow matters
    ''' only in that final comparison.
    ''' </summary>
    Private Function PartnerThirdWinning(ByVal HighOrLow As VarsAndSetup.HighLow, ByVal NoTrumps As Boolean) As Boolean
        PartnerThirdWinning = False
        If StartCard = 54 Then
            PartnerThirdWinning = True
            Exit Function
        End If
        ' And on two Booleans is a logical And that evaluates both sides; the test passes only
        ' when the lead was index 53 and CardPlayed(54) is True.
        If (StartCard = 53 And CardPlayed(54)) = True Then
            PartnerThirdWinning = True
            Exit Function
        End If
        ' A trump lead followed by a non-trump cannot be beaten by that second card.
        If StartSuit = Trumps Then
            If Not SecondSuit = Trumps Then
                PartnerThirdWinning = True
                Exit Function
            End If
        End If
        ' When both cards are trumps they are ranked by ValueHigh whatever HighOrLow says, and the
        ' result is final either way.
        If StartSuit = VarsAndSetup.Trumps And SecondSuit = VarsAndSetup.Trumps Then
            If Cards(StartCard).ValueHigh > Cards(SecondCard).ValueHigh Then
                PartnerThirdWinning = True
                Exit Function
            Else
                PartnerThirdWinning = False
                Exit Function
            End If
        End If
        ' In a followed plain suit an Ace led counts as winning in both modes, because this test
        ' runs before the HighOrLow comparison below.
        If StartSuit = SecondSuit And StartSuit <> VarsAndSetup.Trumps Then
            If Cards(StartCard).ValueHigh = ValHigh.Ace Then
                PartnerThirdWinning = True
                Exit Function
            End If
        End If
        ' The second player played a different plain suit, so the lead keeps the trick.
        If StartSuit <> VarsAndSetup.Trumps And SecondSuit <> VarsAndSetup.Trumps And SecondSuit <> StartSuit Then
            PartnerThirdWinning = True
            Exit Function
        End If
        ' The second player trumped a plain lead, which beats it.
        If StartSuit <> VarsAndSetup.Trumps And (SecondSuit = VarsAndSetup.Trumps) Then
            PartnerThirdWinning = False
            Exit Function
        End If
        ' By this point both cards share one plain suit and the lead is not an Ace by ValueHigh,
        ' so the mode's own rank field decides. The > comparison relies on that enum's values
        ' rising with the card's strength in the mode. Example: in High mode a Queen led and a
        ' Nine followed gives Queen > Nine, so True; a King following instead gives False.
        Select Case HighOrLow
            Case VarsAndSetup.HighLow.High
                If StartSuit = SecondSuit Then
                    If Cards(StartCard).ValueHigh > Cards(SecondCard).ValueHigh Then
                        PartnerThirdWinning = True
                    Else
                        PartnerThirdWinning = False
                    End If
                Else
                End If
            Case VarsAndSetup.HighLow.Low
                If StartSuit = SecondSuit Then
                    If Cards(StartCard).ValueLow > Cards(SecondCard).ValueLow Then
                        PartnerThirdWinning = True
                    Else
                        PartnerThirdWinning = False
                    End If
                Else
                End If
        End Select

    End Function


    ''' <summary>
    ''' Plays the card at TheIndex for seat Who. Only WHand, NHand and EHand get the middle
    ''' placement, the status line and the re-sort; any other Who value still has the card turned
    ''' face up and moved to InStock, but nothing is shown in the middle or reported.
    ''' </summary>
    Private Sub PlayCard(ByVal Who As VarsAndSetup.WH, ByVal TheIndex As Integer)
        ' The fixed 400 value is in force for every call made between here and the end, where
        ' DelayMs goes back to the user's Speed setting.
        DelayMs = 400
        ' CDs and Cards are parallel by index: the picture control at TheIndex gets the face image
        ' of the card at the same index, turning it face up before it moves.
        CDs(TheIndex).Image = Cards(TheIndex).Img

        If Who = VarsAndSetup.WH.WHand Then
            PlaceCardsMiddle(VarsAndSetup.WH.WHand, TheIndex)
        ElseIf Who = VarsAndSetup.WH.NHand Then
            PlaceCardsMiddle(VarsAndSetup.WH.NHand, TheIndex)
        ElseIf Who = VarsAndSetup.WH.EHand Then
            PlaceCardsMiddle(VarsAndSetup.WH.EHand, TheIndex)
        End If
        ' Setting Position to InStock takes the card out of Who's hand for every later Position
        ' scan, such as those in GetLowestCardHand. It happens before SortBots runs, so the
        ' re-sort sees the hand without the played card.
        Cards(TheIndex).Position = VarsAndSetup.WH.InStock
        If Who = VarsAndSetup.WH.WHand Then
            UpdateStatus(My.Settings.Wname & " played " & Cards(TheIndex).DisplayName, 1)
            SortBots(WH.WHand)
        End If
        If Who = VarsAndSetup.WH.NHand Then
            UpdateStatus(My.Settings.Nname & " played " & Cards(TheIndex).DisplayName, 1)
            SortBots(WH.NHand)
        End If
        If Who = VarsAndSetup.WH.EHand Then
            UpdateStatus(My.Settings.Ename & " played " & Cards(TheIndex).DisplayName, 1)
            SortBots(WH.EHand)
        End If

        ' Restores the normal delay from settings; leaving the 400 value in place would slow every
        ' later step to the play speed.
        DelayMs = My.Settings.Speed

    End Sub


End Class
