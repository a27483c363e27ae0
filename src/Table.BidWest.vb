' Decides West's automatic bid: after two early pass checks it scores each suit of West's and
' East's hands with HandValueLow and HandValueHigh, then tries low and high play for diamonds,
' clubs, hearts and spades in turn, and announces the first candidate that qualifies through
' AnnounceBidWest, setting Low(2) or High(2) to match. For each candidate, West's score picks a
' tier, the entries Bid(1), Bid(3) and Bid(4) decide whether that tier is still open, and East's
' score for the same suit and direction raises the bid by one level. If nothing qualifies, West
' passes, unless DealerBids is set and West is Dealer, in which case a three-level high bid is
' forced. The method reads and writes the shared form state Bid, Low, High, Trumps and DelayMs,
' and every path ends in exactly one announcement.
Partial Public Class Table
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; all input comes from the hands in WH and the Bid
    ''' array, and the decision is reported only through the Announce calls.
    ''' </summary>
    Private Sub ActionBidWest()
        ' The names follow one pattern: a leading W marks West's hand and no W marks East's, then
        ' comes the suit initial (D, C, H, S), then H or L for the HandValueHigh or HandValueLow
        ' score.
        Dim DHValue, CHValue, HHValue, SHValue As Integer
        Dim DLValue, CLValue, HLValue, SLValue As Integer
        Dim WDHValue, WCHValue, WHHValue, WSHValue As Integer
        Dim WDLValue, WCLValue, WHLValue, WSLValue As Integer

        ' Any value of 5 or more in Bid(4) ends West's turn with a pass before any hand is scored,
        ' and DelayMs is left as it was.
        If Bid(4) >= 5 Then
            AnnouncePass(WH.WHand)
            Exit Sub
        End If

        ' With Trumps at Suits.NoSuit West passes before scoring; this check comes first, so it
        ' also wins over the DealerBids branch at the end.
        If Trumps = Suits.NoSuit Then
            AnnouncePass(WH.WHand)
            Exit Sub
        End If

        ' Every path past the two early checks starts with DelayMs at 1000; only the final pass
        ' branches replace it with My.Settings.Speed, so any bid announced here, including the
        ' forced dealer bid, keeps 1000.
        DelayMs = 1000

        ' These zero assignments are all overwritten by the scoring calls below before any value
        ' is read.
        WDHValue = 0
        WDLValue = 0
        WCHValue = 0
        WCLValue = 0
        WHHValue = 0
        WHLValue = 0
        WSHValue = 0
        WSLValue = 0

        DHValue = 0
        DLValue = 0
        CHValue = 0
        CLValue = 0
        HHValue = 0
        HLValue = 0
        SHValue = 0
        SLValue = 0

        ' EHand
        DLValue = HandValueLow(WH.EHand, Suits.Diamonds)
        CLValue = HandValueLow(WH.EHand, Suits.Clubs)
        HLValue = HandValueLow(WH.EHand, Suits.Hearts)
        SLValue = HandValueLow(WH.EHand, Suits.Spades)

        ' East's scores are read only after a West score has picked a suit and tier; they choose
        ' between the two levels that tier offers and never decide whether West bids at all.
        DHValue = HandValueHigh(WH.EHand, Suits.Diamonds)
        CHValue = HandValueHigh(WH.EHand, Suits.Clubs)
        HHValue = HandValueHigh(WH.EHand, Suits.Hearts)
        SHValue = HandValueHigh(WH.EHand, Suits.Spades)

        ' WHand
        WDLValue = HandValueLow(WH.WHand, Suits.Diamonds)
        WCLValue = HandValueLow(WH.WHand, Suits.Clubs)
        WHLValue = HandValueLow(WH.WHand, Suits.Hearts)
        WSLValue = HandValueLow(WH.WHand, Suits.Spades)

        ' West's eight scores alone decide which suit, direction and tier are tried in the blocks
        ' that follow.
        WDHValue = HandValueHigh(WH.WHand, Suits.Diamonds)
        WCHValue = HandValueHigh(WH.WHand, Suits.Clubs)
        WHHValue = HandValueHigh(WH.WHand, Suits.Hearts)
        WSHValue = HandValueHigh(WH.WHand, Suits.Spades)

        ' A candidate is tried only if its score is strictly above the other three suits' scores
        ' of the same kind. If two suits tie for the top score, this block is skipped, and if
        ' every candidate is ruled out this way, control reaches the dealer logic at the end.
        If WDLValue > WCLValue And WDLValue > WHLValue And WDLValue > WSLValue Then ' WHand diamonds
            ' The second test compares the diamond low score with all four high scores, so
            ' diamonds low is tried only when it beats every other West score.
            If WDLValue > WDHValue And WDLValue > WCHValue And WDLValue > WHHValue And WDLValue > WSHValue Then
                ' Tiers run from 200 down to 120, and a failed Bid check falls through to the next
                ' lower tier. For example, WDLValue 210 with Bid(3) = 6 fails every tier, because
                ' the tiers need Bid values below 6, below 5, below 4 or all zero, and control
                ' moves on to the diamond high block.
                If WDLValue >= 200 Then
                    ' This tier is open only when Bid(1), Bid(3) and Bid(4) are all at most 5,
                    ' which already rules out 7 for each of them.
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        ' The flag is set before the announcement in each winning branch, so it is
                        ' already true when AnnounceBidWest runs.
                        Low(2) = True
                        ' An East diamond low score of 100 or more lifts the bid from 6 to 7:
                        ' DLValue 100 bids 7, and DLValue 99 bids 6.
                        If DLValue >= 100 Then
                            AnnounceBidWest(7, Suits.Diamonds, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(6, Suits.Diamonds, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                ' Reached when WDLValue is 190 to 199, or when it is 200 or more but the 200
                ' tier's Bid check failed; this tier needs every Bid value below 5 and offers 6 or
                ' 5.
                If WDLValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        Low(2) = True
                        If DLValue >= 100 Then
                            AnnounceBidWest(6, Suits.Diamonds, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(5, Suits.Diamonds, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                ' The 150 tier needs all three Bid values below 4 and offers 5 or 4, again split
                ' by East's score at 100.
                If WDLValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        Low(2) = True
                        If DLValue >= 100 Then
                            AnnounceBidWest(5, Suits.Diamonds, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(4, Suits.Diamonds, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                ' The lowest tier bids only into an untouched auction, with Bid(1), Bid(3) and
                ' Bid(4) all zero, and uses a lower East threshold of 80 to choose between 4 and
                ' 3.
                If WDLValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        Low(2) = True
                        If DLValue >= 80 Then
                            AnnounceBidWest(4, Suits.Diamonds, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(3, Suits.Diamonds, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Diamonds high repeats the same ladder with HighPlay and High(2), and is reached only if
        ' diamonds low did not announce.
        If WDHValue > WCHValue And WDHValue > WHHValue And WDHValue > WSHValue Then
            ' The second test compares WDHValue with West's diamond, heart and spade low scores.
            If WDHValue > WDLValue And WDHValue > WHLValue And WDHValue > WSLValue Then
                If WDHValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        High(2) = True
                        If DHValue >= 100 Then
                            AnnounceBidWest(7, Suits.Diamonds, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(6, Suits.Diamonds, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WDHValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        High(2) = True
                        If DHValue >= 100 Then
                            AnnounceBidWest(6, Suits.Diamonds, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(5, Suits.Diamonds, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WDHValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        High(2) = True
                        If DHValue >= 100 Then
                            AnnounceBidWest(5, Suits.Diamonds, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(4, Suits.Diamonds, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WDHValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        High(2) = True
                        If DHValue >= 80 Then
                            AnnounceBidWest(4, Suits.Diamonds, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(3, Suits.Diamonds, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' WHand clubs
        If WCLValue > WDLValue And WCLValue > WHLValue And WCLValue > WSLValue Then
            ' The clubs, hearts and spades blocks repeat the same four-tier ladder; only the suit,
            ' the scores compared and the East threshold in the 120 tier differ.
            If WCLValue > WCHValue And WCLValue > WHHValue And WCLValue > WSHValue Then
                If WCLValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        Low(2) = True
                        If CLValue >= 100 Then
                            AnnounceBidWest(7, Suits.Clubs, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(6, Suits.Clubs, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCLValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        Low(2) = True
                        If CLValue >= 100 Then
                            AnnounceBidWest(6, Suits.Clubs, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(5, Suits.Clubs, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCLValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        Low(2) = True
                        If CLValue >= 100 Then
                            AnnounceBidWest(5, Suits.Clubs, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(4, Suits.Clubs, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCLValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        Low(2) = True
                        ' In the clubs low 120 tier, East needs 90 rather than 80 to lift the bid
                        ' to 4.
                        If CLValue >= 90 Then
                            AnnounceBidWest(4, Suits.Clubs, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(3, Suits.Clubs, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        If WCHValue > WDHValue And WCHValue > WHHValue And WCHValue > WSHValue Then
            ' The second test compares WCHValue with West's diamond, heart and spade low scores.
            If WCHValue > WDLValue And WCHValue > WHLValue And WCHValue > WSLValue Then
                If WCHValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        High(2) = True
                        If CHValue >= 100 Then
                            AnnounceBidWest(7, Suits.Clubs, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(6, Suits.Clubs, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCHValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        High(2) = True
                        If CHValue >= 100 Then
                            AnnounceBidWest(6, Suits.Clubs, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(5, Suits.Clubs, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCHValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        High(2) = True
                        If CHValue >= 100 Then
                            AnnounceBidWest(5, Suits.Clubs, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(4, Suits.Clubs, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WCHValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        High(2) = True
                        ' In the clubs high 120 tier, East's threshold for the 4 bid is 85.
                        If CHValue >= 85 Then
                            AnnounceBidWest(4, Suits.Clubs, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(3, Suits.Clubs, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' WHand hearts
        If WHLValue > WDLValue And WHLValue > WCLValue And WHLValue > WSLValue Then
            ' As with diamonds low, hearts low must beat all four of West's high scores as well as
            ' the other low scores.
            If WHLValue > WDHValue And WHLValue > WCHValue And WHLValue > WHHValue And WHLValue > WSHValue Then
                If WHLValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        Low(2) = True
                        If HLValue >= 100 Then
                            AnnounceBidWest(7, Suits.Hearts, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(6, Suits.Hearts, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHLValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        Low(2) = True
                        If HLValue >= 100 Then
                            AnnounceBidWest(6, Suits.Hearts, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(5, Suits.Hearts, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHLValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        Low(2) = True
                        If HLValue >= 100 Then
                            AnnounceBidWest(5, Suits.Hearts, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(4, Suits.Hearts, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHLValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        Low(2) = True
                        If HLValue >= 80 Then
                            AnnounceBidWest(4, Suits.Hearts, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(3, Suits.Hearts, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        If WHHValue > WDHValue And WHHValue > WCHValue And WHHValue > WSHValue Then
            ' The second test compares WHHValue with West's diamond, club and spade low scores.
            If WHHValue > WDLValue And WHHValue > WCLValue And WHHValue > WSLValue Then
                If WHHValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        High(2) = True
                        If HHValue >= 100 Then
                            AnnounceBidWest(7, Suits.Hearts, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(6, Suits.Hearts, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHHValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        High(2) = True
                        If HHValue >= 100 Then
                            AnnounceBidWest(6, Suits.Hearts, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(5, Suits.Hearts, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHHValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        High(2) = True
                        If HHValue >= 100 Then
                            AnnounceBidWest(5, Suits.Hearts, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(4, Suits.Hearts, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WHHValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        High(2) = True
                        ' In the hearts high 120 tier, East needs 100 to lift the bid to 4.
                        If HHValue >= 100 Then
                            AnnounceBidWest(4, Suits.Hearts, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(3, Suits.Hearts, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' WHand spades
        If WSLValue > WDLValue And WSLValue > WCLValue And WSLValue > WHLValue Then
            ' Spades low is compared with West's spade, club and heart high scores; WDHValue takes
            ' no part in this test.
            If WSLValue > WSHValue And WSLValue > WCHValue And WSLValue > WHHValue Then
                If WSLValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        Low(2) = True
                        If SLValue >= 100 Then
                            AnnounceBidWest(7, Suits.Spades, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(6, Suits.Spades, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSLValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        Low(2) = True
                        If SLValue >= 100 Then
                            AnnounceBidWest(6, Suits.Spades, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(5, Suits.Spades, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSLValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        Low(2) = True
                        If SLValue >= 100 Then
                            AnnounceBidWest(5, Suits.Spades, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(4, Suits.Spades, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSLValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        Low(2) = True
                        ' East's spade low score must reach 180 here to lift the bid to 4; below
                        ' that the bid is 3.
                        If SLValue >= 180 Then
                            AnnounceBidWest(4, Suits.Spades, HighLow.LowPlay)
                        Else
                            AnnounceBidWest(3, Suits.Spades, HighLow.LowPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        If WSHValue > WDHValue And WSHValue > WCHValue And WSHValue > WHHValue Then
            ' The second test compares WSHValue with West's diamond, club and heart low scores.
            If WSHValue > WDLValue And WSHValue > WCLValue And WSHValue > WHLValue Then
                If WSHValue >= 200 Then
                    If Bid(1) < 6 And Bid(3) < 6 And Bid(4) < 6 And Bid(1) <> 7 And Bid(3) <> 7 And Bid(4) <> 7 Then
                        High(2) = True
                        If SHValue >= 100 Then
                            AnnounceBidWest(7, Suits.Spades, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(6, Suits.Spades, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSHValue >= 190 Then
                    If Bid(1) < 5 And Bid(3) < 5 And Bid(4) < 5 And Bid(1) <> 6 And Bid(3) <> 6 And Bid(4) <> 6 Then
                        High(2) = True
                        If SHValue >= 100 Then
                            AnnounceBidWest(6, Suits.Spades, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(5, Suits.Spades, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSHValue >= 150 Then
                    If Bid(1) < 4 And Bid(3) < 4 And Bid(4) < 4 And Bid(1) <> 5 And Bid(3) <> 5 And Bid(4) <> 5 Then
                        High(2) = True
                        If SHValue >= 100 Then
                            AnnounceBidWest(5, Suits.Spades, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(4, Suits.Spades, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
                If WSHValue >= 120 Then
                    If Bid(1) = 0 And Bid(3) = 0 And Bid(4) = 0 Then
                        High(2) = True
                        If SHValue >= 80 Then
                            AnnounceBidWest(4, Suits.Spades, HighLow.HighPlay)
                        Else
                            AnnounceBidWest(3, Suits.Spades, HighLow.HighPlay)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Reached only when no candidate announced: no score was strictly highest, every score was
        ' below 120, or the Bid checks closed every tier that the scores reached.
        If DealerBids = True Then
            ' The forced bid is made only when West is Dealer; otherwise DealerBids has no effect
            ' here and West passes.
            If Dealer = WH.WHand Then
                Dim SuitLoop As Suits = Suits.Diamonds
                Dim TopSuit As Suits
                ' The loop steps SuitLoop from Suits.Diamonds until it passes Suits.Spades; the
                ' call inside does not use SuitLoop, so TopSuit holds the result of the last call.
                Do Until SuitLoop > Suits.Spades
                    TopSuit = GetSuitWithHighestValueHigh(WH.WHand)
                    SuitLoop += 1
                Loop
                ' The chosen suit is written into the shared Trumps before the announcement,
                ' replacing its previous value.
                Trumps = TopSuit
                ' The forced bid is always 3 at HighPlay; unlike the ladder branches it leaves
                ' High(2) and Low(2) unchanged, and DelayMs stays at 1000.
                AnnounceBidWest(3, Trumps, HighLow.HighPlay)
            Else
                AnnouncePass(WH.WHand)
                ' DelayMs is reset only after AnnouncePass returns, so the pass itself runs while
                ' DelayMs is still 1000.
                DelayMs = My.Settings.Speed
            End If
        Else
            ' Without DealerBids, West passes whenever no candidate qualified, and DelayMs is
            ' restored the same way as in the non-dealer branch.
            AnnouncePass(WH.WHand)
            DelayMs = My.Settings.Speed
        End If

    End Sub
End Class
