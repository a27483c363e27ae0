' Chooses and plays cards for the computer seats and settles tricks in no-trump play, for a
' four-seat card game run on this form. PlayTrickHighNT drives one trick: it calls the lead,
' second, third and fourth-seat choosers in seat order from the leader, and waits for the human
' seat where its turn falls. It then asks GetWinnerTrickHighNT for the winner, updates the trick
' counts and labels, and passes the lead to the winner. The routines share
' StartCard/SecondCard/ThirdCard/FourthCard, their suits and the Playing* seat fields, so each
' later seat reads what earlier seats stored. The low no-trump helpers make the same kind of
' choices by ValueLowNT instead of ValueHighNT.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "TRICK PLAY -- NO TRUMP CONTRACT"

    ''' <summary>
    ''' Picks the last card of a trick in high no-trump. Following suit, it plays the cheapest card
    ''' that wins, or the lowest card in the suit when it cannot win or its partner already holds
    ''' the trick. Example: hearts are led with StartCard 30, the second seat discards a club and
    ''' the third plays 35. The StartSuit = ThirdSuit branch applies, and the first heart held whose
    ''' ValueHighNT beats both 30 and 35 is chosen.
    ''' </summary>
    Private Sub PlayFourthCardHighNT(ByVal Who As WH)
        Dim Highest, i As Integer
        Highest = -1

        ' Without the led suit, the else branch discards instead and the partner test is skipped.
        If HasStartSuit(Who) Then 'will be true if this player can follow led suit
            'card 1 is start suit, do we win - then play lowest card 
            If PartnerWinningFourthHighNT() Then
                Highest = LowestCardSuitHighNT(StartSuit, Who)
            Else
                ' An off-suit card cannot win a no-trump trick, so each branch compares only
                ' against played cards that followed suit. Exactly one of the four branches
                ' matches the mix of SecondSuit and ThirdSuit.
                If StartSuit = ThirdSuit And StartSuit = SecondSuit Then
                    ' The scan runs upward by index, so the first hit is the lowest-indexed card
                    ' in the led suit that beats every led-suit card on the table.
                    For i = 1 To 52
                        'highest card one we can possibly beat , play lowest card
                        If Cards(i).Position = Who Then
                            If Cards(i).btSuit = StartSuit Then
                                If (Cards(i).ValueHighNT) > Cards(StartCard).ValueHighNT And _
                                        (Cards(i).ValueHighNT) > Cards(ThirdCard).ValueHighNT And _
                                        (Cards(i).ValueHighNT) > Cards(SecondCard).ValueHighNT Then
                                    Highest = i
                                    ' GoTo CardChosen skips the lowest-card fallback below, which would
                                    ' otherwise overwrite the chosen card.
                                    GoTo CardChosen
                                End If
                            End If
                        End If

                    Next i
                End If
                If StartSuit = ThirdSuit And Not StartSuit = SecondSuit Then
                    For i = 1 To 52
                        'highest card one we can possibly beat , play lowest card
                        If Cards(i).Position = Who Then
                            If Cards(i).btSuit = StartSuit Then
                                If (Cards(i).ValueHighNT) > Cards(StartCard).ValueHighNT And _
                                        (Cards(i).ValueHighNT) > Cards(ThirdCard).ValueHighNT Then
                                    Highest = i
                                    GoTo CardChosen
                                End If
                            End If
                        End If
                    Next i
                End If
                If StartSuit = SecondSuit And Not StartSuit = ThirdSuit Then
                    For i = 1 To 52
                        'highest card one we can possibly beat , play lowest card
                        If Cards(i).Position = Who Then
                            If Cards(i).btSuit = StartSuit Then
                                If (Cards(i).ValueHighNT) > Cards(StartCard).ValueHighNT And _
                                        (Cards(i).ValueHighNT) > Cards(SecondCard).ValueHighNT Then
                                    Highest = i
                                    GoTo CardChosen
                                End If
                            End If
                        End If
                    Next i
                End If
                ' Both other seats discarded, so only the lead card has to be beaten.
                If Not StartSuit = SecondSuit And Not StartSuit = ThirdSuit Then
                    For i = 1 To 52
                        'highest card one we can possibly beat , play lowest card
                        If Cards(i).Position = Who Then
                            If Cards(i).btSuit = StartSuit Then
                                If (Cards(i).ValueHighNT) > Cards(StartCard).ValueHighNT Then
                                    Highest = i
                                    GoTo CardChosen
                                End If
                            End If
                        End If
                    Next i
                End If
                'no card in start suit can beat presently leading card, so play lowest card in suit
                Highest = LowestCardSuitHighNT(StartSuit, Who)

            End If
        Else
            ' Unable to follow, Who discards by way of GetLowestCardHand with the HighPlay and
            ' True arguments.
            Highest = GetLowestCardHand(Who, HighLow.HighPlay, True)
        End If
CardChosen:
        ' If no rule chose a card, this takes the first card Who holds in index order. Without it,
        ' Cards(-1) would be read below.
        If Highest = -1 Then
            For i = 1 To 52
                If Cards(i).Position = Who Then
                    Highest = i
                    Exit For
                End If
            Next i
        End If

        ' FourthCard and FourthSuit must be set here because GetWinnerTrickHighNT reads them once
        ' all four seats have played.
        FourthCard = Highest
        FourthSuit = Cards(FourthCard).btSuit
        PlayCard(Who, FourthCard)

    End Sub
    ''' <summary>
    ''' Picks the lead card. It leads any ace first, then a card that has become the top remaining
    ''' card of its suit, and otherwise uses GetLowestCardHand.
    ''' </summary>
    Private Sub PlayFirstCardHighNT(ByVal Who As WH)
        Dim Highest, i As Integer
        Highest = -1
        ' Scanning up from index 1 leads the lowest-indexed ace held.
        For i = 1 To 52
            If Cards(i).Position = Who Then
                If Cards(i).ValueHighNT = ValHighNT.Ace Then
                    Highest = i
                    GoTo CardChosen

                End If
            End If
        Next i
        ' Once index 13, the top of the 1-13 block, is played, index 12 ranks highest of what is
        ' left in that block under GetWinnerTrickHighNT's ordering. The same check follows for
        ' each block.
        If CardPlayed(13) Then
            If Cards(12).Position = Who Then
                Highest = 12
                GoTo CardChosen
            End If
        End If
        If CardPlayed(26) Then
            If Cards(25).Position = Who Then
                Highest = 25
                GoTo CardChosen
            End If
        End If
        If CardPlayed(39) Then
            If Cards(38).Position = Who Then
                Highest = 38
                GoTo CardChosen
            End If
        End If
        If CardPlayed(52) Then
            If Cards(51).Position = Who Then
                Highest = 51
                GoTo CardChosen
            End If
        End If
        ' Each depth is checked across all four suits before the next depth. Example: Who holds 11
        ' and 51, and 13, 12 and 52 are played. Then 51 is chosen at the one-gone check for
        ' spades, before 11 is reached here.
        If CardPlayed(13) And CardPlayed(12) Then
            If Cards(11).Position = Who Then
                Highest = 11
                GoTo CardChosen
            End If
        End If
        If CardPlayed(26) And CardPlayed(25) Then
            If Cards(24).Position = Who Then
                Highest = 24
                GoTo CardChosen
            End If
        End If
        If CardPlayed(39) And CardPlayed(38) Then
            If Cards(37).Position = Who Then
                Highest = 37
                GoTo CardChosen
            End If
        End If
        If CardPlayed(52) And CardPlayed(51) Then
            If Cards(50).Position = Who Then
                Highest = 50
                GoTo CardChosen
            End If
        End If

        ' The last depth applies when the top three indices of a block are gone. Past this point
        ' the generic choice below is used.
        If CardPlayed(13) And CardPlayed(12) And CardPlayed(11) Then
            If Cards(10).Position = Who Then
                Highest = 10
                GoTo CardChosen
            End If
        End If
        If CardPlayed(26) And CardPlayed(25) And CardPlayed(24) Then
            If Cards(23).Position = Who Then
                Highest = 23
                GoTo CardChosen
            End If
        End If
        If CardPlayed(39) And CardPlayed(38) And CardPlayed(37) Then
            If Cards(36).Position = Who Then
                Highest = 36
                GoTo CardChosen
            End If
        End If
        If CardPlayed(52) And CardPlayed(51) And CardPlayed(50) Then
            If Cards(49).Position = Who Then
                Highest = 49
                GoTo CardChosen
            End If
        End If

        'no high low has been played yet at this point
        Highest = GetLowestCardHand(Who, HighLow.HighPlay, True)

CardChosen:
        ' This fallback scans down from 52, so it takes the highest-indexed card held, unlike the
        ' fourth-seat fallback, which scans upward.
        If Highest = -1 Then
            For i = 52 To 1 Step -1
                If Cards(i).Position = Who Then
                    Highest = i
                    Exit For
                End If
            Next i
        End If
        ' Every later seat's choice and the winner check read StartCard and StartSuit, so the lead
        ' must set them.
        StartCard = Highest
        StartSuit = Cards(StartCard).btSuit
        PlayCard(Who, StartCard)

    End Sub
    ''' <summary>
    ''' Plays one whole trick in high no-trump. Seats follow the order Phand, WHand, NHand, EHand,
    ''' starting from WhoLeading. Each Playing* field records the seat in that position, so the
    ''' winner check can map a winning card back to a seat.
    ''' </summary>
    Private Sub PlayTrickHighNT(ByVal WhoLeading As WH)
        ' The count rises at the start of the trick, so the check against 12 below includes this
        ' trick.
        NumTricksPlayed += 1
        Select Case WhoLeading

            ' The human leads and the three computer seats follow in order.
            Case WH.Phand
                PlayersTurn = True
                UpdateStatus(My.Settings.Pname & " please click on the card you wish to play.", 1)
                ' This loop blocks while DoEvents keeps the form handling input. It ends only when
                ' something handled during DoEvents sets PlayerHasPlayed.
                Do While PlayerHasPlayed = False
                    Application.DoEvents()
                Loop
                ' Resetting the flag makes the next wait block again, and clearing PlayersTurn
                ' marks the human's turn as over.
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayingFirst = WH.Phand
                PlaySecondCardHighNT(WH.WHand)
                PlayingSecond = WH.WHand

                PlayThirdCardHighNT(WH.NHand)
                PlayingThird = WH.NHand

                PlayFourthCardHighNT(WH.EHand)
                PlayingFourth = WH.EHand

            ' West leads, so the human plays fourth. PlayingFourth is set before the wait because
            ' the human's card ends the trick.
            Case WH.WHand
                PlayFirstCardHighNT(WH.WHand)
                PlayingFirst = WH.WHand

                PlaySecondCardHighNT(WH.NHand)
                PlayingSecond = WH.NHand
                PlayThirdCardHighNT(WH.EHand)
                PlayingThird = WH.EHand
                PlayersTurn = True
                PlayingFourth = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click the card you wish to play.", 1)
                Do While PlayerHasPlayed = False
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False

            ' North leads, so the human plays third between East and West.
            Case WH.NHand
                PlayFirstCardHighNT(WH.NHand)
                PlayingFirst = WH.NHand

                PlaySecondCardHighNT(WH.EHand)
                PlayingSecond = WH.EHand
                PlayersTurn = True
                PlayingThird = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click the card you wish to play.", 1)
                Do While PlayerHasPlayed = False
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayFourthCardHighNT(WH.WHand)
                PlayingFourth = WH.WHand

            ' East leads, so the human plays second and West and North finish the trick.
            Case WH.EHand
                PlayFirstCardHighNT(WH.EHand)
                PlayingFirst = WH.EHand
                PlayersTurn = True
                PlayingSecond = WH.Phand
                UpdateStatus(My.Settings.Pname & " please click the card you wish to play.", 1)
                Do While PlayerHasPlayed = False
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False
                PlayThirdCardHighNT(WH.WHand)
                PlayingThird = WH.WHand

                PlayFourthCardHighNT(WH.NHand)
                PlayingFourth = WH.NHand

        End Select

        ' At this point all four card fields and Playing* seats are set, which
        ' GetWinnerTrickHighNT needs.
        GetWinnerTrickHighNT()

        ' Each win raises the seat's own count and its team count: Phand and NHand feed
        ' TricksTeamP, WHand and EHand feed TricksTeamW.
        If TrickWinner = WH.Phand Then
            TricksP += 1
            TricksTeamP += 1
            LblYourMade.Text = TricksTeamP
            LblPlayer.Text = My.Settings.Pname & " Tricks " & TricksP
        Else
            If TrickWinner = WH.WHand Then
                TricksW += 1
                TricksTeamW += 1
                LblTheirMade.Text = TricksTeamW
                LblWest.Text = My.Settings.Wname & " Tricks " & TricksW
            Else
                If TrickWinner = WH.NHand Then
                    TricksN += 1
                    TricksTeamP += 1
                    LblYourMade.Text = TricksTeamP
                    LblNorth.Text = My.Settings.Nname & "- Tricks " & TricksN
                Else
                    If TrickWinner = WH.EHand Then
                        TricksE += 1
                        TricksTeamW += 1
                        LblTheirMade.Text = TricksTeamW
                        LblEast.Text = My.Settings.Ename & " Tricks " & TricksE
                    End If
                End If
            End If
        End If
        ' The pause and the card removal run before the decision on another trick.
        PauseIt()
        JustMoveCardsOut()
        ' Once NumTricksPlayed reaches 12 the hand is scored with CheckBidMade. Otherwise the
        ' trick winner becomes WhoStarts and is passed to PlayHand to lead. If TrickWinner matches
        ' no seat, nothing further is started.
        If NumTricksPlayed = 12 Then
            CheckBidMade()
        Else
            If TrickWinner = WH.Phand Then
                UpdateStatus(My.Settings.Pname & " you won the trick, please click card to play.", 1)
                WhoStarts = WH.Phand
                PlayHand(WH.Phand)
            Else
                If TrickWinner = WH.EHand Then
                    UpdateStatus(My.Settings.Ename & " won this trick and will now lead a card.", 1)
                    WhoStarts = WH.EHand
                    PlayHand(WH.EHand)
                Else
                    If TrickWinner = WH.WHand Then
                        UpdateStatus(My.Settings.Wname & " won this trick and will now lead a card.", 1)
                        WhoStarts = WH.WHand
                        PlayHand(WH.WHand)
                    Else
                        If TrickWinner = WH.NHand Then
                            UpdateStatus(My.Settings.Nname & " won this trick and will now lead a card.", 1)
                            WhoStarts = WH.NHand
                            PlayHand(WH.NHand)
                        End If
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets TrickWinner to the seat that played the highest card of the led suit. Cards of other
    ''' suits never match the block being searched. Example: hearts led with StartCard 30,
    ''' SecondCard 35, ThirdCard 5 and FourthCard 33. None is 39, and the downward loop from 38
    ''' meets 35 first, so PlayingSecond wins.
    ''' </summary>
    Private Sub GetWinnerTrickHighNT()

        Dim VeryHighest As Integer
        ' The code treats 1-13 as diamonds, 14-26 clubs, 27-39 hearts and 40-52 spades, with a
        ' higher index ranking higher within a block. Each suit gets the same two steps. If
        ' StartSuit matches no block, TrickWinner keeps its previous value.
        If StartSuit = Suits.Diamonds Then

            ' The block's top index beats every other card, so it is tested first by seat
            ' position.
            If StartCard = 13 Then
                TrickWinner = PlayingFirst
                Exit Sub
            End If
            If SecondCard = 13 Then
                TrickWinner = PlayingSecond
                Exit Sub
            End If
            If ThirdCard = 13 Then
                TrickWinner = PlayingThird
                Exit Sub
            End If
            If FourthCard = 13 Then
                TrickWinner = PlayingFourth
                Exit Sub
            End If

            ' The loop counts down from 12, so the first match found is the highest diamond played
            ' and the loop can return at once.
            If (StartCard >= 1 And StartCard <= 12) Or (SecondCard >= 1 And SecondCard <= 12) Or _
                (ThirdCard >= 1 And ThirdCard <= 12) Or (FourthCard >= 1 And FourthCard <= 12) Then
                For VeryHighest = 12 To 1 Step -1
                    If StartCard = VeryHighest Then
                        TrickWinner = PlayingFirst
                        Exit Sub
                    End If
                    If SecondCard = VeryHighest Then
                        TrickWinner = PlayingSecond
                        Exit Sub
                    End If
                    If ThirdCard = VeryHighest Then
                        TrickWinner = PlayingThird
                        Exit Sub
                    End If
                    If FourthCard = VeryHighest Then
                        TrickWinner = PlayingFourth
                        Exit Sub
                    End If
                Next VeryHighest
            End If
        End If
        If StartSuit = Suits.Clubs Then
            If StartCard = 26 Then
                TrickWinner = PlayingFirst
                Exit Sub
            End If
            If SecondCard = 26 Then
                TrickWinner = PlayingSecond
                Exit Sub
            End If
            If ThirdCard = 26 Then
                TrickWinner = PlayingThird
                Exit Sub
            End If
            If FourthCard = 26 Then
                TrickWinner = PlayingFourth
                Exit Sub
            End If

            If (StartCard >= 14 And StartCard <= 25) Or (SecondCard >= 14 And SecondCard <= 25) Or _
                (ThirdCard >= 14 And ThirdCard <= 25) Or (FourthCard >= 14 And FourthCard <= 25) Then
                For VeryHighest = 25 To 14 Step -1
                    If StartCard = VeryHighest Then
                        TrickWinner = PlayingFirst
                        Exit Sub
                    End If
                    If SecondCard = VeryHighest Then
                        TrickWinner = PlayingSecond
                        Exit Sub
                    End If
                    If ThirdCard = VeryHighest Then
                        TrickWinner = PlayingThird
                        Exit Sub
                    End If
                    If FourthCard = VeryHighest Then
                        TrickWinner = PlayingFourth
                        Exit Sub
                    End If
                Next VeryHighest
            End If
        End If
        If StartSuit = Suits.Hearts Then
            If StartCard = 39 Then
                TrickWinner = PlayingFirst
                Exit Sub
            End If
            If SecondCard = 39 Then
                TrickWinner = PlayingSecond
                Exit Sub
            End If
            If ThirdCard = 39 Then
                TrickWinner = PlayingThird
                Exit Sub
            End If
            If FourthCard = 39 Then
                TrickWinner = PlayingFourth
                Exit Sub
            End If

            If (StartCard >= 27 And StartCard <= 38) Or (SecondCard >= 27 And SecondCard <= 38) Or _
                (ThirdCard >= 27 And ThirdCard <= 38) Or (FourthCard >= 27 And FourthCard <= 38) Then
                For VeryHighest = 38 To 27 Step -1
                    If StartCard = VeryHighest Then
                        TrickWinner = PlayingFirst
                        Exit Sub
                    End If
                    If SecondCard = VeryHighest Then
                        TrickWinner = PlayingSecond
                        Exit Sub
                    End If
                    If ThirdCard = VeryHighest Then
                        TrickWinner = PlayingThird
                        Exit Sub
                    End If
                    If FourthCard = VeryHighest Then
                        TrickWinner = PlayingFourth
                        Exit Sub
                    End If
                Next VeryHighest
            End If
        End If
        ' Spades exits the loop with Exit For instead of Exit Sub. Spades is the last block, so
        ' the effect is the same.
        If StartSuit = Suits.Spades Then
            If StartCard = 52 Then
                TrickWinner = PlayingFirst
                Exit Sub
            End If
            If SecondCard = 52 Then
                TrickWinner = PlayingSecond
                Exit Sub
            End If
            If ThirdCard = 52 Then
                TrickWinner = PlayingThird
                Exit Sub
            End If
            If FourthCard = 52 Then
                TrickWinner = PlayingFourth
                Exit Sub
            End If
            If (StartCard >= 40 And StartCard <= 51) Or (SecondCard >= 40 And SecondCard <= 51) Or _
                (ThirdCard >= 40 And ThirdCard <= 51) Or (FourthCard >= 40 And FourthCard <= 51) Then
                For VeryHighest = 51 To 40 Step -1
                    If StartCard = VeryHighest Then
                        TrickWinner = PlayingFirst
                        Exit For
                    End If
                    If SecondCard = VeryHighest Then
                        TrickWinner = PlayingSecond
                        Exit For
                    End If
                    If ThirdCard = VeryHighest Then
                        TrickWinner = PlayingThird
                        Exit For
                    End If
                    If FourthCard = VeryHighest Then
                        TrickWinner = PlayingFourth
                        Exit For
                    End If
                Next VeryHighest
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True if Who can follow the led suit with a card that beats the lead under low
    ''' no-trump ranking. It returns False when Who is void in that suit.
    ''' </summary>
    Private Function BeatStartCardQueryLowNT(ByVal Who As WH) As Boolean

        'lowest q for NT inc. Ace as 2
        Dim HasStart As Boolean
        Dim i As Integer
        BeatStartCardQueryLowNT = False
        HasStart = HasStartSuit(Who)

        If HasStart Then
            ' The ace test uses ValueLow and ValLow.Ace, while the later comparison uses
            ' ValueLowNT. The ace test is skipped when the lead is itself that ace.
            If Not Cards(StartCard).ValueLow = ValLow.Ace Then
                'Check for ace
                For i = 1 To 52
                    If Cards(i).Position = Who Then
                        If Cards(i).btSuit = StartSuit Then
                            If Cards(i).ValueLow = ValLow.Ace Then
                                BeatStartCardQueryLowNT = True
                                Exit Function
                            End If
                        End If
                    End If
                Next i
            End If
            'check for bigger card
            For i = 52 To 1 Step -1
                ' Scan direction does not change the result, since the first card above the lead
                ' settles it.
                If Cards(i).Position = Who Then
                    If Cards(i).btSuit = StartSuit Then
                        If Cards(i).ValueLowNT > Cards(StartCard).ValueLowNT Then
                            BeatStartCardQueryLowNT = True
                            Exit For
                        End If
                    End If
                End If
            Next i
        End If

    End Function
    ''' <summary>
    ''' Picks the second card of a trick in low no-trump. It plays the lowest card of the led suit
    ''' when the lead cannot be beaten, otherwise a beating card, and discards when void.
    ''' </summary>
    Private Sub PlaySecondCardLowNT(ByVal Who As WH)

        Dim ToPlay, i As Integer
        Dim HasStart As Boolean
        ToPlay = -1
        HasStart = HasStartSuit(Who)
        If HasStart Then

            ' An ace lead is not contested, so the lowest card in the suit is played.
            If Cards(StartCard).ValueLowNT = ValLowNT.Ace Then
                ToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
            Else
                If Not BeatStartCardQueryLowNT(Who) Then
                    ToPlay = LowestCardSuit(StartSuit, Who, HighLow.LowPlay)
                Else
                    ' The downward scan makes the first hit the highest-indexed led-suit card
                    ' above the lead. If the query returned True only through the ace check and no
                    ' card passes this test, ToPlay stays -1 and the fallback below picks.
                    For i = 52 To 1 Step -1
                        If Cards(i).Position = Who Then
                            If Cards(i).btSuit = StartSuit Then
                                If Cards(i).ValueLowNT > Cards(StartCard).ValueLowNT Then
                                    ToPlay = i
                                    Exit For
                                End If
                            End If
                        End If
                    Next i
                End If
            End If
        Else
            ' When void in the led suit, GetLowestCardHand chooses the discard with the LowPlay
            ' and True arguments.
            ToPlay = GetLowestCardHand(Who, HighLow.LowPlay, True)
        End If

        ' The fallback takes the first card held in index order.
        If ToPlay = -1 Then
            For i = 1 To 52
                If Cards(i).Position = Who Then
                    ToPlay = i
                    Exit For
                End If

            Next i
        End If
        ' The message is shown only if Who holds no card at all. It includes the seat value.
        If ToPlay = -1 Then
            MsgBox(" Something wrong regarding second card " & Who & " did not find one to play")
        End If
        SecondCard = ToPlay
        SecondSuit = Cards(SecondCard).btSuit
        PlayCard(Who, SecondCard)

    End Sub
    ''' <summary>
    ''' Tells the third seat whether its partner, the leader, is currently winning after two cards,
    ''' by ValueLowNT. Example: if the second seat follows with a lower ValueLowNT than the lead,
    ''' the result is True; if it follows higher, the result is False.
    ''' </summary>
    Private Function PartnerWinningThirdLowNT() As Boolean
        'lowest q for NT incl Ace as 2
        PartnerWinningThirdLowNT = False

        ' An ace lead keeps the trick whatever the second seat played.
        If Cards(StartCard).ValueLowNT = ValLowNT.Ace Then
            PartnerWinningThirdLowNT = True
            Exit Function
        End If
        If StartSuit = SecondSuit Then
            If Cards(StartCard).ValueLowNT > Cards(SecondCard).ValueLowNT Then
                PartnerWinningThirdLowNT = True
            Else
                PartnerWinningThirdLowNT = False
            End If
        Else
            ' A second card of another suit cannot take a no-trump trick, so the lead still holds
            ' it.
            If Not SecondSuit = StartSuit Then
                PartnerWinningThirdLowNT = True
            Else
                'ok so we can't be winning
            End If
        End If

    End Function

#End Region

End Class
