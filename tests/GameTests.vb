''' <summary>
''' Runs the game's own routines and controls on the UI thread, one rule per test: the draw for
''' dealer and the deal, the bid box, computer bids, discarding into the kitty, following suit,
''' winning tricks, computer card choice and scoring. Tests begin with NoGame, place exact cards
''' with Give and the C index, then click the table's controls or call a routine by name through
''' Run. Routines that would keep playing are started with Playing set and a StopWhen condition, and
''' Stopped reports whether that run ended in GameStopped. Messages shown are read back from
''' Captions.
''' </summary>
Public Class GameTests

    ' The card of a suit (Diamonds 1 ... Spades 4) and rank (2 ... 14 the ace).
    Private Shared Function C(ByVal TheSuit As Suits, ByVal Rank As Integer) As Integer
        ' Cards run in blocks of 13 per suit starting at the two, so C(Suits.Hearts, 14) is 2 * 13
        ' + 14 - 1 = 39, the ace of hearts, and C(Suits.Spades, 2) is 3 * 13 + 2 - 1 = 40.
        Return (TheSuit - 1) * 13 + Rank - 1
    End Function

    ''' <summary>
    ''' Returns True only when running the named routine throws GameStopped; a normal return gives
    ''' False, and any other exception reaches the test.
    ''' </summary>
    Private Shared Function Stopped(ByVal Routine As String, ByVal ParamArray Args() As Object) As Boolean
        Try
            Run(Routine, Args)
        Catch ex As GameStopped
            Return True
        End Try
        Return False
    End Function

    <Fact>
    Public Sub NewGameIsRefusedWhileAGameIsOn()
        OnUi(Sub()
                 NoGame()
                 GameStarted = True
                 ' With GameStarted set by hand the menu item must only ask to finish the game and
                 ' deal nothing, so the player's hand stays empty.
                 TheTable().NewGameToolStripMenuItem.PerformClick()
                 Assert.Equal("Finish Game", Captions.Last())
                 Assert.Equal(0, Held(WH.Phand))
             End Sub)
    End Sub

    <Fact>
    Public Sub NewGameDrawsForDealerDealsTwelveEachAndSixToTheKittyAndPassesTheDealOn()
        OnUi(Sub()
                 NoGame()
                 Dim T = TheTable()
                 Dim DrawnDealer As WH = 0, DealerShown = False
                 Playing = True
                 ' While the dealer is being drawn and the next-hand button shows, this records
                 ' the drawn seat and whether its dealer label is visible; the labels are indexed
                 ' Dealer - 1 because the seats start at 1, and the run stops once the bid box
                 ' appears.
                 StopWhen = Function()
                                If GettingDealer AndAlso T.BtnNextHand.Visible Then
                                    DrawnDealer = Dealer
                                    DealerShown = {T.LblDealerP, T.LblDealerW, T.LblDealerN, T.LblDealerE}(Dealer - 1).Visible
                                End If
                                Return T.GroupBoxBid.Visible
                            End Function
                 Assert.True(Stopped("NewGameToolStripMenuItem_Click", Nothing, EventArgs.Empty))
                 Assert.True(DealerShown)
                 Assert.Equal(DrawnDealer, Dealer)
                 ' The first to play sits after the dealer, wrapping with Mod: a dealer in seat 4
                 ' gives 4 Mod 4 + 1 = 1, the player, and seat 3 gives 4, East.
                 Assert.Equal(CType(Dealer Mod 4 + 1, WH), WhoStarts)
                 ' Twelve to each of four seats and six to the kitty accounts for all 54 cards.
                 Assert.Equal({12, 12, 12, 12, 6}, {Held(WH.Phand), Held(WH.WHand), Held(WH.NHand), Held(WH.EHand), Held(WH.Kitty)})
                 Dim South = Enumerable.Range(1, 54).Where(Function(i) Cards(i).Position = WH.Phand).ToList()
                 Assert.All(South, Sub(i) Assert.Same(Cards(i).Img, CDs(i).Image))
                 ' The player's cards sorted by number match them sorted by left edge, so the hand
                 ' is laid out left to right in card order.
                 Assert.Equal(South, South.OrderBy(Function(i) CDs(i).Left))

                 ' Hiding the bid box lets the next StopWhen fire at the following deal, whose
                 ' dealer is one seat on from the drawn one, wrapping the same way.
                 T.GroupBoxBid.Visible = False
                 Playing = True
                 StopWhen = Function() T.GroupBoxBid.Visible
                 Assert.True(Stopped("DealNewRound"))
                 Assert.Equal(CType(DrawnDealer Mod 4 + 1, WH), Dealer)
                 Assert.Equal({12, 12, 12, 12, 6}, {Held(WH.Phand), Held(WH.WHand), Held(WH.NHand), Held(WH.EHand), Held(WH.Kitty)})
             End Sub)
    End Sub

    <Fact>
    Public Sub BidBoxRefusesIncompleteAndTooLowBidsAndPassLeavesTheOtherBids()
        OnUi(Sub()
                 NoGame()
                 Dim T = TheTable()
                 ' West already holds four High in hearts, so the player's four High in spades is
                 ' not higher and is refused.
                 Bid(2) = 4 : High(2) = True : TempTrumps(2) = Suits.Hearts
                 T.GroupBoxBid.Visible = True
                 ' Go refuses with no buttons chosen and again with only a number, and CarryOn
                 ' stays False both times.
                 T.BtnGo.PerformClick()
                 Assert.Equal("Correct number buttons not checked", Captions.Last())
                 Assert.False(CarryOn)
                 Choose("BtnBid3")
                 T.BtnGo.PerformClick()
                 Assert.Equal("Correct number buttons not checked", Captions.Last())
                 T.BtnReset.PerformClick()
                 For Each Name In {"BtnBid4", "BtnHigh", "RBSpades"}
                     Choose(Name)
                 Next
                 T.BtnGo.PerformClick()
                 Assert.Equal("Pass or Higher bid needed.", Captions.Last())
                 ' The refused bid leaves the player at 0 and West at 4.
                 Assert.Equal({0, 4}, {Bid(1), Bid(2)})
                 Assert.False(CarryOn)
                 T.BtnReset.PerformClick()
                 Choose("RBPass")
                 T.BtnGo.PerformClick()
                 ' Passing marks the player's pass and lets play carry on without touching West's
                 ' High choice.
                 Assert.True(Pass(1) And CarryOn)
                 Assert.True(High(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub ComputerSeatBidsAStrongHandAndPassesAWeakOne()
        OnUi(Sub()
                 NoGame()
                 Bid(2) = 3
                 ' North gets the three to the ace of spades, cards 41 to 52, and has to top
                 ' West's three.
                 Give(WH.NHand, Enumerable.Range(C(Suits.Spades, 3), 12).ToArray())
                 Run("ActionBidNorth")
                 Assert.True(Bid(3) >= 6 And High(3))
                 Assert.Equal(Suits.Spades, TempTrumps(3))
                 Assert.Equal(WH.NHand, BidWinner)

                 NoGame()
                 Bid(2) = 3
                 For Each S In {Suits.Diamonds, Suits.Clubs, Suits.Hearts, Suits.Spades}
                     ' The three, seven and queen of every suit make a hand North passes on, and
                     ' the pass is written under its name.
                     Give(WH.NHand, C(S, 3), C(S, 7), C(S, 12))
                 Next
                 Run("ActionBidNorth")
                 Assert.Equal(0, Bid(3))
                 Assert.Equal("Casey I Pass.", TheTable().LblNorth.Text)

                 ' Long hearts that rate better High than Low are bid High by every seat.
                 For Each Seat In {WH.WHand, WH.NHand, WH.EHand}
                     NoGame()
                     ' Hearts eight to ace, seven cards, plus five low cards of other suits make a
                     ' twelve-card hand.
                     Give(Seat, Enumerable.Range(8, 7).Select(Function(Rank) C(Suits.Hearts, Rank)).ToArray())
                     Give(Seat, C(Suits.Diamonds, 2), C(Suits.Diamonds, 5), C(Suits.Clubs, 3), C(Suits.Clubs, 6), C(Suits.Spades, 4))
                     ' Seat - 2 picks the routine: West for seat 2, North for 3, East for 4.
                     Run("ActionBid" & {"West", "North", "East"}(Seat - 2))
                     Assert.True(High(Seat) And Not Low(Seat))
                     Assert.Equal(Suits.Hearts, TempTrumps(Seat))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub WhenAllPassInALaterHandTheDealerMustBid()
        OnUi(Sub()
                 NoGame()
                 BidWinner = WH.EHand
                 ' A previous bid winner is set before clearing so the bidding runs as in a hand
                 ' after the first.
                 Run("ClearForNextRound")
                 ' Hands that every computer seat rates below its lowest tier; aces to the kitty.
                 For Each S In {Suits.Diamonds, Suits.Clubs, Suits.Hearts, Suits.Spades}
                     Give(WH.WHand, C(S, 2), C(S, 8), C(S, 13))
                     Give(WH.NHand, C(S, 3), C(S, 7), C(S, 12))
                     Give(WH.EHand, C(S, 4), C(S, 9), C(S, 10))
                     Give(WH.Phand, C(S, 5), C(S, 6), C(S, 11))
                     Give(WH.Kitty, C(S, 14))
                 Next
                 ' North deals and East starts, so North is last to bid; once everyone has passed
                 ' it is held to three High.
                 Dealer = WH.NHand
                 WhoStarts = WH.EHand
                 Playing = True
                 StopWhen = Function() BiddingOver
                 Assert.True(Stopped("GetTheBids"))
                 Assert.Equal(WH.NHand, BidWinner)
                 Assert.True(Bid(3) = 3 And High(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub DiscardingSettlesSixIntoTheKittyAndRefusesASeventhMark()
        OnUi(Sub()
                 NoGame()
                 Dim T = TheTable()
                 GameStarted = True
                 Trumps = Suits.Spades
                 ' The player holds diamonds two to king and the kitty spades two to seven; the
                 ' final checks show DisplayKitty brings those spades into the player's hand.
                 Give(WH.Phand, Enumerable.Range(1, 12).ToArray())
                 Give(WH.Kitty, Enumerable.Range(40, 6).ToArray())
                 Run("DisplayKitty", WH.Phand)
                 Swapping = True
                 PlayersTurn = True
                 T.BtnPutBack.Visible = True
                 T.ButtonContinue.Visible = True
                 ' Two cards marked and then put back leave the count at 0 and no card marked.
                 ClickCard(1) : ClickCard(2)
                 T.BtnPutBack.PerformClick()
                 Assert.Equal(0, SwapNum)
                 Assert.DoesNotContain(True, Cards.Select(Function(Card) Card.NotWanted))
                 ' The seventh mark is refused, so only cards 1 to 6 are set aside.
                 For i = 1 To 7
                     ClickCard(i)
                 Next
                 Assert.Equal("Max number reached", Captions.Last())
                 Assert.False(Cards(7).NotWanted)
                 ' Continue sends the six marked diamonds, two to seven, to the kitty, leaving
                 ' twelve in the hand.
                 T.ButtonContinue.PerformClick()
                 Assert.Equal(Enumerable.Range(1, 6), Enumerable.Range(1, 54).Where(Function(i) Cards(i).Position = WH.Kitty))
                 Assert.Equal(12, Held(WH.Phand))
                 Assert.True(Enumerable.Range(40, 6).All(Function(i) Cards(i).Position = WH.Phand))
                 Assert.True(CarryOn)
             End Sub)
    End Sub

    <Fact>
    Public Sub InNoTrumpsAJokerMustBeDiscarded()
        OnUi(Sub()
                 NoGame()
                 GameStarted = True
                 Trumps = Suits.NoSuit
                 ' The big joker and cards 1 to 17 give eighteen; six plain diamonds are marked,
                 ' so the discard is refused and nothing moves.
                 Give(WH.Phand, 54)
                 Give(WH.Phand, Enumerable.Range(1, 17).ToArray())
                 Run("SortSouth")
                 Swapping = True
                 PlayersTurn = True
                 TheTable().ButtonContinue.Visible = True
                 For i = 1 To 6
                     ClickCard(i)
                 Next
                 TheTable().ButtonContinue.PerformClick()
                 Assert.Equal("Must include Jokers", Captions.Last())
                 Assert.Equal(0, SwapNum)
                 Assert.Equal(18, Held(WH.Phand))
             End Sub)
    End Sub

    <Fact>
    Public Sub ThePlayerMustFollowSuitAndCannotPlayOutOfTurn()
        OnUi(Sub()
                 NoGame()
                 GameStarted = True
                 Trumps = Suits.Spades
                 WhoStarts = WH.WHand
                 StartSuit = Suits.Hearts
                 Give(WH.Phand, C(Suits.Hearts, 3), C(Suits.Spades, 3))
                 Run("SortPWithJokers")
                 ' Before PlayersTurn is set a click leaves the card in the hand.
                 ClickCard(C(Suits.Hearts, 3))
                 Assert.Equal(WH.Phand, Cards(C(Suits.Hearts, 3)).Position)
                 PlayersTurn = True
                 ' West led hearts, so the spade is refused with a message and nothing counts as
                 ' played.
                 ClickCard(C(Suits.Spades, 3))
                 Assert.Contains("Sam sorry, you must follow suit.", TheTable().StatusArea.Text)
                 Assert.False(PlayerHasPlayed)
                 ' With West leading, the player plays after North and East, so this card is the
                 ' fourth of the trick.
                 ClickCard(C(Suits.Hearts, 3))
                 Assert.True(PlayerHasPlayed)
                 Assert.Equal(C(Suits.Hearts, 3), FourthCard)
                 Assert.Equal(WH.Played, Cards(FourthCard).Position)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheLastTrickGoesToTheWinnerOfEachContract()
        ' West leads; North, East and the player follow. Each trick has a led-suit card above the
        ' winner's: a trump wins with trumps, the best card of the led suit in No Trumps.
        Dim Deals = {New With {.Trumps = Suits.Spades, .High = True, .W = C(Suits.Hearts, 14), .N = C(Suits.Spades, 2), .E = C(Suits.Hearts, 13), .P = C(Suits.Hearts, 3), .Winner = WH.NHand},
                     New With {.Trumps = Suits.Spades, .High = False, .W = C(Suits.Hearts, 2), .N = C(Suits.Spades, 13), .E = C(Suits.Hearts, 5), .P = C(Suits.Hearts, 3), .Winner = WH.NHand},
                     New With {.Trumps = Suits.NoSuit, .High = True, .W = C(Suits.Hearts, 13), .N = C(Suits.Spades, 14), .E = C(Suits.Hearts, 12), .P = C(Suits.Hearts, 14), .Winner = WH.Phand},
                     New With {.Trumps = Suits.NoSuit, .High = False, .W = C(Suits.Hearts, 3), .N = C(Suits.Spades, 2), .E = C(Suits.Hearts, 13), .P = C(Suits.Hearts, 2), .Winner = WH.Phand}}
        OnUi(Sub()
                 ' In the first deal North's two of spades trumps West's ace of hearts; in the
                 ' last, low No Trumps, the player's two of hearts beats West's three and North's
                 ' spade counts for nothing.
                 For Each D In Deals
                     NoGame()
                     GameStarted = True
                     Trumps = D.Trumps
                     PlayingHigh = D.High
                     Give(WH.WHand, D.W) : Give(WH.NHand, D.N) : Give(WH.EHand, D.E) : Give(WH.Phand, D.P)
                     ' Eleven tricks already played makes this the hand's last trick; TrickWinner
                     ' is cleared so StopWhen waits for this trick's result.
                     NumTricksPlayed = 11
                     WhoStarts = WH.WHand
                     TrickWinner = 0
                     Dim Asked = Captions.Count
                     Playing = True
                     StopWhen = Function() TrickWinner <> 0
                     Assert.True(Stopped("PlayHand", WH.WHand))
                     Assert.Equal(D.Winner, TrickWinner)
                     Assert.Equal({D.W, D.N, D.E, D.P}, {StartCard, SecondCard, ThirdCard, FourthCard})
                     Assert.Equal(1, If(D.Winner = WH.Phand, TricksP, TricksN))
                     ' The team label reads 1 whichever of North and the player takes the trick.
                     Assert.Equal("1", TheTable().LblYourMade.Text)
                     ' No message box is raised while the trick is settled.
                     Assert.Equal(Asked, Captions.Count)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ComputerSeatsBeatTheWinningCardOrPlayLow()
        ' The player leads; West, North and East follow. Each seat holds a card that wins and a
        ' card that does not, unless its partner already holds the trick.
        Dim H = Function(Rank As Integer) C(Suits.Hearts, Rank)
        ' In the first row the player's ten of hearts is winning, so East beats it with the king;
        ' in the second West's queen holds the trick for East, who plays the two; in the third
        ' East has no hearts and trumps with the two of spades.
        Dim Plays = {New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardHigh", .Trick = {H(10), H(3), C(Suits.Clubs, 5)}, .Hand = {H(2), H(13)}, .Played = H(13)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardHigh", .Trick = {H(10), H(12), C(Suits.Clubs, 5)}, .Hand = {H(2), H(13)}, .Played = H(2)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardHigh", .Trick = {H(10), H(3), C(Suits.Clubs, 5)}, .Hand = {C(Suits.Spades, 2), C(Suits.Diamonds, 4)}, .Played = C(Suits.Spades, 2)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayThirdCardHigh", .Trick = {H(5), H(10), 0}, .Hand = {H(2), H(13)}, .Played = H(13)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardLow", .Trick = {H(9), H(12), C(Suits.Clubs, 5)}, .Hand = {H(2), H(13)}, .Played = H(2)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardLow", .Trick = {H(9), H(12), C(Suits.Clubs, 5)}, .Hand = {C(Suits.Spades, 9), C(Suits.Diamonds, 5)}, .Played = C(Suits.Spades, 9)},
                     New With {.Trumps = Suits.Spades, .Routine = "PlayFourthCardLow", .Trick = {H(9), H(4), C(Suits.Clubs, 5)}, .Hand = {H(2), H(13)}, .Played = H(13)},
                     New With {.Trumps = Suits.NoSuit, .Routine = "PlayFourthCardLowNT", .Trick = {H(9), H(12), C(Suits.Clubs, 5)}, .Hand = {H(2), H(13)}, .Played = H(2)},
                     New With {.Trumps = Suits.NoSuit, .Routine = "PlayFourthCardLowNT", .Trick = {H(9), C(Suits.Diamonds, 5), C(Suits.Clubs, 6)}, .Hand = {H(2), H(13)}, .Played = H(2)}}
        OnUi(Sub()
                 ' In low play the two ranks above the nine and the king is worst: against the
                 ' player's nine East plays the two to win, but with West's four already winning
                 ' it throws the king.
                 For Each P In Plays
                     NoGame()
                     GameStarted = True
                     Trumps = P.Trumps
                     StartCard = P.Trick(0) : SecondCard = P.Trick(1) : ThirdCard = P.Trick(2)
                     StartSuit = Cards(StartCard).btSuit : SecondSuit = Cards(SecondCard).btSuit : ThirdSuit = Cards(ThirdCard).btSuit
                     ' A third card of 0 means only two are down, so North plays third; otherwise
                     ' East plays fourth.
                     Dim Seat = If(P.Trick(2) = 0, WH.NHand, WH.EHand)
                     Give(Seat, P.Hand)
                     Run(P.Routine, Seat)
                     Assert.Equal(P.Played, If(Seat = WH.NHand, ThirdCard, FourthCard))
                 Next
                 ' Low play falls back to a joker, not to the ace of spades, for a suit the seat lacks.
                 NoGame()
                 ' East holds the ace of spades and the small joker, card 53, and no hearts.
                 Give(WH.EHand, C(Suits.Spades, 14), 53)
                 Assert.Equal(53, Run("LowestCardSuit", Suits.Hearts, WH.EHand, HighLow.LowPlay))
             End Sub)
    End Sub

    <Fact>
    Public Sub PointsForMadeSetNoTrumpsAndSystemTwo()
        OnUi(Sub()
                 NoGame()
                 Dim Settings = Bid_Whist.My.MySettings.Default
                 Settings.ScoringTwo = False
                 ' System one: a bid of four with eleven tricks scores 5 and with nine costs 4; No
                 ' Trumps doubles both, 8 for ten tricks and -8 for nine, and West's team stays at
                 ' 0.
                 Assert.Equal(5, Run("GetThePoints", False, 4, 11, WH.Phand))
                 Assert.Equal(-4, Run("GetThePoints", False, 4, 9, WH.Phand))
                 Assert.Equal(8, Run("GetThePoints", True, 4, 10, WH.Phand))
                 Assert.Equal(-8, Run("GetThePoints", True, 4, 9, WH.Phand))
                 Assert.Equal(0, PointsWTeam)
                 Settings.ScoringTwo = True
                 ' System two: the player's team, bid five, makes four and loses 5, while West's
                 ' team with nine tricks gains 2.
                 TricksTeamW = 9
                 Assert.Equal(-5, Run("GetThePoints", False, 5, 4, WH.Phand))
                 Assert.Equal(2, PointsWTeam)
                 ' The settings are shared, so system one is put back for later tests.
                 Settings.ScoringTwo = False
             End Sub)
    End Sub

    <Fact>
    Public Sub ReachingSevenEndsTheGameAndCountsIt()
        OnUi(Sub()
                 NoGame()
                 Dim Settings = Bid_Whist.My.MySettings.Default
                 Dim Played = Settings.NGPlayed, Won = Settings.NGWP
                 GameStarted = True
                 ' The player's team starts on 5, and North's three in hearts made with nine
                 ' tricks adds 3, bringing it to 8, past seven.
                 PointsPTeam = 5
                 BidWinner = WH.NHand
                 Trumps = Suits.Hearts
                 TeamBidP = 3
                 TricksTeamP = 9
                 Run("CheckBidMade")
                 Assert.Equal("You Won!", Captions.Last())
                 Assert.False(GameStarted)
                 Assert.Equal("8", TheTable().LblYourScore.Text)
                 ' Reload drops unsaved values, so the two counts must have been saved when the
                 ' game ended.
                 Settings.Reload()
                 Assert.Equal({Played + 1, Won + 1}, {Settings.NGPlayed, Settings.NGWP})
             End Sub)
    End Sub

End Class
