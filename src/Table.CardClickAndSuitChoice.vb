' Handles the human player's card clicks and gives suit and card choices for the table's play, all
' over the shared Cards array. LowestCardSuit's ranges group indices 1–52 by suit in blocks of 13
' (diamonds, clubs, hearts, spades), and HasStartSuit turns the two extra cards 53 and 54 into
' trumps. card_click either marks cards to discard during swapping or plays a card into the trick
' slot that matches who led, using HasStartSuit to enforce following suit. Every helper scans the
' cards whose Position equals the given hand, so Position must stay current as cards move.
' HasStartSuit and BeatStartCard read the shared StartSuit, StartCard and Trumps, so they only
' mean something after a lead has been recorded.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub card_click(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Dim Ct As Integer

        ' Clicks are ignored until a game is running and it is the player's turn, and no message
        ' is shown.
        If (Not GameStarted) Then
            Exit Sub
        End If
        If (Not PlayersTurn) Then
            Exit Sub
        End If
        ' Tag on each card control is read as that card's index into both Cards and CDs, so every
        ' control's Tag must hold its own card index.
        Ct = sender.Tag
        ' A card that is in another seat's hand, in the kitty or already played is rejected
        ' without a message, so only cards in the player's own hand get past these checks.
        If (Cards(Ct).Position = WH.NHand) Then
            Exit Sub
        End If

        If (Cards(Ct).Position = WH.WHand) Then
            Exit Sub
        End If

        If (Cards(Ct).Position = WH.EHand) Then
            Exit Sub
        End If

        If (Cards(Ct).Position = WH.Kitty) Then
            Exit Sub
        End If
        If (Cards(Ct).Position = WH.Played) Then
            Exit Sub
        End If
        ' During the swap phase a click only marks a card as unwanted. Nothing is played, and the
        ' routine exits after marking.
        If (Swapping) Then
            If (Cards(Ct).NotWanted) Then
                MessageBox.Show(My.Settings.Pname & " you have alread clicked on that card. If you have made a mistake just click start again button.", "Already clicked", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' SwapNum caps marking at six: with SwapNum already 6, a seventh click shows the
                ' error and leaves the card untouched. This routine never lowers SwapNum or clears
                ' NotWanted.
                If (SwapNum = 6) Then
                    MessageBox.Show(My.Settings.Pname & " you have alread clicked on six cards, perhaps because you have Jokers which are dealt with automatically. Either click finished or the start Again button", "Max number reached", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    SwapNum += 1
                    Cards(Ct).NotWanted = True
                    ' The card is lifted by 20 pixels to show that it has been marked.
                    CDs(Ct).Top -= 20

                End If
            End If
            Exit Sub
        Else
            ' When the player leads, the card sets StartSuit, which HasStartSuit and BeatStartCard
            ' use for the rest of the trick. No suit check applies to a lead.
            If (WhoStarts = WH.Phand) Then
                StartCard = Ct
                StartSuit = Cards(Ct).btSuit
                PlayerHasPlayed = True
            ElseIf (WhoStarts = WH.WHand) Then
                'check to see if we must follow suit, if so we must select correct suit

                If (HasStartSuit(WH.Phand)) Then
                    ' The card is refused only when the hand holds some card of StartSuit; with
                    ' none, any card may be played. With trumps set, HasStartSuit has just made
                    ' cards 53 and 54 trumps, so they count toward following a trump lead.
                    If (Not Cards(Ct).btSuit = StartSuit) Then
                        UpdateStatus(My.Settings.Pname & " sorry, you must follow suit. Please try again", 1)
                        PlayBeepSound()
                        Exit Sub
                    End If
                End If
                ' West led, so the player plays fourth and fills the FourthCard slot.
                FourthCard = Ct
                FourthSuit = Cards(Ct).btSuit


            ElseIf (WhoStarts = WH.NHand) Then
                If (HasStartSuit(WH.Phand)) Then
                    If (Not Cards(Ct).btSuit = StartSuit) Then
                        UpdateStatus(My.Settings.Pname & " sorry, you must follow suit. Please try again", 1)
                        PlayBeepSound()
                        Exit Sub
                    End If
                End If
                ' North led, so the player plays third.
                ThirdCard = Ct
                ThirdSuit = Cards(Ct).btSuit
            ElseIf (WhoStarts = WH.EHand) Then
                If (HasStartSuit(WH.Phand)) Then
                    If (Not Cards(Ct).btSuit = StartSuit) Then
                        UpdateStatus(My.Settings.Pname & " sorry, you must follow suit. Please try again", 1)
                        PlayBeepSound()
                        Exit Sub
                    End If
                End If
                ' East led, so the player plays second.
                SecondCard = Ct
                SecondSuit = Cards(Ct).btSuit

            End If
            ' Every accepted play ends here. The card goes to the middle and its Position becomes
            ' Played, so later clicks and hand scans skip it, and then the player's hand is
            ' re-sorted. If WhoStarts matched none of the four seats, the card is still played but
            ' no trick slot is recorded.
            PlaceCardsMiddle(WH.Phand, Ct)
            Cards(Ct).Position = WH.Played
            UpdateStatus(My.Settings.Pname & " played " & Cards(Ct).DisplayName, 1)
            PlayerHasPlayed = True

            SortPWithJokers()

        End If



    End Sub

    ''' <summary>
    ''' Picks the suit whose cards held by Who have the largest ValueHigh sum, counting only cards
    ''' 1–52. The winning suit must beat each other suit strictly: Diamonds 30, Clubs 30, Hearts 12,
    ''' Spades 8 matches no branch, so the function returns its NoSuit default.
    ''' </summary>
    Private Function GetSuitWithHighestValueHigh(Who As WH) As Suits

        Dim DiamondsTotal As Integer = 0
        Dim ClubsTotal As Integer = 0
        Dim HeartsTotal As Integer = 0
        Dim SpadesTotal As Integer = 0
        Dim c As Integer

        GetSuitWithHighestValueHigh = Suits.NoSuit


        ' The If chain compares btSuit with each of the four suits, so a card with any other suit
        ' value adds to no total.
        For c = 1 To 52
            If (Cards(c).Position = Who) Then
                'add the value of the card to the suit accumulater
                If (Cards(c).btSuit = Suits.Diamonds) Then
                    DiamondsTotal += (Cards(c).ValueHigh)
                Else
                    If (Cards(c).btSuit = Suits.Clubs) Then
                        ClubsTotal += (Cards(c).ValueHigh)
                    Else
                        If (Cards(c).btSuit = Suits.Hearts) Then
                            HeartsTotal += (Cards(c).ValueHigh)
                        Else
                            If (Cards(c).btSuit = Suits.Spades) Then
                                SpadesTotal += (Cards(c).ValueHigh)

                            End If
                        End If
                    End If

                End If
            End If
        Next

        If (Cards(53).Position = Who) Then
        End If
        If (DiamondsTotal > ClubsTotal And DiamondsTotal > HeartsTotal And DiamondsTotal > SpadesTotal) Then
            If (Cards(53).Position = Who) Then
                DiamondsTotal += (Cards(53).ValueHigh)
            End If
            If (Cards(54).Position = Who) Then
                DiamondsTotal += (Cards(54).ValueHigh)
            End If
            Return Suits.Diamonds
        Else
            If (ClubsTotal > DiamondsTotal And ClubsTotal > HeartsTotal And ClubsTotal > SpadesTotal) Then
                If (Cards(53).Position = Who) Then
                    ClubsTotal += (Cards(53).ValueHigh)
                End If
                If (Cards(54).Position = Who) Then
                    ClubsTotal += (Cards(54).ValueHigh)
                End If
                Return Suits.Clubs
            Else
                If (HeartsTotal > DiamondsTotal And HeartsTotal > ClubsTotal And HeartsTotal > SpadesTotal) Then
                    If (Cards(53).Position = Who) Then
                        HeartsTotal += (Cards(53).ValueHigh)
                    End If
                    If (Cards(54).Position = Who) Then
                        HeartsTotal += (Cards(54).ValueHigh)
                    End If
                    Return Suits.Hearts
                Else
                    If (SpadesTotal > DiamondsTotal And SpadesTotal > HeartsTotal And SpadesTotal > ClubsTotal) Then
                        If (Cards(53).Position = Who) Then
                            SpadesTotal += (Cards(53).ValueHigh)
                        End If
                        If (Cards(54).Position = Who) Then
                            SpadesTotal += Cards(54).ValueHigh
                        End If
                        Return Suits.Spades
                    Else

                    End If

                End If

            End If
        End If

    End Function


    ''' <summary>
    ''' Works like GetSuitWithHighestValueHigh but counts cards instead of summing values. For
    ''' example, 4 hearts with 3 of each other suit gives Hearts, while 4 hearts and 4 spades tie
    ''' and give NoSuit.
    ''' </summary>
    Private Function GetBiggestSuitHand(Who As WH) As Suits
        Dim Diamonds As Integer = 0
        Dim Clubs As Integer = 0
        Dim Hearts As Integer = 0
        Dim Spades As Integer = 0
        Dim c As Integer

        GetBiggestSuitHand = Suits.NoSuit


        For c = 1 To 52
            If (Cards(c).Position = Who) Then
                'add the value of the card to the suit accumulater
                If (Cards(c).btSuit = Suits.Diamonds) Then
                    Diamonds += 1
                End If
                If (Cards(c).btSuit = Suits.Spades) Then
                    Spades += 1
                End If
                If (Cards(c).btSuit = Suits.Hearts) Then
                    Hearts += 1
                End If
                If (Cards(c).btSuit = Suits.Clubs) Then
                    Clubs += 1
                End If

            End If
        Next

        If (Diamonds > Spades And Diamonds > Hearts And Diamonds > Clubs) Then
            Return Suits.Diamonds
        Else
            If (Clubs > Spades And Clubs > Hearts And Clubs > Diamonds) Then
                Return Suits.Clubs
            Else
                If (Hearts > Spades And Hearts > Diamonds And Hearts > Clubs) Then
                    Return Suits.Hearts
                Else
                    If (Spades > Hearts And Spades > Diamonds And Spades > Clubs) Then
                        Return Suits.Spades
                    Else

                    End If

                End If

            End If
        End If

    End Function

    ''' <summary>
    ''' Reports whether Who holds any card of StartSuit, scanning all 54 cards. Whenever a trump
    ''' suit is set, it also rewrites btSuit of cards 53 and 54 to Trumps in the shared Cards array,
    ''' and that change stays. So those two cards follow a trump lead, but they are refused as a
    ''' follow to a non-trump lead.
    ''' </summary>
    Private Function HasStartSuit(Who As WH) As Boolean
        Dim c As Integer
        HasStartSuit = False

        If (Not (Trumps = Suits.NoSuit)) Then
            'we are playing trumps, any card can be trumps
            Cards(54).btSuit = Trumps
            Cards(53).btSuit = Trumps
        End If

        For c = 1 To 54

            If (Cards(c).Position = Who) Then
                If (Cards(c).btSuit = StartSuit) Then
                    Return True
                End If
            End If

        Next

    End Function
    ''' <summary>
    ''' Decides whether Who holds a card that can beat the lead card StartCard; later cards in the
    ''' trick are not compared. HiLo picks the scale that decides: ValueHigh for High, ValueLow for
    ''' Low.
    ''' </summary>
    Private Function BeatStartCard(Who As WH, HiLo As HighLow) As Boolean
        Dim c As Integer
        BeatStartCard = False
        ' Nothing beats a BigJoker lead, and a SmallJoker lead can't be beaten once card 54 has
        ' been played.
        If (Cards(StartCard).Rank = Ranks.BigJoker) Then
            Return False
        End If
        If (Cards(StartCard).Rank = Ranks.SmallJoker And CardPlayed(54)) Then
            Return False
        End If


        'for instance if start suit is trumps we cannot beat the current highest card unless we have another trump
        If (StartSuit = Trumps) Then
            If (Cards(StartCard).Rank = Ranks.Ace) Then
                If (CardPlayed(54) And CardPlayed(53)) Then
                    Return False
                End If

            End If
        Else
            ' When Who can follow suit, a non-trump ace lead can't be beaten. When Who can't
            ' follow, holding any trump counts as a win. This HasStartSuit call has also just made
            ' 53 and 54 trumps when a trump suit is set, so holding either one is enough.
            If (HasStartSuit(Who)) Then
                If (Cards(StartCard).Rank = Ranks.Ace) Then
                    Return False
                End If
            Else
                'no start suit but are there trumps
                For c = 1 To 54
                    If (Cards(c).Position = Who) Then
                        If (Cards(c).btSuit = Trumps) Then
                            Return True
                        End If
                    End If
                Next
            End If
        End If
        ' Only same-suit cards are compared. High scans from card 1 upward and Low scans from 54
        ' downward, and each stops at the first card that beats the lead. If none does, the False
        ' default stands.
        Select Case HiLo
            Case HighLow.High

                For c = 1 To 54
                    If (Cards(c).Position = Who) Then
                        If (Cards(c).btSuit = StartSuit) Then
                            If (Cards(c).ValueHigh > Cards(StartCard).ValueHigh) Then
                                Return True

                                Exit For
                            End If
                        End If

                    End If

                Next

            Case HighLow.Low
                For c = 54 To 1 Step -1
                    If (Cards(c).Position = Who) Then
                        If (Cards(c).btSuit = StartSuit) Then
                            If (Cards(c).ValueLow > Cards(StartCard).ValueLow) Then
                                Return True

                                Exit For
                            End If
                        End If

                    End If
                Next

        End Select

    End Function

    ''' <summary>
    ''' Returns the index of a card of TheSuit held by Who, using the 13-index suit blocks: diamonds
    ''' 1–13, clubs 14–26, hearts 27–39, spades 40–52. If no card of the suit is held, it falls back
    ''' to 53 and then 54, and it returns 0 when Who holds none of these. NoSuit skips straight to
    ''' that fallback.
    ''' </summary>
    Private Function LowestCardSuit(TheSuit As Suits, Who As WH, HighOrLow As HighLow) As Integer
        Dim c As Integer
        LowestCardSuit = 0

        Select Case HighOrLow
            ' High returns the lowest held index in the block; holding clubs 16 and 20 gives 16.
            Case HighLow.High
                If (TheSuit = Suits.Diamonds) Then
                    For c = 1 To 13
                        If (Cards(c).Position = Who) Then
                            Return c
                        End If
                    Next
                Else
                    If (TheSuit = Suits.Clubs) Then
                        For c = 14 To 26
                            If (Cards(c).Position = Who) Then
                                Return c
                            End If
                        Next
                    Else
                        If (TheSuit = Suits.Hearts) Then
                            For c = 27 To 39
                                If (Cards(c).Position = Who) Then
                                    Return c
                                End If
                            Next
                        Else
                            If (TheSuit = Suits.Spades) Then
                                For c = 40 To 52
                                    If (Cards(c).Position = Who) Then
                                        Return c
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
                If (Cards(53).Position = Who) Then
                    Return 53
                Else
                    If (Cards(54).Position = Who) Then
                        Return 54
                    End If
                End If

            ' Low scans the block's first twelve indices from the top down and checks the block's
            ' last index only after them. Holding hearts 28, 35 and 39 gives 35; holding only 39
            ' gives 39.
            Case HighLow.Low
                If (TheSuit = Suits.Diamonds) Then
                    For c = 12 To 1 Step -1
                        If (Cards(c).Position = Who) Then
                            Return c
                        End If
                    Next
                    If (Cards(13).Position = Who) Then
                        Return 13
                    End If
                Else
                    If (TheSuit = Suits.Clubs) Then
                        For c = 25 To 14 Step -1
                            If (Cards(c).Position = Who) Then
                                Return c
                            End If
                        Next
                        If (Cards(26).Position = Who) Then
                            Return 26
                        End If
                    Else
                        If (TheSuit = Suits.Hearts) Then
                            For c = 38 To 27 Step -1
                                If (Cards(c).Position = Who) Then
                                    Return c
                                End If
                            Next
                            If (Cards(39).Position = Who) Then
                                Return 39
                            End If
                        Else
                            If (TheSuit = Suits.Spades) Then
                                For c = 51 To 40 Step -1
                                    If (Cards(c).Position = Who) Then
                                        Return c
                                    End If
                                Next

                            End If
                        End If
                    End If

                End If
                ' For spades, the block's last card, 52, is checked here after the scan, so spades
                ' keep the same order as the other suits before the 53 and 54 fallback.
                If (TheSuit = Suits.Spades And Cards(52).Position = Who) Then
                    Return 52
                Else
                    If (Cards(53).Position = Who) Then
                        Return 53
                    Else
                        If (Cards(54).Position = Who) Then
                            Return 54
                        End If
                    End If

                End If
        End Select

    End Function

End Class
