' Chooses a bid or a pass for the WH.NHand seat. It works from Table state that the rest of the
' form shares: the Bid array of the other seats' bids, Trumps, Dealer, DealerBids and DelayMs.
' ActionBidNorth rates this hand and the partner's hand (WH.Phand) for each suit, in a low and a
' high direction, through HandValueLow and HandValueHigh. It then tries eight suit blocks in a
' fixed order. A block that fires sets the seat's Low or High flag and calls AnnounceBidNorth with
' a level and direction; if no block fires, a dealer may be forced to bid three, and any other
' seat passes.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every path through this method ends in one announcement, either AnnouncePass or
    ''' AnnounceBidNorth, followed by leaving the method.
    ''' </summary>
    Private Sub ActionBidNorth()
        ' Once Bid(1) has reached 5 the seat passes at once, before any rating is made and before
        ' DelayMs is touched, so the delay from the previous turn stays in force.
        If Bid(1) >= 5 Then AnnouncePass(WH.NHand) : Exit Sub
        ' A Trumps value of Suits.NoSuit also forces an immediate pass. Apart from this test,
        ' Trumps is read nowhere else here and is written only in the dealer branch at the end.
        If Trumps = Suits.NoSuit Then AnnouncePass(WH.NHand) : Exit Sub

        ' DelayMs stays at 1000 on every path that announces a bid; only the pass in the final
        ' branch sets it back to My.Settings.Speed.
        DelayMs = 1000

        ' The sixteen ratings start at zero and are all overwritten before use. Names without a P
        ' belong to this seat; names with a P belong to the partner.
        Dim HighDiam As Integer = 0
        Dim HighClub As Integer = 0
        Dim HighHeart As Integer = 0
        Dim HighSpade As Integer = 0
        Dim LowDiam As Integer = 0
        Dim LowClub As Integer = 0
        Dim LowHeart As Integer = 0
        Dim LowSpade As Integer = 0
        Dim PHighDiam As Integer = 0
        Dim PHighClub As Integer = 0
        Dim PHighHeart As Integer = 0
        Dim PHighSpade As Integer = 0
        Dim PLowDiam As Integer = 0
        Dim PLowClub As Integer = 0
        Dim PLowHeart As Integer = 0
        Dim PLowSpade As Integer = 0

        ' The partner's ratings never choose the suit, the direction or the tier. They only pick
        ' between the two levels a tier offers, one above the other.
        PLowDiam = HandValueLow(WH.Phand, Suits.Diamonds)
        PLowClub = HandValueLow(WH.Phand, Suits.Clubs)
        PLowHeart = HandValueLow(WH.Phand, Suits.Hearts)
        PLowSpade = HandValueLow(WH.Phand, Suits.Spades)
        PHighDiam = HandValueHigh(WH.Phand, Suits.Diamonds)
        PHighClub = HandValueHigh(WH.Phand, Suits.Clubs)
        PHighHeart = HandValueHigh(WH.Phand, Suits.Hearts)
        PHighSpade = HandValueHigh(WH.Phand, Suits.Spades)
        ' Only these eight ratings for this seat decide which block may open and which tier inside
        ' it is reached.
        LowDiam = HandValueLow(WH.NHand, Suits.Diamonds)
        LowClub = HandValueLow(WH.NHand, Suits.Clubs)
        LowHeart = HandValueLow(WH.NHand, Suits.Hearts)
        LowSpade = HandValueLow(WH.NHand, Suits.Spades)
        HighDiam = HandValueHigh(WH.NHand, Suits.Diamonds)
        HighClub = HandValueHigh(WH.NHand, Suits.Clubs)
        HighHeart = HandValueHigh(WH.NHand, Suits.Hearts)
        HighSpade = HandValueHigh(WH.NHand, Suits.Spades)

        ' Suit blocks run in a fixed order: diamonds low, diamonds high, clubs low, clubs high,
        ' then hearts and spades the same way. The first block that announces ends the method. A
        ' block opens only when its rating is strictly greater than every rating it is compared
        ' with, so a tie such as LowDiam = LowClub = 170 opens neither of those two blocks.
        If LowDiam > LowClub And LowDiam > LowHeart And LowDiam > LowSpade Then
            If LowDiam > HighDiam And LowDiam > HighClub And LowDiam > HighHeart And LowDiam > HighSpade Then

                ' Tiers run from strongest to weakest, and the first tier whose bid limits hold
                ' wins. Each tier needs every other seat's bid to stay below its own level, so a
                ' seat facing a high bid falls through all of them. With LowDiam = 210 and Bid(2)
                ' = 6, none of the four tiers fires and this block announces nothing.
                If LowDiam >= 200 Then
                    ' Bid(1), Bid(2) and Bid(4) are the other three seats, and index 3 is written
                    ' for this seat in Low and High. This tier fires only while every other bid is
                    ' below 6.
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        ' Low(3) is set only on a path that goes straight on to announce a
                        ' low-play bid. A block that falls through leaves both Low(3) and High(3)
                        ' as they were.
                        Low(3) = True
                        ' The partner's rating for the same suit and direction raises the bid by
                        ' one. With LowDiam = 205, no other bids and PLowDiam = 115 the seat
                        ' bids 7; with PLowDiam = 90 it bids 6.
                        If PLowDiam >= 110 Then AnnounceBidNorth(7, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' A failed 200 tier means some other bid is 6 or more, and that also fails this
                ' tier's test of below 5. So in practice this tier fires for ratings of 190 to
                ' 199. For example, LowDiam = 195, a highest other bid of 4 and PLowDiam = 120
                ' give a bid of 6.
                If LowDiam >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLowDiam >= 110 Then AnnounceBidNorth(6, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' The lower tiers demand lower opposing bids, so a strong hand blocked by a high
                ' bid is never rescued further down. LowDiam = 170 with a highest other bid of 3
                ' and PLowDiam = 95 bids 4; with PLowDiam = 100 it bids 5.
                If LowDiam >= 160 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLowDiam >= 100 Then AnnounceBidNorth(5, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' The weakest tier only opens an auction where Bid(1), Bid(2) and Bid(4) are all
                ' still 0. For example, LowDiam = 130 and PLowDiam = 100 give a bid of 3, because
                ' 100 is below 110.
                If LowDiam >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLowDiam >= 110 Then AnnounceBidNorth(4, Suits.Diamonds, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Diamonds, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The high-diamond block is still tried when the low-diamond block did not announce, even
        ' if its rating test passed and no tier fired.
        If HighDiam > HighClub And HighDiam > HighHeart And HighDiam > HighSpade Then
            ' HighDiam is compared here with LowDiam, LowHeart and LowSpade; LowClub takes no part
            ' in this comparison.
            If HighDiam > LowDiam And HighDiam > LowHeart And HighDiam > LowSpade Then

                ' The partner thresholds differ from block to block and from tier to tier: here
                ' the raise to 7 needs PHighDiam of 100. For example, HighDiam = 200, no bid of 6
                ' or more, and PHighDiam = 100 give 7 diamonds high.
                If HighDiam >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHighDiam >= 100 Then AnnounceBidNorth(7, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighDiam >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHighDiam >= 110 Then AnnounceBidNorth(6, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighDiam >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHighDiam >= 110 Then AnnounceBidNorth(5, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                ' HighDiam = 125 with no bids and PHighDiam = 85 gives 4 diamonds high, because 85
                ' reaches the threshold of 80.
                If HighDiam >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHighDiam >= 80 Then AnnounceBidNorth(4, Suits.Diamonds, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Diamonds, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' LowClub is compared with the other low ratings and with HighClub, HighHeart and
        ' HighSpade; HighDiam takes no part here.
        If LowClub > LowDiam And LowClub > LowHeart And LowClub > LowSpade Then
            If LowClub > HighClub And LowClub > HighHeart And LowClub > HighSpade Then

                If LowClub >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLowClub >= 100 Then AnnounceBidNorth(7, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowClub >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLowClub >= 100 Then AnnounceBidNorth(6, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                ' The third tier starts at 150 in this block but at 160 in the low-diamond block.
                ' A LowClub of 155 can therefore fire here, where a LowDiam of 155 would drop to
                ' the 120 tier.
                If LowClub >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLowClub >= 110 Then AnnounceBidNorth(5, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowClub >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLowClub >= 80 Then AnnounceBidNorth(4, Suits.Clubs, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Clubs, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' For example, HighClub = 155, all other bids 0 and PHighClub = 105 miss the 200 and 190
        ' tiers and fire the 150 tier. Since 105 reaches 100, the seat bids 5 clubs high.
        If HighClub > HighDiam And HighClub > HighHeart And HighClub > HighSpade Then
            If HighClub > LowDiam And HighClub > LowHeart And HighClub > LowSpade Then

                If HighClub >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHighClub >= 110 Then AnnounceBidNorth(7, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighClub >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHighClub >= 110 Then AnnounceBidNorth(6, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighClub >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHighClub >= 100 Then AnnounceBidNorth(5, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighClub >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHighClub >= 80 Then AnnounceBidNorth(4, Suits.Clubs, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Clubs, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The low-heart block is the only low block that compares with all four high ratings.
        If LowHeart > LowDiam And LowHeart > LowClub And LowHeart > LowSpade Then
            If LowHeart > HighDiam And LowHeart > HighClub And LowHeart > HighHeart And LowHeart > HighSpade Then

                If LowHeart >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLowHeart >= 110 Then AnnounceBidNorth(7, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowHeart >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLowHeart >= 110 Then AnnounceBidNorth(6, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowHeart >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLowHeart >= 110 Then AnnounceBidNorth(5, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowHeart >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLowHeart >= 80 Then AnnounceBidNorth(4, Suits.Hearts, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Hearts, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        ' HighHeart is compared with LowDiam, LowClub and LowSpade; LowHeart takes no part here.
        If HighHeart > HighDiam And HighHeart > HighClub And HighHeart > HighSpade Then
            If HighHeart > LowDiam And HighHeart > LowClub And HighHeart > LowSpade Then

                If HighHeart >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHighHeart >= 110 Then AnnounceBidNorth(7, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighHeart >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHighHeart >= 110 Then AnnounceBidNorth(6, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighHeart >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHighHeart >= 110 Then AnnounceBidNorth(5, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighHeart >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        ' The partner threshold in this tier is 90, not the 80 used by the other
                        ' high blocks. PHighHeart = 85 therefore gives a bid of 3 hearts high.
                        If PHighHeart >= 90 Then AnnounceBidNorth(4, Suits.Hearts, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Hearts, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        ' This is reached only when no earlier block announced. LowSpade is compared with
        ' HighSpade, HighClub and HighHeart.
        If LowSpade > LowDiam And LowSpade > LowClub And LowSpade > LowHeart Then
            If LowSpade > HighSpade And LowSpade > HighClub And LowSpade > HighHeart Then

                If LowSpade >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        Low(3) = True
                        If PLowSpade >= 100 Then AnnounceBidNorth(7, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(6, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowSpade >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        Low(3) = True
                        If PLowSpade >= 110 Then AnnounceBidNorth(6, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(5, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowSpade >= 150 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        Low(3) = True
                        If PLowSpade >= 110 Then AnnounceBidNorth(5, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(4, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If
                If LowSpade >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        Low(3) = True
                        If PLowSpade >= 80 Then AnnounceBidNorth(4, Suits.Spades, HighLow.LowPlay) Else AnnounceBidNorth(3, Suits.Spades, HighLow.LowPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If
        ' This is the last suit block. If it does not announce, control goes on to the dealer test
        ' below. HighSpade is compared with LowDiam, LowClub and LowHeart.
        If HighSpade > HighDiam And HighSpade > HighClub And HighSpade > HighHeart Then
            If HighSpade > LowDiam And HighSpade > LowClub And HighSpade > LowHeart Then

                If HighSpade >= 200 Then
                    If Bid(1) < 6 And Bid(2) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(2) <> 7 And Bid(4) <> 7 Then
                        High(3) = True
                        If PHighSpade >= 110 Then AnnounceBidNorth(7, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(6, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighSpade >= 190 Then
                    If Bid(1) < 5 And Bid(2) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(2) <> 6 And Bid(4) <> 6 Then
                        High(3) = True
                        If PHighSpade >= 110 Then AnnounceBidNorth(6, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(5, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                ' This tier starts at 160. For example, HighSpade = 155 with Bid(2) = 2 skips this
                ' tier and also fails the 120 tier, because that tier needs every other bid to be
                ' 0. The block then ends without announcing.
                If HighSpade >= 160 Then
                    If Bid(1) < 4 And Bid(2) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(2) <> 5 And Bid(4) <> 5 Then
                        High(3) = True
                        If PHighSpade >= 110 Then AnnounceBidNorth(5, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(4, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If
                If HighSpade >= 120 Then
                    If Bid(1) = 0 And Bid(2) = 0 And Bid(4) = 0 Then
                        High(3) = True
                        If PHighSpade >= 80 Then AnnounceBidNorth(4, Suits.Spades, HighLow.HighPlay) Else AnnounceBidNorth(3, Suits.Spades, HighLow.HighPlay)
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' This is reached only when no suit block announced. When DealerBids is set and this seat
        ' is the dealer, the seat never passes here.
        If DealerBids And Dealer = WH.NHand Then
            Dim BestSuit As Suits
            ' BestSuit ends as the result of GetSuitWithHighestValueHigh for this seat's hand; the
            ' loop variable is not passed to that call.
            For s As Suits = Suits.Diamonds To Suits.Spades
                BestSuit = GetSuitWithHighestValueHigh(WH.NHand)
            Next
            ' Trumps is overwritten with the chosen suit before the announcement. The 3-level bid
            ' below is made in that suit.
            Trumps = BestSuit
            ' The forced bid is always level 3 in high play, whatever the ratings or the other
            ' seats' bids. High(3) is not set on this path, unlike in the blocks above.
            AnnounceBidNorth(3, Trumps, HighLow.HighPlay)
        Else
            ' A pass here follows ratings that opened no tier, or opposing bids too high for every
            ' tier that the hand reached.
            AnnouncePass(WH.NHand)
            ' Only this pass restores the normal delay from the settings; every announced bid
            ' leaves DelayMs at 1000.
            DelayMs = My.Settings.Speed
        End If
    End Sub

End Class
