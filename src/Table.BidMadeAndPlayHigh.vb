' Chooses the computer's card for the second, third and fourth seats of a trick when cards rank by
' ValueHigh, and scores each finished hand. The play routines share the trick state (StartCard,
' StartSuit, Trumps and the second, third and fourth card and suit fields) and the Cards array
' indexed 1 to 54, where Position tells who holds a card. Each routine stores its pick in its own
' card and suit fields before calling PlayCard, so the third routine needs the second's fields set
' and the fourth needs the third's. CheckBidMade runs after a hand: it credits the bidding team,
' ends the game at 7 or -7 and updates the stored game counts, or else deals the next round.
Imports Bid_Whist.VarsAndSetup.WH
Imports Bid_Whist.VarsAndSetup.ValHigh
Imports Bid_Whist.VarsAndSetup.Suits
Imports Bid_Whist.VarsAndSetup.HighLow

Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Play Card Routines"
    ''' <summary>
    ''' Adds the hand's result to the bidding team's running score, shows it, then either ends the
    ''' game or deals a new round; only the bidding team's score changes.
    ''' </summary>
    Private Sub CheckBidMade()
        Dim YourTeam As Boolean
        ' The player's team is the P and N hands; a bid won by W or E scores for the other team.
        YourTeam = (BidWinner = Phand Or BidWinner = NHand)
        If YourTeam = True Then
            ' GetThePoints gets True as its first argument only for a no-trump hand, where Trumps
            ' is NoSuit.
            If Trumps = NoSuit Then
                ' Phand is passed even when NHand won the bid, so both partners score the same
                ' way.
                PointsPTeam = PointsPTeam + GetThePoints(True, TeamBidP, TricksTeamP, Phand)
            Else
                PointsPTeam = PointsPTeam + GetThePoints(False, TeamBidP, TricksTeamP, Phand)
            End If

            LblYourScore.Text = PointsPTeam
            ' Example: at 5 points, a hand worth 3 gives 8, which is 7 or more, so the game ends
            ' as a win.
            If PointsPTeam >= 7 Then
                GameStarted = False
                ' NGWP goes up only when the player's team wins, and NGPlayed goes up for every
                ' finished game; Save keeps both between runs.
                My.Settings.NGWP = My.Settings.NGWP + 1
                My.Settings.NGPlayed = My.Settings.NGPlayed + 1
                My.Settings.Save()
                MessageBox.Show(My.Settings.Pname & " well done, your team won that game. If you wish to play another game just click 'OK' here then press F2.", "You Won!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return
            ElseIf PointsPTeam <= -7 Then
                GameStarted = False
                MessageBox.Show(My.Settings.Pname & " sorry, your team lost that game. If you wish to play another game just click 'OK' here then press F2.", "You Lost!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                My.Settings.NGPlayed = My.Settings.NGPlayed + 1
                My.Settings.Save()
                Return
            ElseIf PointsPTeam < 7 And PointsWTeam < 7 Then
                MessageBox.Show(My.Settings.Pname & " game not over, just click 'OK' to deal next hand.", "Deal next hand.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Call DealNewRound()
                Return
            End If
        ElseIf BidWinner = WHand Or BidWinner = EHand Then
            If Trumps = NoSuit Then
                PointsWTeam = PointsWTeam + GetThePoints(True, TeamBidW, TricksTeamW, WHand)
            Else
                PointsWTeam = PointsWTeam + GetThePoints(False, TeamBidW, TricksTeamW, WHand)
            End If

            LblTheirScore.Text = PointsWTeam
            If PointsWTeam >= 7 Then
                GameStarted = False
                My.Settings.NGPlayed = My.Settings.NGPlayed + 1
                My.Settings.Save()
                MessageBox.Show(My.Settings.Pname & " sorry, your team lost that game. If you wish to play another game just click 'OK' and then press F2.", "You Lost!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return
            ElseIf PointsWTeam <= -7 Then
                GameStarted = False
                My.Settings.Save()
                MessageBox.Show(My.Settings.Pname & " well done, their team lost that game. If you wish to play another game just click 'OK' and then press F2", "You Won!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                My.Settings.NGPlayed = My.Settings.NGPlayed + 1
                My.Settings.NGWP = My.Settings.NGWP + 1
                My.Settings.Save()
                Return
            ElseIf PointsPTeam < 7 And PointsWTeam < 7 Then
                MessageBox.Show(My.Settings.Pname & " game not over, just click 'OK' to deal next hand.", "Deal next hand.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Call DealNewRound()
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the third seat's card: it plays low when PartnerThirdWinning reports the partner
    ''' ahead, tries to beat the second card otherwise, and jumps to CardChosen as soon as it picks.
    ''' </summary>
    Private Sub PlayThirdCardHigh(ByVal Who As WH)
        Dim XCard As Integer
        Dim Card As Integer

        ' Here 0 marks no choice yet, the value CardChosen tests for.
        Card = 0
        If Not HasStartSuit(Who) Then
            ' Without the start suit, any choice made in this block that does not jump to
            ' CardChosen is replaced by the lowest card in the hand on the lines after it.
            If PartnerThirdWinning(HighLow.HighPlay, False) Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf StartSuit <> Trumps Then
                If SecondSuit = Trumps Then
                    ' Card 54 is played if held; card 53 is played only once card 54 has been
                    ' played.
                    If Cards(54).Position = Who Then
                        Card = 54
                        GoTo CardChosen 'jump forward
                    ElseIf Cards(53).Position = Who And CardPlayed(54) = True Then
                        Card = 53
                        GoTo CardChosen 'jump forward
                    End If
                    ' Takes the first trump in index order that is above the second card, which
                    ' need not be the lowest such trump.
                    For XCard = 1 To 54
                        If Cards(XCard).Position = Who Then
                            If Cards(XCard).btSuit = Trumps Then
                                If Cards(XCard).ValueHigh > Cards(SecondCard).ValueHigh Then
                                    Card = XCard
                                    GoTo CardChosen 'jump forward
                                End If
                            End If
                        End If
                    Next XCard
                End If
                ' The second card is not a trump here, so the first trump held is taken.
                If SecondSuit <> Trumps Then
                    For XCard = 1 To 54
                        If Cards(XCard).Position = Who Then
                            If Cards(XCard).btSuit = Trumps Then
                                Card = XCard
                                GoTo CardChosen 'jump forward
                            End If
                        End If
                    Next XCard
                End If
            End If
            ' Reached whenever no jump was made, including when the second card trumped and no
            ' higher trump is held.
            ThirdCard = GetLowestCardHand(Who, HighLow.HighPlay, False)
            Card = ThirdCard
        Else
            If PartnerThirdWinning(HighLow.HighPlay, False) Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf SecondSuit = StartSuit And StartSuit <> Trumps Then
                ' When the lead is an Ace, the lowest card of the suit is played.
                If Cards(StartCard).ValueHigh = ValHigh.Ace Then
                    Card = LowestCardSuit(StartSuit, Who, HighPlay)
                Else
                    ' The second card beats the lead, so the first card of the suit above it is played.
                    For XCard = 1 To 54
                        If Cards(XCard).Position = Who And Cards(XCard).btSuit = StartSuit And Cards(XCard).ValueHigh > Cards(SecondCard).ValueHigh Then
                            Card = XCard
                            GoTo CardChosen 'jump forward
                        End If
                    Next XCard
                    Card = LowestCardSuit(StartSuit, Who, HighPlay)
                End If
            ElseIf SecondSuit = Trumps And StartSuit <> Trumps Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf StartSuit = Trumps And SecondSuit <> Trumps Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf StartSuit = Trumps And SecondSuit = Trumps Then
                If Cards(54).Position = Who Then
                    Card = 54
                    GoTo CardChosen 'jump forward
                ElseIf Cards(53).Position = Who And CardPlayed(54) = True Then
                    Card = 53
                    GoTo CardChosen 'jump forward
                Else
                    For XCard = 1 To 54
                        If Cards(XCard).Position = Who Then
                            If Cards(XCard).btSuit = Trumps Then
                                If Cards(XCard).ValueHigh > Cards(SecondCard).ValueHigh Then
                                    Card = XCard
                                    GoTo CardChosen 'jump forward
                                End If
                            End If
                        End If
                    Next
                    Card = LowestCardSuit(StartSuit, Who, HighPlay)
                End If
            Else
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            End If
        End If
CardChosen:
        ' If nothing was picked, the first card in index order that Who holds is played.
        If Card = 0 Then
            For XCard = 1 To 54
                If Cards(XCard).Position = Who Then
                    Card = XCard
                    Exit For
                End If
            Next XCard
        End If
        ' ThirdCard and ThirdSuit are set before PlayCard because PlayFourthCardHigh reads them
        ' next.
        If Card >= 1 Then
            ThirdCard = Card
            ThirdSuit = Cards(Card).btSuit
            Call PlayCard(Who, ThirdCard)
        Else
            MsgBox(" Something wrong regarding third card " & Who & " did not find one to play")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Picks the second seat's card: it trumps a side-suit lead when void, beats the start card
    ''' when BeatStartCard allows, and otherwise plays low.
    ''' </summary>
    Private Sub PlaySecondCardHigh(ByVal Who As WH)
        Dim XCard As Integer
        Dim Card As Integer
        ' Here -1 marks no choice yet; only that value starts the fallback search.
        Card = -1
        If Not HasStartSuit(Who) Then
            If StartSuit = Trumps Then
                ' Void in a trump lead means no trumps are held, so the lowest card in the hand is
                ' thrown.
                Card = GetLowestCardHand(Who, HighPlay, False)
            Else
                For XCard = 1 To 54
                    If Cards(XCard).Position = Who Then
                        If Cards(XCard).btSuit = Trumps Then
                            Card = XCard
                            GoTo CardChosen 'jump forward
                        End If
                    End If
                Next XCard
                Card = GetLowestCardHand(Who, HighPlay, False)
            End If
        Else
            ' When BeatStartCard reports no card can win, the lowest card of the start suit is
            ' kept back.
            If BeatStartCard(Who, HighPlay) = False Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            Else
                ' Takes the first card of the start suit in index order that is above the start
                ' card.
                For XCard = 1 To 54
                    If Cards(XCard).Position = Who Then
                        If Cards(XCard).btSuit = StartSuit Then
                            If Cards(XCard).ValueHigh > Cards(StartCard).ValueHigh Then
                                Card = XCard
                                GoTo CardChosen 'jump forward
                            End If
                        End If
                    End If
                Next XCard
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            End If
        End If
CardChosen:
        ' This loop has no Exit For, so the last card Who holds in index order is chosen.
        If Card = -1 Then
            For XCard = 1 To 54
                If Cards(XCard).Position = Who Then
                    Card = XCard
                End If
            Next XCard
        End If
        If Card >= 1 Then
            ' SecondCard and SecondSuit must be set here, since PlayThirdCardHigh compares against
            ' them.
            SecondCard = Card
            SecondSuit = Cards(SecondCard).btSuit
            Call PlayCard(Who, SecondCard)
        Else
            MsgBox(" Something wrong regarding second card " & Who & " did not find one to play")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Picks the fourth seat's card: it plays low when PartnerFourthWinner reports the partner
    ''' ahead, and otherwise tries to top whichever of the start and third cards is ahead.
    ''' </summary>
    Private Sub PlayFourthCardHigh(ByVal Who As WH)
        Dim XCard As Integer
        Dim Card As Integer
        Card = -1
        If HasStartSuit(Who) Then
            If PartnerFourthWinner(HighPlay) Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf Cards(StartCard).ValueHigh = BigJokerH Or Cards(ThirdCard).ValueHigh = BigJokerH Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            ElseIf StartSuit <> Trumps And ThirdSuit = Trumps Then
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            Else
                If StartSuit = Trumps Then
                    ' On a trump lead, card 54 is played if held, and card 53 only once card 54
                    ' has been played.
                    If Cards(54).Position = Who Then
                        Card = 54
                        GoTo CardChosen 'jump forward
                    ElseIf Cards(53).Position = Who And CardPlayed(54) = True Then
                        Card = 53
                        GoTo CardChosen 'jump forward
                    End If
                End If
                ' Start card is ahead of the third card, a lower card of the suit or a discard, so a
                ' card above the start card is needed.
                If StartSuit <> ThirdSuit Or Cards(StartCard).ValueHigh > Cards(ThirdCard).ValueHigh Then
                    For XCard = 1 To 54
                        If Cards(XCard).Position = Who Then
                            If Cards(XCard).btSuit = StartSuit Then
                                If Cards(XCard).ValueHigh > Cards(StartCard).ValueHigh Then
                                    Card = XCard
                                    GoTo CardChosen 'jump forward
                                End If
                            End If
                        End If
                    Next XCard
                End If
                ' When the third card followed suit and is above the start card, the fourth seat
                ' needs a card of the suit above the third card.
                If StartSuit = ThirdSuit Then
                    If Cards(StartCard).ValueHigh < Cards(ThirdCard).ValueHigh Then
                        For XCard = 1 To 54
                            If Cards(XCard).Position = Who Then
                                If Cards(XCard).btSuit = StartSuit Then
                                    If Cards(XCard).ValueHigh > Cards(ThirdCard).ValueHigh Then
                                        Card = XCard
                                        GoTo CardChosen 'jump forward
                                    End If
                                End If
                            End If
                        Next XCard
                    End If
                End If
                ' Reached when no held card of the suit beats the leading card.
                Card = LowestCardSuit(StartSuit, Who, HighPlay)
            End If
        Else
            ' Void in the start suit: with the partner winning, the lowest card in the hand is
            ' thrown.
            If PartnerFourthWinner(HighPlay) Then
                Card = GetLowestCardHand(Who, HighPlay, False)
            ElseIf ThirdSuit <> Trumps Then
                ' The third card followed or was discarded, so any trump takes a side-suit lead.
                If StartSuit <> Trumps Then
                    If ThirdSuit <> Trumps Then
                        For XCard = 1 To 54
                            If Cards(XCard).Position = Who Then
                                If Cards(XCard).btSuit = Trumps Then
                                    Card = XCard
                                    GoTo CardChosen 'jump forward
                                End If
                            End If
                        Next XCard
                    End If
                End If

            ElseIf StartSuit <> Trumps And ThirdSuit = Trumps Then
                For XCard = 1 To 54
                    If Cards(XCard).Position = Who Then
                        If Cards(XCard).btSuit = Trumps Then
                            If Cards(XCard).ValueHigh > Cards(ThirdCard).ValueHigh Then
                                Card = XCard
                                GoTo CardChosen  'jump forward
                            End If
                        End If
                    End If
                Next XCard
            End If
            ' Reached when no trump was found, including on a trump lead, where being void means
            ' no trumps are held.
            Card = GetLowestCardHand(Who, HighPlay, False)
        End If
CardChosen:
        ' The fallback takes the first card in index order that Who holds.
        If Card = -1 Then
            For XCard = 1 To 54
                If Cards(XCard).Position = Who Then
                    Card = XCard
                    Exit For
                End If
            Next XCard
        End If
        If Card >= 1 Then
            FourthCard = Card
            FourthSuit = Cards(Card).btSuit
            Call PlayCard(Who, FourthCard)
        Else
            MsgBox(" Something wrong regarding fourth card " & Who & " did not find one to play")
            Exit Sub
        End If
    End Sub

#End Region

End Class
