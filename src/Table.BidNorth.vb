Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub ActionBidNorth()
        ' A bid of 5 or more by seat 1 ends the turn with a pass before any hand is rated. Bid(2)
        ' and Bid(4) are not checked here and are left to the tier limits.
        If Bid(1) >= 5 Then AnnouncePass(WH.NHand) : Exit Sub
        ' When Trumps holds Suits.NoSuit the seat passes at once, even as dealer, so the forced
        ' dealer bid at the end is not reached in that case.
        If Trumps = Suits.NoSuit Then AnnouncePass(WH.NHand) : Exit Sub

        ' Set only after the two early passes, so those passes keep whatever DelayMs held before.
        ' A bid keeps this 1000 ms value, while the pass at the end sets it to My.Settings.Speed.
        DelayMs = 1000

        Dim HignDiam As Integer = 0
        Dim HignClub As Integer = 0
        Dim HignHeart As Integer = 0
        Dim HignSpade As Integer = 0
        Dim LignDiam As Integer = 0
        Dim LignClub As Integer = 0
        Dim LignHeart As Integer = 0
        Dim LignSpade As Integer = 0
        Dim PHignDiam As Integer = 0
        Dim PHignClub As Integer = 0
        Dim PHignHeart As Integer = 0
        Dim PHignSpade As Integer = 0
        Dim PLignDiam As Integer = 0
        Dim PLignClub As Integer = 0
        Dim PLignHeart As Integer = 0
        Dim PLignSpade As Integer = 0

        ' Partner ratings are taken for all four suits up front, but they only decide the one-step
        ' raise inside a chosen tier. The seat's own ratings pick the suit and the tier.
        PLignDiam = HandValueLow(WH.Phand, Suits.Diamonds)
        PLignClub = HandValueLow(WH.Phand, Suits.Clubs)
        PLignHeart = HandValueLow(WH.Phand, Suits.Hearts)
        PLignSpade = HandValueLow(WH.Phand, Suits.Spades)
        PHignDiam = HandValueHigh(WH.Phand, Suits.Diamonds)
        PHignClub = HandValueHigh(WH.Phand, Suits.Clubs)
        PHignHeart = HandValueHigh(WH.Phand, Suits.Hearts)
        PHignSpade = HandValueHigh(WH.Phand, Suits.Spades)
        LignDiam = HandValueLow(WH.NHand, Suits.Diamonds)
        LignClub = HandValueLow(WH.NHand, Suits.Clubs)
        LignHeart = HandValueLow(WH.NHand, Suits.Hearts)
        LignSpade = HandValueLow(WH.NHand, Suits.Spades)
        HignDiam = HandValueHigh(WH.NHand, Suits.Diamonds)
        HignClub = HandValueHigh(WH.NHand, Suits.Clubs)
        HignHeart = HandValueHigh(WH.NHand, Suits.Hearts)
        HignSpade = HandValueHigh(WH.NHand, Suits.Spades)

        ' Suit blocks run in a fixed order: diamonds low, diamonds high, clubs low, clubs high,
        ' then hearts and spades the same way. The first block that announces ends the method. A
        ' block opens only when its rating is strictly greater than every rating it is compared
        ' with, so a tie such as LignDiam = LignClub = 170 opens neither of those two blocks.
        If LignDiam > LignClub And LignDiam > LignHeart And LignDiam > LignSpade Then
            If LignDiam > HignDiam And LignDiam > HignClub And LignDiam > HignHeart And LignDiam > HignSpade Then

                ' Tiers run from strongest to weakest, and the first tier whose bid limits hold
                ' wins. Each tier needs every other seat's bid to stay below its own level, so a
                ' seat facing a high bid falls through all of them. With LignDiam = 210 and Bid(2)
                ' = 6, none of the four tiers fires and this block announces nothing.
                If LignDiam >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        ' Index 3 is this seat's entry in Low and High, while Bid(1), Bid(2) and
                        ' Bid(4) are the other seats checked in every tier. The flag is set before
                        ' AnnounceBidNorth is called, so it is already in place while the
                        ' announcement runs.
                        Low(3) = True
                        ' The partner's rating for the same suit and direction raises the bid by
                        ' one. With LignDiam = 205, no other bids and PLignDiam = 115 the seat
                        ' bids 7; with PLignDiam = 90 it bids 6.
                        If PLignDiam >= 110 Then AnnounceBidNorth(7, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' Hands rated 190 to 199 land here. A hand rated 200 or more also reaches this
                ' tier when the tier above was blocked, but a bid of 6 or more blocks this tier as
                ' well.
                If LignDiam >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLignDiam >= 110 Then AnnounceBidNorth(6, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignDiam >= 160 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLignDiam >= 100 Then AnnounceBidNorth(5, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' The weakest tier only opens the bidding. It needs Bid(1), Bid(2) and Bid(4) all
                ' to be 0, so any earlier bid sends a hand below the tiers above toward a pass.
                If LignDiam >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLignDiam >= 110 Then AnnounceBidNorth(4, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        If HignDiam > HignClub And HignDiam > HignHeart And HignDiam > HignSpade Then
            If HignDiam > LignDiam And HignDiam > LignHeart And HignDiam > LignSpade Then

                If HignDiam >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHignDiam >= 100 Then AnnounceBidNorth(7, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignDiam >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHignDiam >= 110 Then AnnounceBidNorth(6, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                ' Thresholds differ by suit and direction. This tier starts at 150 while the
                ' matching low-diamond tier starts at 160, and the partner raise thresholds range
                ' from 80 to 110.
                If HignDiam >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHignDiam >= 110 Then AnnounceBidNorth(5, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignDiam >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHignDiam >= 80 Then AnnounceBidNorth(4, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        If LignClub > LignDiam And LignClub > LignHeart And LignClub > LignSpade Then
            If LignClub > HignClub And LignClub > HignHeart And LignClub > HignSpade Then

                If LignClub >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLignClub >= 100 Then AnnounceBidNorth(7, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignClub >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLignClub >= 100 Then AnnounceBidNorth(6, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignClub >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLignClub >= 110 Then AnnounceBidNorth(5, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignClub >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLignClub >= 80 Then AnnounceBidNorth(4, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        If HignClub > HignDiam And HignClub > HignHeart And HignClub > HignSpade Then
            If HignClub > LignDiam And HignClub > LignHeart And HignClub > LignSpade Then

                If HignClub >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHignClub >= 110 Then AnnounceBidNorth(7, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignClub >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHignClub >= 110 Then AnnounceBidNorth(6, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignClub >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHignClub >= 100 Then AnnounceBidNorth(5, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignClub >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHignClub >= 80 Then AnnounceBidNorth(4, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        If LignHeart > LignDiam And LignHeart > LignClub And LignHeart > LignSpade Then
            If LignHeart > HignDiam And LignHeart > HignClub And LignHeart > HignHeart And LignHeart > HignSpade Then

                If LignHeart >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLignHeart >= 110 Then AnnounceBidNorth(7, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignHeart >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLignHeart >= 110 Then AnnounceBidNorth(6, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignHeart >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLignHeart >= 110 Then AnnounceBidNorth(5, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignHeart >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLignHeart >= 80 Then AnnounceBidNorth(4, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        If HignHeart > HignDiam And HignHeart > HignClub And HignHeart > HignSpade Then
            If HignHeart > LignDiam And HignHeart > LignClub And HignHeart > LignSpade Then

                If HignHeart >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHignHeart >= 110 Then AnnounceBidNorth(7, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignHeart >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHignHeart >= 110 Then AnnounceBidNorth(6, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignHeart >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHignHeart >= 110 Then AnnounceBidNorth(5, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignHeart >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHignHeart >= 90 Then AnnounceBidNorth(4, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        If LignSpade > LignDiam And LignSpade > LignClub And LignSpade > LignHeart Then
            If LignSpade > HignSpade And LignSpade > HignClub And LignSpade > HignHeart Then

                If LignSpade >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLignSpade >= 100 Then AnnounceBidNorth(7, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignSpade >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLignSpade >= 110 Then AnnounceBidNorth(6, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignSpade >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLignSpade >= 110 Then AnnounceBidNorth(5, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LignSpade >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLignSpade >= 80 Then AnnounceBidNorth(4, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        If HignSpade > HignDiam And HignSpade > HignClub And HignSpade > HignHeart Then
            If HignSpade > LignDiam And HignSpade > LignClub And HignSpade > LignHeart Then

                If HignSpade >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHignSpade >= 110 Then AnnounceBidNorth(7, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignSpade >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHignSpade >= 110 Then AnnounceBidNorth(6, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignSpade >= 160 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHignSpade >= 110 Then AnnounceBidNorth(5, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HignSpade >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHignSpade >= 80 Then AnnounceBidNorth(4, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' Reached only when no suit block announced a bid. When DealerBids is on and this seat is
        ' the dealer, it cannot pass. It bids 3 at high play in the suit from
        ' GetSuitWithHighestValueHigh and does not look at the other seats' bids. Otherwise it
        ' passes.
        If DealerBids And Dealer = WH.NHand Then
            Dim BestSuit As Suits
            For s As Suits = Suits.Diamonds To Suits.Spades
                BestSuit = GetSuitWithHighestValueHigh(WH.NHand)
            Next
            ' Trumps is overwritten with the chosen suit before the announcement, so the forced
            ' bid names that suit.
            Trumps = BestSuit
            AnnounceBidNorth(3, Trumps, HighLow.HighPlay)
        Else
            AnnouncePass(WH.NHand)
            DelayMs = My.Settings.Speed
        End If
    End Sub

End Class
