''' <summary>
''' The game's shared state and set-up: the seats, suits and card values that every part of Table
''' reads, the 54 cards, and the small helpers for the status area, pauses, sounds and names.
''' </summary>
Module VarsAndSetup

    ' Phand to EHand are 1 to 4, the index of the per-seat arrays. A Dealer of 0 means none yet.
    Public Enum WH
        Phand = 1
        WHand
        NHand
        EHand
        Kitty
        InStock
        NotWanted
        Played
    End Enum

    Public Enum Suits
        Diamonds = 1
        Clubs
        Hearts
        Spades
        NoSuit
        Waiting
    End Enum

    ' High and Low are the same kinds of play as HighPlay and LowPlay, under the names the
    ' ranking routines case on.
    Public Enum HighLow
        HighPlay
        LowPlay
        High = HighPlay
        Low = LowPlay
    End Enum

    Public Enum Ranks
        Two = 2
        Three
        Four
        Five
        Six
        Seven
        Eight
        Nine
        Ten
        Jack
        Queen
        King
        Ace
        SmallJoker
        BigJoker
    End Enum

    ' High play: the two is lowest, the ace highest, the jokers above.
    Public Enum ValHigh
        Two = 2
        Three
        Four
        Five
        Six
        Seven
        Eight
        Nine
        Ten
        Jack
        Queen
        King
        Ace
        LittleJokerH
        BigJokerH
    End Enum

    ' Low play: the ace is best, then the two, three ... and the king worst, the jokers above.
    Public Enum ValLow
        King = 2
        Queen
        Jack
        Ten
        Nine
        Eight
        Seven
        Six
        Five
        Four
        Three
        Two
        Ace
        LittleJokerL
        BigJokerL
    End Enum

    ' No trumps: the jokers have no value; within a suit the orders are those of ValHigh and ValLow.
    Public Enum ValHighNT
        Two = 2
        Three
        Four
        Five
        Six
        Seven
        Eight
        Nine
        Ten
        Jack
        Queen
        King
        Ace
    End Enum

    Public Enum ValLowNT
        King = 2
        Queen
        Jack
        Ten
        Nine
        Eight
        Seven
        Six
        Five
        Four
        Three
        Two
        Ace
    End Enum

    Public Structure PlayingCard
        Public Position As WH
        Public btSuit As Suits
        Public Rank As Ranks
        Public ValueHigh As ValHigh
        Public ValueLow As ValLow
        Public ValueHighNT As ValHighNT
        Public ValueLowNT As ValLowNT
        Public NotWanted As Boolean
        Public Img As Image
        Public DisplayName As String
    End Structure

    ' Index 0 of the card arrays is never used.
    Public Cards(54) As PlayingCard
    Public CDs(54) As PictureBox
    Public Card As PictureBox
    Public CardPlayed(54) As Boolean

    ' Per seat, indexed by WH.Phand to WH.EHand.
    Public Bid(4) As Integer
    Public High(4) As Boolean
    Public Low(4) As Boolean
    Public Pass(4) As Boolean
    Public NoTrumps(4) As Boolean
    Public TempTrumps(4) As Suits

    Public Trumps, StartSuit, SecondSuit, ThirdSuit, FourthSuit As Suits
    Public StartCard, SecondCard, ThirdCard, FourthCard As Integer
    Public TrickWinner, PlayingFirst, PlayingSecond, PlayingThird, PlayingFourth As WH
    Public WhoStarts, Dealer, BidWinner As WH
    Public PlayersTurn, PlayerHasPlayed, GameStarted, BiddingOver, DealerBids, GettingDealer As Boolean
    Public CarryOn, Swapping, PlayingHigh, BidMade, HighLowMade As Boolean
    Public SwapNum As Integer
    Public TricksP, TricksW, TricksN, TricksE, TricksTeamP, TricksTeamW As Integer
    Public TeamBidP, TeamBidW, PointsPTeam, PointsWTeam As Integer
    Public NumTricksPlayed As Integer
    Public DelayMs As Integer

    ''' <summary>
    ''' Fills the 54 cards: diamonds 1-13, clubs 14-26, hearts 27-39, spades 40-52, each block two
    ''' to ace; 53 the small joker, 54 the big joker. Positions are left as they are.
    ''' </summary>
    Public Sub SetItUp()
        Dim SuitLetters() As String = {"D", "C", "H", "S"}
        Dim SuitNames() As String = {"Diamonds", "Clubs", "Hearts", "Spades"}
        Dim RankLetters() As String = {"2", "3", "4", "5", "6", "7", "8", "9", "10", "J", "Q", "K", "A"}
        Dim RankNames() As String = {"Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Jack", "Queen", "King", "Ace"}
        Dim i As Integer
        For s As Integer = 0 To 3
            For r As Integer = 0 To 12
                i = s * 13 + r + 1
                Cards(i).btSuit = CType(s + 1, Suits)
                Cards(i).Rank = CType(r + 2, Ranks)
                Cards(i).ValueHigh = CType(r + 2, ValHigh)
                Cards(i).ValueHighNT = CType(r + 2, ValHighNT)
                ' The ace keeps the top value in low play; the two to the king run the other way.
                Cards(i).ValueLow = If(r = 12, ValLow.Ace, CType(13 - r, ValLow))
                Cards(i).ValueLowNT = CType(Cards(i).ValueLow, ValLowNT)
                Cards(i).Img = CType(My.Resources.ResourceManager.GetObject(SuitLetters(s) & RankLetters(r)), Image)
                Cards(i).DisplayName = "the " & RankNames(r) & " of " & SuitNames(s)
            Next
        Next
        Cards(53).btSuit = Suits.NoSuit
        Cards(53).Rank = Ranks.SmallJoker
        Cards(53).ValueHigh = ValHigh.LittleJokerH
        Cards(53).ValueLow = ValLow.LittleJokerL
        Cards(53).Img = My.Resources.SmallJoker
        Cards(53).DisplayName = "the Small Joker"
        Cards(54).btSuit = Suits.NoSuit
        Cards(54).Rank = Ranks.BigJoker
        Cards(54).ValueHigh = ValHigh.BigJokerH
        Cards(54).ValueLow = ValLow.BigJokerL
        Cards(54).Img = My.Resources.BigJoker
        Cards(54).DisplayName = "the Big Joker"
    End Sub

    ''' <summary>
    ''' Adds a line to the table's status area, followed by Lines line breaks.
    ''' </summary>
    Public Sub UpdateStatus(ByVal TheText As String, ByVal Lines As Integer)
        Table.StatusArea.AppendText(TheText & StrDup(Lines, vbLf))
        Table.StatusArea.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Waits DelayMs milliseconds while the window keeps answering.
    ''' </summary>
    Public Sub PauseIt()
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do While Watch.ElapsedMilliseconds < DelayMs
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Public Sub PlayBeepSound()
        Dim Player As New Media.SoundPlayer(My.Resources.BEEP1A1)
        Player.Play()
    End Sub

    Public Sub PlayDealSound()
        Dim Player As New Media.SoundPlayer(My.Resources.Deal)
        Player.Play()
    End Sub

    Public Sub WriteNameLbls()
        Table.LblPlayer.Text = My.Settings.Pname
        Table.LblWest.Text = My.Settings.Wname
        Table.LblNorth.Text = My.Settings.Nname
        Table.LblEast.Text = My.Settings.Ename
    End Sub

End Module
