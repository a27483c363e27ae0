' Runs a trick-taking card game on a Windows form, covering the human player's bid, the kitty
' discard, dealing and card layout. Each of the 54 cards has a data entry in Cards and a
' PictureBox in CDs at the same index, and the code keeps the two in step through
' Cards(i).Position. Long steps wait in Application.DoEvents loops until the shared CarryOn flag
' turns True, so button handlers can resume them. DelayMs is raised or lowered around PauseIt
' calls and then set back to My.Settings.Speed. ClearForNextRound must run before a deal, because
' dealing draws only cards whose Position is WH.InStock.
Imports System.Drawing.Drawing2D

Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Bidding Section"


    ''' <summary>
    ''' Shows the bid panel and waits for the bid controls to set CarryOn, then announces whatever
    ''' Pass, Bid, High, Low and Trumps now hold for WH.Phand. A no-trump bid is reported before
    ''' High or Low is checked.
    ''' </summary>
    Private Sub ActionBidPlayer()

        ' prompt user for next bid action
        ' to end this routine set your bid then CarryOn = TRUE

        DelayMs = 1000

        GroupBoxBid.Visible = True
        GroupBoxBid.BringToFront()

        ' Clears the flag first so that a True value left from an earlier step cannot end the wait
        ' at once. It is cleared again after the loop so the next waiter starts fresh.
        CarryOn = False
        Do
            Application.DoEvents()
        Loop Until CarryOn = True
        CarryOn = False
        ' BidWinner is set only in the bid branches, so a pass leaves the previous winner
        ' unchanged.
        If Pass(WH.Phand) Then
            LblPlayer.Text = My.Settings.Pname & " I PASS."
            UpdateStatus(My.Settings.Pname & " Passes.", 1)
            PlayBeepSound()
            PauseIt()
        Else
            If Trumps = Suits.NoSuit Then
                LblPlayer.Text = My.Settings.Pname & " I bid " & Bid(WH.Phand) & " No Trumps."
                UpdateStatus(My.Settings.Pname & " I bid " & Bid(WH.Phand) & " No Trumps.", 1)
                BidWinner = WH.Phand
                PlayBeepSound()
                PauseIt()
            ElseIf High(WH.Phand) Then
                LblPlayer.Text = My.Settings.Pname & " I  bid " & Bid(WH.Phand) & " HIGH."
                UpdateStatus(My.Settings.Pname & " I bid " & Bid(WH.Phand) & " HIGH.", 1)
                BidWinner = WH.Phand
                PlayBeepSound()
                PauseIt()
            ElseIf Low(WH.Phand) Then
                LblPlayer.Text = My.Settings.Pname & " I  bid " & Bid(WH.Phand) & " LOW."
                UpdateStatus(My.Settings.Pname & " I bid " & Bid(WH.Phand) & " LOW.", 1)
                BidWinner = WH.Phand
                PlayBeepSound()
                PauseIt()
            End If
        End If
        DelayMs = My.Settings.Speed

    End Sub

#End Region


#Region "Main Loop"


    ''' <summary>
    ''' Ends the kitty swap, and acts only while Swapping is True. It rejects the discard when a
    ''' Joker is still held, or when fewer than 6 cards are marked. Otherwise it trades the marked
    ''' hand cards for the unmarked kitty cards and sets CarryOn to release the waiting caller.
    ''' </summary>
    Private Sub ButtonContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonContinue.Click
        If Swapping Then
            Dim KittyLeft As Integer, i As Integer, c As Integer

            'Checks that user doesn't put Jokers back
            If Trumps = Suits.NoSuit Then
                ' Cards 53 and 54 are the ones the message calls Jokers. In a no-trump hand each
                ' of them that is in the player's hand must have Top 470, otherwise the whole
                ' selection is undone.
                c = 53
                Do Until c = 55
                    If Cards(c).Position = WH.Phand And CDs(c).Top <> 470 Then
                        MessageBox.Show(My.Settings.Pname & " you have left a Joker in your hand and must include these in your discard. Please try again.", "Must include Jokers", MessageBoxButtons.OK, MessageBoxIcon.Error, _
                                        MessageBoxDefaultButton.Button1)
                        PutCardsBackNormal()
                        For i = 1 To 54
                            Cards(i).NotWanted = False
                        Next
                        ' Resetting SwapNum together with the NotWanted flags lets the player
                        ' choose all 6 cards again from scratch.
                        SwapNum = 0
                        Exit Sub
                    End If
                    c += 1
                Loop
            End If

            If SwapNum < 6 Then
                UpdateStatus(My.Settings.Pname & " you must click 6 cards to discard before clicking Continue", 1)
            Else
                'Checks the cards
                KittyLeft = 190 'Starting Left of Kitty Cards
                For i = 1 To 54
                    'Checks to see if card is in player's hand
                    If Cards(i).Position = WH.Phand Then
                        'Checks if Card is (to be) discarded
                        If Cards(i).NotWanted = True Then
                            Cards(i).Position = WH.Kitty
                            CDs(i).Location = New Point(KittyLeft, 340)
                            KittyLeft = KittyLeft + 20
                        End If
                    End If
                Next
                'Checks to see if Kitty cards stayed there
                For i = 1 To 54
                    ' This loop must run after the one above. By now the new discards are already
                    ' in the kitty with NotWanted True, so only the old kitty cards the player
                    ' kept (NotWanted False) move into the hand.
                    If Cards(i).Position = WH.Kitty Then
                        If Cards(i).NotWanted = False Then
                            Cards(i).Position = WH.Phand
                        End If
                    End If
                Next
                SortPWithJokers()
                CarryOn = True
                Swapping = False
                SwapNum = 0
                ButtonContinue.Hide()
                BtnPutBack.Hide()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Drops raised cards back to their resting rows: hand cards to Top 490, the same row SortSouth
    ''' uses, and kitty cards to Top 350.
    ''' </summary>
    Private Sub PutCardsBackNormal()
        Dim i As Integer

        'Puts cards back into original position
        For i = 1 To 54
            If Cards(i).Position = WH.Phand Then
                CDs(i).Top = 490
            End If
        Next

        For i = 1 To 54
            If Cards(i).Position = WH.Kitty Then
                CDs(i).Top = 350
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the player start the discard choice over: cards return to their rows, every NotWanted
    ''' mark is cleared and the count of chosen cards goes back to zero.
    ''' </summary>
    Private Sub BtnPutBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPutBack.Click
        Dim i As Integer

        'Puts cards back into original position
        PutCardsBackNormal()

        For i = 1 To 54
            Cards(i).NotWanted = False
        Next
        SwapNum = 0

        UpdateStatus("You can now go back and pick six again to discard.", 1)
    End Sub

    ''' <summary>
    ''' Creates the 54 card PictureBoxes once, face down and hidden, and marks every card InStock.
    ''' Tag holds the 1-based index so card_click can find the matching Cards and CDs entry. The
    ''' shared Card field is reused each pass; CDs(t) keeps each box.
    ''' </summary>
    Public Sub MakingCards()
        For t As Int16 = 1 To 54
            Card = New PictureBox()
            Card.Image = My.Resources.CardBack
            Card.BorderStyle = BorderStyle.None
            Card.Padding = New Padding(2, 2, 2, 2)
            Card.BackColor = Color.Black
            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New System.Drawing.Size(71, 96)
            Card.Tag = t
            Card.Parent = Me
            AddHandler Card.Click, AddressOf card_click
            CDs(t) = Card
            CDs(t).Visible = False
            Cards(t).Position = WH.InStock

        Next t
    End Sub

    ''' <summary>
    ''' Paints a horizontal gold-to-tan gradient over the whole client area, then a green 350 by 270
    ''' table from (155, 180). The middle-of-table card spots and the kitty row fall inside this
    ''' rectangle.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Grad As LinearGradientBrush
        Grad = New LinearGradientBrush(New Point(0, 0), New Point(Me.Width, 5), Color.DarkGoldenrod, Color.BurlyWood)
        e.Graphics.FillRectangle(Grad, Me.ClientRectangle)
        Grad.Dispose()
        e.Graphics.FillRectangle(Brushes.DarkGreen, 155, 180, 350, 270)
    End Sub

    ''' <summary>
    ''' Gives cards 53 and 54 the chosen suit so they count with that suit, and shows the matching
    ''' icon. Any value without a Case here, such as Suits.Waiting, changes nothing.
    ''' </summary>
    Private Sub DisplayTrumps(ByVal WhichTrumps As Suits)
        Select Case WhichTrumps
            Case Suits.Hearts
                Cards(54).btSuit = Suits.Hearts
                Cards(53).btSuit = Suits.Hearts
                PicBoxTrumps.Image = My.Resources.HEARTSIMAGE
            Case Suits.Diamonds
                Cards(54).btSuit = Suits.Diamonds
                Cards(53).btSuit = Suits.Diamonds
                PicBoxTrumps.Image = My.Resources.DIAMONDSIMAGE
            Case Suits.Clubs
                Cards(54).btSuit = Suits.Clubs
                Cards(53).btSuit = Suits.Clubs
                PicBoxTrumps.Image = My.Resources.CLUBSIMAGE
            Case Suits.Spades
                Cards(54).btSuit = Suits.Spades
                Cards(53).btSuit = Suits.Spades
                PicBoxTrumps.Image = My.Resources.SPADESIMAGE
            Case Suits.NoSuit
                Cards(54).btSuit = Suits.NoSuit
                Cards(53).btSuit = Suits.NoSuit
                PicBoxTrumps.Image = My.Resources.NOSUITIMAGE
        End Select
    End Sub

    ''' <summary>
    ''' Clears every bid-amount, high/low/no and suit option so the bid panel opens empty for the
    ''' next bid.
    ''' </summary>
    Private Sub DeleteChecks()

        ' this sub is used to uncheck the bids

        BtnBid3.Checked = False
        BtnBid4.Checked = False
        BtnBid5.Checked = False
        BtnBid6.Checked = False
        BtnBid7.Checked = False
        BtnHigh.Checked = False
        BtnLow.Checked = False
        BtnNo.Checked = False
        RBPass.Checked = False
        RBDiamonds.Checked = False
        RBSpades.Checked = False
        RBHearts.Checked = False
        RBClubs.Checked = False
    End Sub

    ''' <summary>
    ''' Resets labels, bids, trick counts and card state for a new hand. Scores and Dealer are
    ''' zeroed only before the game has started, and a Dealer of 0 is what lets DealForDealer's loop
    ''' run. Trumps becomes Waiting while the display shows the no-suit icon.
    ''' </summary>
    Private Sub ClearForNextRound()
        Dim i As Integer

        ' Clears variables for next round of play
        LabelHL.Visible = False

        DeleteChecks()

        PlayersTurn = False
        DealerBids = False
        LblPlayer.Text = My.Settings.Pname
        LblNorth.Text = My.Settings.Nname
        LblEast.Text = My.Settings.Ename
        LblWest.Text = My.Settings.Wname
        LblYourMade.Text = "0"
        LblTheirMade.Text = "0"
        LblTheirBid.Text = "0"
        lblYourBid.Text = "0"
        FramScores.Text = "Scores"
        StatusArea.Clear()


        If GameStarted = False Then
            LblYourScore.Text = "0"
            LblTheirScore.Text = "0"
            PointsPTeam = 0
            PointsWTeam = 0
            Dealer = CType(0, WH)
        End If
        Trumps = Suits.Waiting
        DisplayTrumps(Suits.NoSuit)
        BidMade = False
        HighLowMade = False
        ' Every card goes back InStock, because GetSingleCard draws only InStock cards.
        For i = 1 To 54
            Cards(i).Position = WH.InStock
            Cards(i).NotWanted = False
            CardPlayed(i) = False
        Next i
        BidMade = False
        For i = 1 To 4
            Bid(i) = 0
            High(i) = False
            Low(i) = False
            Pass(i) = False
            TricksE = 0
            TricksN = 0
            TricksW = 0
            TricksP = 0
            TempTrumps(i) = CType(0, Suits)
            LblDealerE.Visible = False
            LblDealerP.Visible = False
            LblDealerN.Visible = False
            LblDealerW.Visible = False
        Next
        TeamBidP = 0
        TeamBidW = 0
        BidWinner = CType(0, WH)

        CarryOn = False
        GettingDealer = False
        HighLowMade = False
        PlayingHigh = False
        PlayerHasPlayed = False
        Swapping = False
        NumTricksPlayed = 0
        TricksTeamP = 0
        TricksTeamW = 0

    End Sub

    ''' <summary>
    ''' Returns a random 1-based index of a card still InStock. CInt(Rnd() * 54) gives 0 to 54, and
    ''' 0 is thrown back through the Again label. The loop retries until an InStock card is hit, so
    ''' at least one card must be InStock.
    ''' </summary>
    Private Function GetSingleCard() As Integer
        Dim WhatCard As Integer
        WhatCard = 0
        Dim Hit As Boolean = False
        While Hit = False
Again:
            Randomize()
            WhatCard = CInt(Rnd() * 54)
            If WhatCard = 0 Then
                GoTo Again
            End If
            ' Example: a roll that gives 17 is returned only when Cards(17) is still InStock;
            ' otherwise another number is drawn.
            If Cards(WhatCard).Position = WH.InStock Then
                Return WhatCard
            End If
        End While
        Return WhatCard
    End Function

    ''' <summary>
    ''' Moves a card to its owner's spot in the middle of the table (west left, north top, east
    ''' right, player bottom) with a sound and a 400 ms pause. Any other Who value only changes
    ''' DelayMs.
    ''' </summary>
    Private Sub PlaceCardsMiddle(ByVal Who As WH, ByVal TheCard As Integer)

        DelayMs = 400
        Select Case Who
            Case WH.WHand
                CDs(TheCard).Location = New Point(203, 257)
                CDs(TheCard).BringToFront()
                PlayDealSound()
                PauseIt()
            Case WH.NHand
                CDs(TheCard).Location = New Point(290, 188)
                CDs(TheCard).BringToFront()
                PlayDealSound()
                PauseIt()
            Case WH.EHand
                CDs(TheCard).Location = New Point(382, 257)
                CDs(TheCard).BringToFront()
                PlayDealSound()
                PauseIt()
            Case WH.Phand
                CDs(TheCard).Location = New Point(290, 328)
                CDs(TheCard).BringToFront()
                PlayDealSound()
                PauseIt()
        End Select
        DelayMs = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' Turns up cards for West, North, East and the player in that order until one is a Diamond.
    ''' That seat becomes Dealer and the next seat bids first. Each drawn card is set to
    ''' WH.NotWanted so it cannot be drawn again. The loop runs only while Dealer is 0 or less.
    ''' </summary>
    Private Sub DealForDealer()
        ' Deals one card to each player. 
        ' First one with Diamond becomes Dealer
        ' This is done at the beginning of the game
        ' only!!!!
        Dim CNum As Integer = 0, i As Integer
        SetItUp()
        ' Assigning the form's CancelButton makes the Esc key click BtnNextHand, which is the
        ' button shown when a dealer is found.
        CancelButton = BtnNextHand
        DelayMs = 250

        'Hideing cards
        For i = 1 To 54
            CDs(i).Visible = False
        Next

        PauseIt()

        GettingDealer = True

        Do While (Dealer <= 0)

            CNum = GetSingleCard()
            ' West's card is handled first, with a pause after a miss. North, East and the player
            ' follow in the same way, and each exits the loop on a Diamond.
            Cards(CNum).Position = WH.NotWanted

            CDs(CNum).Image = Cards(CNum).Img
            CDs(CNum).Visible = True
            PlaceCardsMiddle(WH.WHand, CNum)
            If Cards(CNum).btSuit = Suits.Diamonds Then
                Dealer = WH.WHand
                WhoStarts = WH.NHand
                UpdateStatus(My.Settings.Wname & " is Dealer " & My.Settings.Nname & " will bid first. Press return or click button to continue.", 1)
                LblDealerW.Visible = True
                BtnNextHand.Visible = True
                ' Holds the revealed dealer on screen until something else sets CarryOn.
                Do
                    Application.DoEvents()
                Loop Until CarryOn = True
                CarryOn = False
                Exit Do
            Else
                PauseIt()
            End If

            'North
            CNum = GetSingleCard()
            Cards(CNum).Position = WH.NotWanted
            CDs(CNum).Visible = True
            CDs(CNum).Image = Cards(CNum).Img
            PlaceCardsMiddle(WH.NHand, CNum)
            If Cards(CNum).btSuit = Suits.Diamonds Then
                Dealer = WH.NHand
                WhoStarts = WH.EHand
                UpdateStatus(My.Settings.Nname & " is Dealer " & My.Settings.Ename & " will bid first. Press return or click button to continue.", 1)
                LblDealerN.Visible = True
                BtnNextHand.Visible = True
                Do
                    Application.DoEvents()
                Loop Until CarryOn = True
                CarryOn = False
                Exit Do
            Else
                PauseIt()
            End If

            'East
            CNum = GetSingleCard()
            Cards(CNum).Position = WH.NotWanted
            CDs(CNum).Visible = True
            CDs(CNum).Image = Cards(CNum).Img
            PlaceCardsMiddle(WH.EHand, CNum)
            If Cards(CNum).btSuit = Suits.Diamonds Then
                Dealer = WH.EHand
                WhoStarts = WH.Phand
                UpdateStatus(My.Settings.Ename & " is Dealer " & My.Settings.Pname & " will bid first. Press return or click button to continue.", 1)
                LblDealerE.Visible = True
                BtnNextHand.Visible = True
                Do
                    Application.DoEvents()
                Loop Until CarryOn = True
                CarryOn = False
                Exit Do
            End If

            'South
            CNum = GetSingleCard()
            Cards(CNum).Position = WH.NotWanted
            CDs(CNum).Visible = True
            CDs(CNum).Image = Cards(CNum).Img
            PlaceCardsMiddle(WH.Phand, CNum)
            If Cards(CNum).btSuit = Suits.Diamonds Then
                Dealer = WH.Phand
                WhoStarts = WH.WHand
                UpdateStatus(My.Settings.Pname & " is Dealer " & My.Settings.Wname & " will bid first. Press return or click button to continue.", 1)
                LblDealerP.Visible = True
                BtnNextHand.Visible = True
                Do
                    Application.DoEvents()
                Loop Until CarryOn = True
                CarryOn = False
                Exit Do
            End If
        Loop

        CarryOn = False
        DelayMs = My.Settings.Speed

    End Sub

    ''' <summary>
    ''' Starts a hand. In the first hand the dealer is chosen by drawing for a Diamond. After that
    ''' the deal passes player, West, North, East and back to the player. The seat after the new
    ''' dealer bids first, and then DealCards runs.
    ''' </summary>
    Private Sub DealNewRound()
        ClearForNextRound()

        ' show nothing
        LabelHL.Visible = False
        ' establishes a new dealer to deal next hand

        If GameStarted = False Then         ' this is the initial deal by the computer, then the first player to draw a diamond suit wins the deal. 
            UpdateStatus(My.Settings.Pname & " a card will be dealt to each player.First one with a Diamond will be Dealer.", 1)
            PauseIt()
            DealForDealer()         ' this rtn deals each player a card until someone draws a diamond suit card
        ElseIf GameStarted = True Then
            ' Example: when the player dealt last time, West deals now and North, the next seat,
            ' bids first.
            If Dealer = WH.Phand Then       ' player dealt, west deals now
                Dealer = WH.WHand
                WhoStarts = WH.NHand  ' hand must be dealt after the one who dealt.  
                UpdateStatus(My.Settings.Wname & " Deals " & My.Settings.Nname & " bids first.", 1)

            ElseIf Dealer = WH.WHand Then       ' west dealt, north deals now
                Dealer = WH.NHand
                WhoStarts = WH.EHand  ' hand must be dealt after the one who dealt. 
                UpdateStatus(My.Settings.Nname & " Deals " & My.Settings.Ename & " bids first.", 1)
            ElseIf Dealer = WH.NHand Then       ' north dealt, east deals now
                Dealer = WH.EHand
                WhoStarts = WH.Phand   ' hand must be dealt after the one who dealt. 
                UpdateStatus(My.Settings.Ename & "  Deals and you will Bid first.", 1)
            ElseIf Dealer = WH.EHand Then       ' east dealt, player deals now
                Dealer = WH.Phand
                WhoStarts = WH.WHand
                UpdateStatus("You will Deal and " & My.Settings.Wname & " bids first.", 1)
            End If
            DealCards()     ' this routine deals cards, exception on Deal this will not deal us a card.
        End If

    End Sub

    ''' <summary>
    ''' Stacks the InStock cards face down near the table centre. Each card is shifted 0.75 pixel
    ''' right and up from the one before so the pile looks thick.
    ''' </summary>
    Private Sub PlacePackDeal()
        ' Places cards onto table to Deal
        Dim newX As Double = 330.1, newY As Double = 350.1
        Dim XStep As Double = 0.75
        For CardNum As Integer = 1 To 54
            If Cards(CardNum).Position = WH.InStock Then
                CDs(CardNum).Image = My.Resources.CardBack
                CDs(CardNum).Visible = True
                ' Point takes integers, so the Double coordinates are rounded. X goes 330.1,
                ' 330.85, 331.6, which give 330, 331 and 332, so the offset builds up about one
                ' pixel every few cards.
                CDs(CardNum).Location = New Point(newX, newY)
                CDs(CardNum).Left = newX
                newX = newX + XStep         ' offset X and Y coords
                newY = newY - 0.75          ' to show card stack
                CDs(CardNum).BringToFront()
            End If
        Next CardNum
    End Sub

    ''' <summary>
    ''' Lays out a computer hand face down with its own card-back image. West goes in a column at
    ''' Left 10 and East at Left 630, both from Top 188 stepping 20. North goes in a row at Top 27
    ''' from Left 175 stepping 20. Cards are placed in index order, and each is brought to the front
    ''' so later cards overlap earlier ones.
    ''' </summary>
    Private Sub SortBots(ByVal Who As WH)
        Dim CTop As Integer = 188, CLeft As Integer = 175
        Select Case Who
            Case WH.WHand
                For Card As Integer = 1 To 54
                    If Cards(Card).Position = WH.WHand Then
                        CDs(Card).Image = My.Resources.CardBackW
                        CDs(Card).BringToFront()
                        CDs(Card).Top = CTop
                        CDs(Card).Left = 10
                        CTop = CTop + 20
                    End If
                Next Card
            Case WH.NHand
                For Card As Integer = 1 To 54
                    If Cards(Card).Position = WH.NHand Then
                        CDs(Card).Image = My.Resources.CardBackN
                        CDs(Card).BringToFront()
                        CDs(Card).Top = 27
                        CDs(Card).Left = CLeft
                        CLeft = CLeft + 20
                    End If
                Next Card
            Case WH.EHand
                For Card As Integer = 1 To 54
                    If Cards(Card).Position = WH.EHand Then
                        CDs(Card).Image = My.Resources.CardBackE
                        CDs(Card).BringToFront()
                        CDs(Card).Top = CTop
                        CDs(Card).Left = 630
                        CTop = CTop + 20
                    End If
                Next Card
        End Select
        DelayMs = My.Settings.Speed
        DelayMs = My.Settings.Speed

    End Sub

#End Region


#Region "South player"
    ''' <summary>
    ''' Deals one random InStock card to East. The card shows briefly at a midway point, then
    ''' SortBots lays out East's whole hand again, which sets the card's final place.
    ''' </summary>
    Private Sub DealEast()
        ' deal 1 card to player east
        Dim CNum As Integer = 0

        DelayMs = 100
        CNum = GetSingleCard()
        Cards(CNum).Position = WH.EHand
        CDs(CNum).Location = New Point(480, 230)
        PauseIt()
        CDs(CNum).Location = New Point(600, 215)
        SortBots(WH.EHand)
        PlayDealSound()
        DelayMs = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Same pattern as DealEast for West: a pause at a midway point, then a full relayout of West's
    ''' column.
    ''' </summary>
    Private Sub DealWest()
        ' deal 1 card to west player
        Dim CNum As Integer = 0
        DelayMs = 100
        CNum = GetSingleCard()
        Cards(CNum).Position = WH.WHand
        CDs(CNum).Location = New Point(130, 225)
        PauseIt()
        CDs(CNum).Location = New Point(33, 206)
        SortBots(WH.WHand)
        PlayDealSound()
        DelayMs = My.Settings.Speed


    End Sub
    ''' <summary>
    ''' Same pattern as DealEast for North: a pause at a midway point, then a full relayout of
    ''' North's row.
    ''' </summary>
    Private Sub DealNorth()
        ' deal 1 card the NORTH player.
        Dim CNum As Integer = 0
        DelayMs = 100
        CNum = GetSingleCard()
        Cards(CNum).Position = WH.NHand
        CDs(CNum).Location = New Point(245, 237)
        PauseIt()
        CDs(CNum).Location = New Point(260, 160)
        SortBots(WH.NHand)
        PlayDealSound()
        DelayMs = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Shows the player's cards face up at Top 490, left to right from x = 30, 35 pixels apart in
    ''' index order. For example, the third card found goes at x = 100.
    ''' </summary>
    Sub SortSouth()
        Dim sLeft As Integer = 30

        For Card As Integer = 1 To 54
            If Cards(Card).Position = WH.Phand Then
                CDs(Card).Image = Cards(Card).Img
                CDs(Card).BringToFront()
                CDs(Card).Top = 490
                CDs(Card).Left = sLeft
                sLeft = sLeft + 35
            End If
        Next
    End Sub
#End Region


End Class
