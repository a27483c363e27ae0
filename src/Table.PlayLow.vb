' Chooses cards for a computer-controlled seat when the hand is played low: one routine leads the
' first card of a trick, another plays the fourth card, and a helper judges whether the partner's
' card in SecondCard is currently winning. They share the Table form's trick state: StartCard
' through FourthCard and their suits, Trumps, the Cards array indexed 1 to 54 with each card's
' Position, btSuit, ValueLow and ValueHigh, and the CardPlayed flags. The fourth-card routine
' reads StartCard, SecondCard and ThirdCard, so the lead and the two middle plays must be recorded
' before it runs. Each player routine stores its chosen index and suit in the trick state before
' passing the card to PlayCard. Cards 53 and 54 are tested ahead of the ordinary suits throughout,
' and a small query reports whether a card of a given suit and low value still sits in stock.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the partner's card is judged to be holding the trick, so the fourth seat
    ''' can throw a low card. The joker-index and trump checks come first and settle the result for
    ''' either mode. Only tricks they leave open reach the Select Case, which compares ValueHigh or
    ''' ValueLow depending on HighOrLow.
    ''' </summary>
    Private Function PartnerFourthWinner(ByVal HighOrLow As HighLow) As Boolean
        ' Any case not returned below ends as False.
        PartnerFourthWinner = False
        ' A lead of card 54 is never treated as beaten, whatever the others played.
        If StartCard = 54 Then
            Return False
        End If
        ' Card 54 played second is treated as unbeatable.
        If SecondCard = 54 Then
            Return True
        End If
        ' Card 53 wins for the partner unless 54 shows up in the lead or third seat.
        If SecondCard = 53 And StartCard <> 54 And ThirdCard <> 54 Then
            Return True
        End If
        ' The partner is the only one who trumped. For example, hearts are led with spades as
        ' trumps, the partner plays a spade and the third seat discards a club: True, regardless
        ' of values.
        If SecondSuit = Trumps And StartSuit <> Trumps And ThirdSuit <> Trumps Then
            Return True
        End If
        ' Trumps were led and the partner did not follow with a trump, so the lead stays ahead.
        If StartSuit = Trumps And SecondSuit <> Trumps Then
            Return False
        End If
        ' The third seat trumped a side-suit lead while the partner did not, so the opponent holds
        ' the trick.
        If StartSuit <> Trumps And ThirdSuit = Trumps And SecondSuit <> Trumps Then
            Return False
        End If
        Select Case HighOrLow
            Case HighLow.HighPlay
                'if a high card in the second spot do we take it?
                If StartSuit = SecondSuit And StartSuit = ThirdSuit Then
                    ' When all three followed the lead suit, the partner must be at least as high
                    ' as both other cards. Being below either one returns False; equal values pass
                    ' this test.
                    If Cards(SecondCard).ValueHigh < Cards(StartCard).ValueHigh Or Cards(SecondCard).ValueHigh < Cards(ThirdCard).ValueHigh Then
                        Return False
                    End If
                End If
                ' A side-suit lead whose ValueHigh is Ace is taken to hold the trick when the
                ' partner has not trumped.
                If Cards(StartCard).ValueHigh = ValHigh.Ace And StartSuit <> Trumps And SecondSuit <> Trumps Then
                    Return False
                End If
                ' Only for a non-trump suit followed by all three: the partner strictly above both
                ' returns True. A partner equal to the higher of the others falls through and ends
                ' as False.
                If StartSuit = SecondSuit And StartSuit = ThirdSuit And StartSuit <> Trumps Then
                    If Cards(SecondCard).ValueHigh < Cards(StartCard).ValueHigh And Cards(SecondCard).ValueHigh < Cards(ThirdCard).ValueHigh Then
                        Return False
                    ElseIf Cards(SecondCard).ValueHigh > Cards(StartCard).ValueHigh And Cards(SecondCard).ValueHigh > Cards(ThirdCard).ValueHigh Then
                        Return True
                    Else

                    End If
                Else

                End If
                ' The third seat discarded, so a partner who followed only has to top the lead.
                If StartSuit = SecondSuit And StartSuit <> ThirdSuit And Cards(SecondCard).ValueHigh > Cards(StartCard).ValueHigh Then Return True
            ' Same tests as the high branch, measured on ValueLow, with ValLow.Ace for the ace
            ' check.
            Case HighLow.LowPlay
                If StartSuit = SecondSuit And StartSuit = ThirdSuit Then
                    ' Example: lead ValueLow 5, partner 9 and third 7, all in one suit; neither
                    ' comparison holds, so the checks go on. With the third card at 10 instead,
                    ' this returns False.
                    If Cards(SecondCard).ValueLow < Cards(StartCard).ValueLow Or Cards(SecondCard).ValueLow < Cards(ThirdCard).ValueLow Then
                        Return False
                    End If
                End If
                If Cards(StartCard).ValueLow = ValLow.Ace And StartSuit <> Trumps And SecondSuit <> Trumps Then
                    Return False
                End If
                If StartSuit = SecondSuit And StartSuit = ThirdSuit And StartSuit <> Trumps Then
                    If Cards(SecondCard).ValueLow < Cards(StartCard).ValueLow And Cards(SecondCard).ValueLow < Cards(ThirdCard).ValueLow Then
                        Return False
                    ElseIf Cards(SecondCard).ValueLow > Cards(StartCard).ValueLow And Cards(SecondCard).ValueLow > Cards(ThirdCard).ValueLow Then
                        Return True
                    Else

                    End If
                Else

                End If
                ' The third seat played another suit, so the partner only has to top the lead. For
                ' example, a lead of 5 and a partner's 9 in hearts with a club third returns True.
                ' A tie returns False.
                If StartSuit = SecondSuit And StartSuit <> ThirdSuit And Cards(SecondCard).ValueLow > Cards(StartCard).ValueLow Then Return True

        End Select
    End Function

    ''' <summary>
    ''' Plays the fourth card of a trick for Who in low mode, following suit whenever HasStartSuit
    ''' says Who can. Each branch either sets Playthis or jumps straight to PlayTheCard once a card
    ''' is found. The result is written to FourthCard and FourthSuit and then handed to PlayCard.
    ''' </summary>
    Private Sub PlayFourthCardLow(ByVal Who As WH)
        Dim intCntr As Integer
        ' -1 means no card chosen yet; the PlayTheCard section tests for it.
        Dim Playthis As Integer = -1
        If HasStartSuit(Who) = True Then
            'partner play?
            If PartnerFourthWinner(HighLow.LowPlay) = True Then
                ' The partner is already winning, so Who gives up its lowest card in the lead
                ' suit.
                Playthis = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf Cards(StartCard).ValueLow = ValLow.BigJokerL Or Cards(ThirdCard).ValueLow = ValLow.BigJokerL Then 'don't want to play low on a big joker
                Playthis = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            ElseIf StartSuit <> Trumps And ThirdSuit = Trumps Then
                ' An opponent trumped a side-suit lead, so following suit cannot win and the
                ' lowest card goes.
                Playthis = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            Else
                If StartSuit = Trumps Then 'well if here, the trump was at least played
                    ' When trumps were led, Who plays 54 if it holds it, or 53 only after 54 is
                    ' out, the same order used when leading.
                    If Cards(54).Position = Who Then
                        Playthis = 54
                        GoTo PlayTheCard
                    ElseIf Cards(53).Position = Who And CardPlayed(54) = True Then
                        Playthis = 53
                        GoTo PlayTheCard
                    End If
                End If
                ' The lead is still the card to beat, either because the third seat played
                ' off-suit or because its card is lower. The scan takes the first lead-suit card
                ' by index whose ValueLow tops the lead, which is not necessarily the smallest
                ' such card.
                If StartSuit <> ThirdSuit Or Cards(StartCard).ValueLow > Cards(ThirdCard).ValueLow Then
                    For intCntr = 1 To 54
                        If Cards(intCntr).Position = Who Then
                            If Cards(intCntr).btSuit = StartSuit Then
                                If Cards(intCntr).ValueLow > Cards(StartCard).ValueLow Then
                                    Playthis = intCntr
                                    GoTo PlayTheCard
                                End If
                            End If
                        End If
                    Next intCntr
                End If
                If StartSuit = ThirdSuit And Cards(StartCard).ValueLow < Cards(ThirdCard).ValueLow Then 'third card beat me play the higher of the first two
                    ' Same scan as above, but the target is now the third card's ValueLow instead
                    ' of the lead's.
                    For intCntr = 1 To 54
                        If Cards(intCntr).Position = Who Then
                            If Cards(intCntr).btSuit = StartSuit Then
                                If Cards(intCntr).ValueLow > Cards(ThirdCard).ValueLow Then
                                    Playthis = intCntr
                                    GoTo PlayTheCard
                                End If
                            End If
                        End If
                    Next intCntr
                End If
                'low card play
                Playthis = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            End If
        Else
            ' Void in the lead suit: with the partner winning, Who discards the lowest card in its
            ' whole hand.
            If PartnerFourthWinner(HighLow.LowPlay) = True Then
                Playthis = GetLowestCardHand(Who, HighLow.LowPlay, False)
            Else
                ' Nobody has trumped yet, so the first trump by index is played, whatever its
                ' value.
                If StartSuit <> Trumps And ThirdSuit <> Trumps Then
                    For intCntr = 1 To 54
                        If Cards(intCntr).Position = Who Then
                            If Cards(intCntr).btSuit = Trumps Then
                                Playthis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    Next intCntr

                ElseIf StartSuit <> Trumps And ThirdSuit = Trumps Then
                    ' The third seat trumped, so only a trump whose ValueLow exceeds the third
                    ' card's is used to overtrump.
                    For intCntr = 1 To 54
                        If Cards(intCntr).Position = Who Then
                            If Cards(intCntr).btSuit = Trumps And Cards(intCntr).ValueLow > Cards(ThirdCard).ValueLow Then
                                Playthis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    Next intCntr

                End If
                ' Reached when trumps were led, or when the scans above turned up no suitable
                ' trump.
                Playthis = GetLowestCardHand(Who, HighLow.LowPlay, False)
            End If
        End If
PlayTheCard:
        If Playthis = -1 Then 'if for whatever reason it did not find one already just go through the hand and play the first card i find
            ' Last-resort scan over all 54 indexes that takes Who's first held card.
            For intCntr = 1 To 54
                If Cards(intCntr).Position = Who Then
                    Playthis = intCntr
                    Exit For
                End If
            Next intCntr
        End If
        ' Playthis stays below 1 only when Who holds no card at all. The trick state is set before
        ' PlayCard is called.
        If Playthis >= 1 Then
            FourthCard = Playthis
            FourthSuit = Cards(Playthis).btSuit
            PlayCard(Who, FourthCard)
        Else
            MsgBox(" Something wrong regarding fourth card " & Who & " did not find one to play")
        End If
    End Sub

    ''' <summary>
    ''' Leads the first card of a trick for Who in low mode. It tries, in turn: card 54; card 53
    ''' once 54 is gone; the next card of the trump suit's ladder; non-trump cards whose ValueLow is
    ''' Ace; low-index cards of each suit once the cards ahead of them have been played; and finally
    ''' the lowest card in the hand.
    ''' </summary>
    Private Sub PlayFirstCardLow(ByVal Who As WH)
        Dim intCntr, PlayThis As Integer
        PlayThis = -1
        If Cards(54).Position = Who Then
            PlayThis = 54
        ElseIf Cards(53).Position = Who And CardPlayed(54) = True Then
            PlayThis = 53
        Else
            ' Each trump suit has a ladder of indexes (for clubs: 13, then 1, 2, 3, 4), and a card
            ' is led only when 54, 53 and every earlier ladder card have been played. Because the
            ' tests use ElseIf, only the first ladder card Who holds is examined. For example,
            ' holding 1 and 2 with 13 still out leads nothing here, and control falls to the ace
            ' scans.
            Select Case Trumps
                Case Suits.Clubs
                    If Cards(13).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True Then
                            PlayThis = 13
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(1).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(13) Then
                            PlayThis = 1
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(2).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(13) = True And CardPlayed(1) = True Then
                            PlayThis = 2
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(3).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(13) = True And CardPlayed(1) = True And CardPlayed(2) = True Then
                            PlayThis = 3
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(4).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(13) = True And CardPlayed(1) = True And CardPlayed(2) = True And CardPlayed(3) = True Then
                            PlayThis = 4
                            GoTo PlayTheCard
                        End If
                    End If
                ' The diamonds ladder is 26, then 14 through 17; hearts and spades below follow
                ' the same pattern with 39, 27 to 30 and 52, 40 to 43.
                Case Suits.Diamonds
                    If Cards(26).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True Then
                            PlayThis = 26
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(14).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(26) = True Then
                            PlayThis = 14
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(15).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(26) = True And CardPlayed(14) = True Then
                            PlayThis = 15
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(16).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(26) = True And CardPlayed(14) = True And CardPlayed(15) = True Then
                            PlayThis = 16
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(17).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(26) = True And CardPlayed(14) = True And CardPlayed(15) = True And CardPlayed(16) = True Then
                            PlayThis = 17
                            GoTo PlayTheCard
                        End If
                    End If
                Case Suits.Hearts
                    If Cards(39).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True Then
                            PlayThis = 39
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(27).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(39) Then
                            PlayThis = 27
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(28).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(39) = True And CardPlayed(27) = True Then
                            PlayThis = 28
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(29).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(39) = True And CardPlayed(27) = True And CardPlayed(28) = True Then
                            PlayThis = 29
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(30).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(39) = True And CardPlayed(27) = True And CardPlayed(28) = True And CardPlayed(29) = True Then
                            PlayThis = 30
                            GoTo PlayTheCard
                        End If
                    End If
                Case Suits.Spades
                    If Cards(52).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True Then
                            PlayThis = 52
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(40).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(52) Then
                            PlayThis = 40
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(41).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(52) = True And CardPlayed(40) = True Then
                            PlayThis = 41
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(42).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(52) = True And CardPlayed(40) = True And CardPlayed(41) = True Then
                            PlayThis = 42
                            GoTo PlayTheCard
                        End If
                    ElseIf Cards(43).Position = Who Then
                        If CardPlayed(54) = True And CardPlayed(53) = True And CardPlayed(52) = True And CardPlayed(40) = True And CardPlayed(41) = True And CardPlayed(42) = True Then
                            PlayThis = 43
                            GoTo PlayTheCard
                        End If
                    End If
            End Select
            ' Four scans lead an Ace by ValueLow in a non-trump suit, in the fixed order diamonds,
            ' clubs, hearts, spades, leaving out indexes 53 and 54. The trump test sits inside the
            ' loop but does not depend on the card, so the scan for the trump suit finds nothing.
            For intCntr = 1 To 52
                If Cards(intCntr).Position = Who Then
                    If Suits.Diamonds <> Trumps Then
                        If Cards(intCntr).btSuit = Suits.Diamonds Then
                            If Cards(intCntr).ValueLow = ValLow.Ace Then
                                PlayThis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    End If
                End If
            Next intCntr

            For intCntr = 1 To 52
                If Cards(intCntr).Position = Who Then
                    If Suits.Clubs <> Trumps Then
                        If Cards(intCntr).btSuit = Suits.Clubs Then
                            If Cards(intCntr).ValueLow = ValLow.Ace Then
                                PlayThis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    End If
                End If
            Next intCntr

            For intCntr = 1 To 52
                If Cards(intCntr).Position = Who Then
                    If Suits.Hearts <> Trumps Then
                        If Cards(intCntr).btSuit = Suits.Hearts Then
                            If Cards(intCntr).ValueLow = ValLow.Ace Then
                                PlayThis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    End If
                End If
            Next intCntr

            For intCntr = 1 To 52
                If Cards(intCntr).Position = Who Then
                    If Suits.Spades <> Trumps Then
                        If Cards(intCntr).btSuit = Suits.Spades Then
                            If Cards(intCntr).ValueLow = ValLow.Ace Then
                                PlayThis = intCntr
                                GoTo PlayTheCard
                            End If
                        End If
                    End If
                End If
            Next intCntr

            ' Next come index 1, 14, 27 or 40, each once 13, 26, 39 or 52 of the same block has
            ' been played. No trump check is made here, so these can be trump cards.
            If CardPlayed(13) = True Then
                If Cards(1).Position = Who Then
                    PlayThis = 1
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(26) = True Then
                If Cards(14).Position = Who Then
                    PlayThis = 14
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(39) = True Then
                If Cards(27).Position = Who Then
                    PlayThis = 27
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(52) = True Then
                If Cards(40).Position = Who Then
                    PlayThis = 40
                    GoTo PlayTheCard
                End If
            End If

            ' Second step of the same pattern: index 2, 15, 28 or 41, once the two cards before it
            ' in its block have gone.
            If CardPlayed(13) = True And CardPlayed(1) = True Then
                If Cards(2).Position = Who Then
                    PlayThis = 2
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(26) = True And CardPlayed(14) = True Then
                If Cards(15).Position = Who Then
                    PlayThis = 15
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(39) = True And CardPlayed(27) = True Then
                If Cards(28).Position = Who Then
                    PlayThis = 28
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(52) = True And CardPlayed(40) = True Then
                If Cards(41).Position = Who Then
                    PlayThis = 41
                    GoTo PlayTheCard
                End If
            End If

            ' Third step: index 3, 16, 29 or 42, after the three earlier cards of its block.
            If CardPlayed(13) = True And CardPlayed(1) = True And CardPlayed(2) = True Then
                If Cards(3).Position = Who Then
                    PlayThis = 3
                    GoTo PlayTheCard
                End If
            End If

            If CardPlayed(26) = True And CardPlayed(14) = True And CardPlayed(15) = True Then
                If Cards(16).Position = Who Then
                    PlayThis = 16
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(39) = True And CardPlayed(27) = True And CardPlayed(28) = True Then
                If Cards(29).Position = Who Then
                    PlayThis = 29
                    GoTo PlayTheCard
                End If
            End If
            If CardPlayed(52) = True And CardPlayed(40) = True And CardPlayed(41) = True Then
                If Cards(42).Position = Who Then
                    PlayThis = 42
                    GoTo PlayTheCard
                End If
            End If
            ' Nothing matched, so Who leads its lowest card by low value.
            PlayThis = GetLowestCardHand(Who, HighLow.LowPlay, False)
        End If
PlayTheCard:
        If PlayThis = -1 Then 'if for whatever reason it did not find one already just go through the hand and play the first card i find
            ' This scan stops at 52, so a hand holding only 53 or 54 leaves PlayThis at -1.
            For intCntr = 1 To 52
                If Cards(intCntr).Position = Who Then
                    PlayThis = intCntr
                    Exit For
                End If
            Next intCntr
        End If
        If PlayThis = -1 Then 'jestor
            ' With no ordinary card found, card 53 becomes the lead.
            PlayThis = 53
        Else
        End If
        If PlayThis >= 1 Then
            ' StartCard and StartSuit set here are what PartnerFourthWinner and the fourth-card
            ' logic later compare against.
            StartCard = PlayThis
            StartSuit = Cards(StartCard).btSuit
            PlayCard(Who, StartCard)
        Else
            MsgBox(" Something wrong regarding first card low " & Who & " did not find one to play")
        End If


    End Sub

    ''' <summary>
    ''' Returns True as soon as a card with Position InStock matches both CardSuit and CardVal.
    ''' Otherwise it returns False after scanning all 54 indexes.
    ''' </summary>
    Private Function CardGoneQueryLow(ByVal CardVal As ValLow, ByVal CardSuit As Suits) As Boolean
        Dim intCntr As Integer
        CardGoneQueryLow = False
        For intCntr = 1 To 54
            If Cards(intCntr).Position = WH.InStock Then
                If Cards(intCntr).btSuit = CardSuit Then
                    If Cards(intCntr).ValueLow = CardVal Then
                        Return True
                    End If
                End If
            End If
        Next intCntr
        ' Reached only when no match was found, so DelayMs picks up the Speed setting on the False
        ' path alone.
        DelayMs = My.Settings.Speed
    End Function
End Class
