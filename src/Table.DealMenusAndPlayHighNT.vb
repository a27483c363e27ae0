' Deals a Bid Whist round onto the form, answers the menu and window events, and picks the
' computer players' second and third cards in a high no-trump hand. Card state is held in two
' parallel arrays indexed 1 to 54: Cards records each card's Position (a hand, the kitty, stock or
' discarded) and CDs holds the matching picture box, so each move sets Position and then redraws.
' The Next Hand button drives the round: its first press deals the cards and leads into
' GetTheBids, and a later press after bidding empties the kitty and calls PlayHand. The play
' helpers read trick state kept on the form (StartCard, StartSuit, SecondCard, SecondSuit,
' ThirdSuit), which earlier plays in the same trick must already have set. DelayMs is lowered for
' animation steps and restored from the Speed setting when each step ends.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one card from GetSingleCard and gives it to South (WH.Phand). The card is shown first
    ''' at a midway point and then, after a short pause, at the hand row, so the deal looks
    ''' animated. SortSouth then re-lays South's whole hand, and DelayMs goes back to the user's
    ''' Speed setting.
    ''' </summary>
    Private Sub DealSouth()
        DelayMs = 50
        Dim CardPicked As Integer = 0
        CardPicked = GetSingleCard()
        Cards(CardPicked).Position = WH.Phand
        CDs(CardPicked).Location = New Point(270, 370)
        ' DelayMs was set to 50 above, so this pause is brief whatever the user's speed setting
        ' is.
        PauseIt()
        CDs(CardPicked).Location = New Point(255, 470)
        PlayDealSound()
        SortSouth()
        DelayMs = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Lays out every card now in the kitty face down in one row at y=268. The row starts at x=168
    ''' and each card sits 20 pixels right of the one before, so six kitty cards land at 168, 188,
    ''' 208, 228, 248 and 268.
    ''' </summary>
    Private Sub SortKitty()
        Dim Lft As Integer = 168
        '''' sorting of the Kitty        
        For c = 1 To 54
            If Cards(c).Position = WH.Kitty Then
                CDs(c).Image = My.Resources.CardBack
                ' BringToFront runs in index order, so a card with a higher index overlaps its
                ' left neighbour.
                CDs(c).BringToFront()
                CDs(c).Top = 268
                CDs(c).Left = Lft
                Lft = Lft + 20
                Continue For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Puts one card in the kitty. It is drawn at the pile point (247, 268) for one pause and then
    ''' moved to its slot when SortKitty re-lays the whole row.
    ''' </summary>
    Private Sub DealKitty()
        DelayMs = 25
        Dim CardPicked As Integer = 0
        CardPicked = GetSingleCard()
        Cards(CardPicked).Position = WH.Kitty
        CDs(CardPicked).Location = New Point(247, 268)
        PauseIt()
        SortKitty()
        DelayMs = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Resets all 54 cards to stock, draws the pack and deals 12 rounds of one card to each of the
    ''' four hands, which is 48 cards, and then 6 to the kitty, for 54 in all. Each Dealer value
    ''' selects a rotation of the same seat order West, North, East, South, and the rotation decides
    ''' who gets the first card.
    ''' </summary>
    Private Sub DealCards()
        DelayMs = 250
        For a = 1 To 54
            Cards(a).Position = WH.InStock
        Next
        PlacePackDeal()
        ' Set before the deal, so the New Game menu refuses to start a second game from here on.
        GameStarted = True
        Select Case Dealer
            Case WH.EHand
                For r = 1 To 12
                    DealWest()
                    DealNorth()
                    DealEast()
                    DealSouth()
                Next
                For r = 1 To 6
                    DealKitty()
                Next
            Case WH.NHand
                For r = 1 To 12
                    DealNorth()
                    DealEast()
                    DealSouth()
                    DealWest()
                Next
                For r = 1 To 6
                    DealKitty()
                Next
            Case WH.WHand
                For r = 1 To 12
                    DealEast()
                    DealSouth()
                    DealWest()
                    DealNorth()
                Next
                For r = 1 To 6
                    DealKitty()
                Next
            Case WH.Phand
                For r = 1 To 12
                    DealSouth()
                    DealWest()
                    DealNorth()
                    DealEast()
                Next
                For r = 1 To 6
                    DealKitty()
                Next
        End Select
        ' Bidding starts only after all 54 cards have been placed.
        GetTheBids()
        DelayMs = My.Settings.Speed
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Each name handler saves the InputBox text to settings at once and copies it to that seat's
    ''' label, so the name lasts between runs.
    ''' </summary>
    Private Sub YourNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YourNameToolStripMenuItem.Click
        My.Settings.Pname = InputBox("Please enter your name here", "Your Name")
        My.Settings.Save()
        LblPlayer.Text = My.Settings.Pname
    End Sub

    Private Sub WestNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WestNameToolStripMenuItem.Click
        My.Settings.Wname = InputBox("Please enter West name here", "West Name")
        My.Settings.Save()
        LblWest.Text = My.Settings.Wname
    End Sub

    Private Sub NorthNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NorthNameToolStripMenuItem.Click
        My.Settings.Nname = InputBox("Please enter North name here", "North Name")
        My.Settings.Save()
        LblNorth.Text = My.Settings.Nname
    End Sub

    Private Sub EastNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EastNameToolStripMenuItem.Click
        My.Settings.Ename = InputBox("Please enter East name here", "East Name")
        My.Settings.Save()
        LblEast.Text = My.Settings.Ename
    End Sub

    ''' <summary>
    ''' The two scoring settings are kept exclusive: choosing one sets it True, sets the other False
    ''' and unchecks the other menu item before saving.
    ''' </summary>
    Private Sub SystemOneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemOneToolStripMenuItem.Click
        My.Settings.ScoringOne = True
        My.Settings.ScoringTwo = False
        SystemTwoToolStripMenuItem.Checked = False
        My.Settings.Save()
    End Sub

    Private Sub SystemTwoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemTwoToolStripMenuItem.Click
        My.Settings.ScoringTwo = True
        My.Settings.ScoringOne = False
        SystemOneToolStripMenuItem.Checked = False
        My.Settings.Save()
    End Sub

    Private Sub NumberGamesWonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberGamesWonToolStripMenuItem.Click
        ' The title depends on whether wins are more than half of the games played. With 6 won of
        ' 10, 6 > 5 gives "Beating 'Em"; with 5 of 10, or 0 of 0, the test is false and "Losing
        ' the battle" is shown.
        If My.Settings.NGWP > (0.5 * My.Settings.NGPlayed) Then
            MessageBox.Show(My.Settings.Pname & " You are now winning " & My.Settings.NGWP & " out of  " & My.Settings.NGPlayed & " ", "Beating 'Em", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show(My.Settings.Pname & " You are now winning " & My.Settings.NGWP & " out of  " & My.Settings.NGPlayed & " ", "Losing the battle", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub ResetStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetStatisticsToolStripMenuItem.Click
        Dim answer As MsgBoxResult
        ' Only a Yes answer clears both counters and saves them; No leaves the statistics as they
        ' are.
        answer = MsgBox("Do you really wish to put all game statistics back to zero?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm")
        If answer = MsgBoxResult.Yes Then
            My.Settings.NGWP = 0
            My.Settings.NGPlayed = 0
            My.Settings.Save()
        ElseIf answer = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Asks before every close. Yes disposes the form and End stops the process at once; No sets
    ''' e.Cancel so the window stays open.
    ''' </summary>
    Private Sub Table_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim answer As MsgBoxResult
        answer = MsgBox("Do you really want to leave even if you are in the middle of a game?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm")
        If answer = MsgBoxResult.Yes Then
            Me.Dispose()
            End
        ElseIf answer = MsgBoxResult.No Then
            e.Cancel = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' The order here matters. The registration dialog is modal and has to close before setup goes
    ''' on. MakingCards must run before the loop below, because the loop writes Cards(1) to
    ''' Cards(54).
    ''' </summary>
    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DelayMs = My.Settings.Speed
        If My.Settings.Registered = False Then
            Dim frmReg As New FrmRegister
            frmReg.ShowDialog(Me)
            frmReg.BringToFront()
        End If
        WriteNameLbls()
        MakingCards()
        ''''''''''' All cards to instock
        For A = 1 To 54
            Cards(A).Position = WH.InStock
        Next
        ' Runs after every card has been put in stock, so the table is built from a known empty
        ' state.
        SetItUp()
        UpdateStatus(My.Settings.Pname & " hello and Welcome to Bid Whist. Press F2 or use 'Game' Menu to start the game. ", 1)
    End Sub

    ''' <summary>
    ''' Same confirmation as closing the window. On Yes it disposes the form, asks the application
    ''' to exit and then ends the process.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim answer As MsgBoxResult
        answer = MsgBox("Do you really want to leave even if you are in the middle of a game?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm")
        If answer = MsgBoxResult.Yes Then
            Me.Dispose()
            Application.Exit()
            End
        ElseIf answer = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One button serves two stages, chosen by flags. While GettingDealer is set it hides the cards
    ''' marked NotWanted one at a time and then deals. After bidding, BiddingOver lets it settle the
    ''' kitty and start play.
    ''' </summary>
    Private Sub BtnNextHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextHand.Click
        If GettingDealer = True Then
            GettingDealer = False
            BtnNextHand.Visible = False
            CarryOn = True
            DelayMs = 100
            ' DelayMs of 100 makes each hidden card disappear with a short visible gap.
            For A = 1 To 54
                If Cards(A).Position = WH.NotWanted Then
                    CDs(A).Visible = False
                    PauseIt()
                End If
            Next
            UpdateStatus("Shuffling and dealing the cards. 12 each and 6 for the Kitty", 1)
            DealCards()
        Else
            If BiddingOver = True Then
                BiddingOver = False
                CarryOn = True
                BtnNextHand.Visible = False

                ' Applies only when trumps is NoSuit. If East, North or West holds card 53 or 54,
                ' that card is swapped into the kitty for the lowest-indexed kitty card in the
                ' range 1 to 52. For example, if East holds 54 and the kitty's lowest card is 7,
                ' card 7 goes to East and 54 to the kitty, and both layouts are redrawn. South's
                ' hand is not checked.
                If Trumps = Suits.NoSuit Then
                    If Cards(54).Position = WH.EHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.EHand
                                Cards(54).Position = WH.Kitty
                                SortBots(WH.EHand)
                                SortKitty()
                                ' Exit For stops after one swap, so each check trades exactly one
                                ' kitty card.
                                Exit For
                            End If
                        Next
                    End If
                    If Cards(53).Position = WH.EHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.EHand
                                Cards(53).Position = WH.Kitty
                                SortBots(WH.EHand)
                                SortKitty()
                                Exit For
                            End If
                        Next
                    End If
                    If Cards(54).Position = WH.NHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.NHand
                                Cards(54).Position = WH.Kitty
                                SortBots(WH.NHand)
                                SortKitty()
                                Exit For
                            End If
                        Next
                    End If
                    If Cards(53).Position = WH.NHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.NHand
                                Cards(53).Position = WH.Kitty
                                SortBots(WH.NHand)
                                SortKitty()
                                Exit For
                            End If
                        Next
                    End If
                    If Cards(54).Position = WH.WHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.WHand
                                Cards(54).Position = WH.Kitty
                                SortBots(WH.WHand)
                                SortKitty()
                                Exit For
                            End If
                        Next
                    End If
                    If Cards(53).Position = WH.WHand Then
                        For C = 1 To 52
                            If Cards(C).Position = WH.Kitty Then
                                Cards(C).Position = WH.WHand
                                Cards(53).Position = WH.Kitty
                                SortBots(WH.WHand)
                                SortKitty()
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' Any card still in the kitty goes back to stock and is hidden, so it plays no
                ' part in the tricks.
                For c = 1 To 54
                    If Cards(c).Position = WH.Kitty Then
                        Cards(c).Position = WH.InStock
                        CDs(c).Visible = False
                    End If
                Next
                ' WhoStarts must already have been set during bidding.
                PlayHand(WhoStarts)
            End If
            DelayMs = My.Settings.Speed
        End If
    End Sub

    ''' <summary>
    ''' Starts a new round only when GameStarted is false; otherwise it shows a message and does
    ''' nothing.
    ''' </summary>
    Private Sub NewGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGameToolStripMenuItem.Click
        If GameStarted = True Then
            MessageBox.Show(My.Settings.Pname & " you are in the middle of a game. Please finish the current one before starting a new one.", "Finish Game", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        DealNewRound()
    End Sub

    Private Sub RulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RulesToolStripMenuItem.Click
        BWRules.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the first card Who holds in the suit's block (diamonds 1-13, clubs 14-26, hearts
    ''' 27-39, spades 40-52). The first index in the block is treated as the lowest card. Returns 0,
    ''' not -1, when Who has none of the suit.
    ''' </summary>
    Private Function LowestCardSuitHighNT(ByVal TheSuit As Suits, ByVal Who As WH) As Integer
        LowestCardSuitHighNT = 0
        ' Any other suit value, such as NoSuit, matches no case and leaves the result 0.
        Select Case TheSuit
            Case Suits.Diamonds
                For A = 1 To 13
                    If Cards(A).Position = Who Then
                        LowestCardSuitHighNT = A
                        Exit For
                    End If
                Next
            Case Suits.Clubs
                For A = 14 To 26
                    If Cards(A).Position = Who Then
                        LowestCardSuitHighNT = A
                        Exit For
                    End If
                Next
            Case Suits.Hearts
                For A = 27 To 39
                    If Cards(A).Position = Who Then
                        LowestCardSuitHighNT = A
                        Exit For
                    End If
                Next
            Case Suits.Spades
                For A = 40 To 52
                    If Cards(A).Position = Who Then
                        LowestCardSuitHighNT = A
                        Exit For
                    End If
                Next
        End Select
    End Function

    ''' <summary>
    ''' Scans Who's cards 1 to 52 for any card of StartSuit whose ValueHighNT is above the led
    ''' card's, and stops at the first one. StartCard and StartSuit must already be set. Cards 53
    ''' and 54 are never looked at.
    ''' </summary>
    Private Function BeatStartCardQueryHighNT(ByVal Who As WH) As Boolean
        BeatStartCardQueryHighNT = False
        For r = 1 To 52
            If Cards(r).Position = Who Then
                If Cards(r).btSuit = StartSuit Then
                    If Cards(r).ValueHighNT > (Cards(StartCard).ValueHighNT) Then
                        BeatStartCardQueryHighNT = True
                        Exit For
                    End If
                Else
                End If
            Else
            End If
        Next
    End Function

    ''' <summary>
    ''' Picks the second seat's card. When Who can follow suit it plays the first-index card of the
    ''' suit if the lead is an Ace or cannot be beaten; otherwise it plays the first card in index
    ''' order that beats the lead. When Who is void it discards through GetLowestCardHand.
    ''' SecondCard and SecondSuit are then set, and the third and fourth seat logic reads them.
    ''' </summary>
    Private Sub PlaySecondCardHighNT(ByVal Who As WH)
        Dim CardPicked As Integer = -1
        If HasStartSuit(Who) = True Then
            If Cards(StartCard).ValueHighNT = ValHighNT.Ace Then
                CardPicked = LowestCardSuitHighNT(StartSuit, Who)
            ElseIf BeatStartCardQueryHighNT(Who) = False Then
                CardPicked = LowestCardSuitHighNT(StartSuit, Who)
            Else
                ' Reached only when BeatStartCardQueryHighNT found a winner, so this loop always
                ' sets CardPicked.
                For a = 1 To 52
                    If Cards(a).Position = Who Then
                        If Cards(a).btSuit = StartSuit Then
                            If Cards(a).ValueHighNT > (Cards(StartCard).ValueHighNT) Then
                                CardPicked = a
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Else
            CardPicked = GetLowestCardHand(Who, HighLow.HighPlay, True)
        End If

        ' Fallback when nothing was chosen: it takes the first card Who holds scanning up from 1,
        ' which can include 53 or 54.
        If CardPicked = -1 Then
            For a = 1 To 54
                If Cards(a).Position = Who Then
                    CardPicked = a
                    Exit For
                End If
            Next
        End If
        If CardPicked = -1 Then MsgBox(" Something wrong regarding second card " & Who & " did not find one to play")

        SecondCard = CardPicked
        SecondSuit = Cards(SecondCard).btSuit
        PlayCard(Who, SecondCard)
    End Sub
    ''' <summary>
    ''' Compares the led card with the second card. It returns True when the lead is an Ace, when
    ''' the second player did not follow suit, or when the second card of the led suit ranks lower.
    ''' With ValueHighNT 12 led and 10 followed it is True; with 10 led and 12 followed it is False.
    ''' </summary>
    Private Function PartnerWinningThirdHighNT() As Boolean
        PartnerWinningThirdHighNT = False
        If Cards(StartCard).ValueHighNT = ValHighNT.Ace Then
            Return True
        End If
        If StartSuit = SecondSuit Then
            If Cards(StartCard).ValueHighNT > Cards(SecondCard).ValueHighNT Then
                Return True
            Else
                Return False
            End If
        ElseIf SecondSuit <> StartSuit Then
            Return True
        Else
        End If
    End Function

    ''' <summary>
    ''' Picks the third seat's card. When Who can follow suit it plays low if the lead is an Ace, if
    ''' PartnerWinningThirdHighNT holds, or if the second card is an Ace of the led suit. Otherwise
    ''' it tries, in order, an Ace of the suit, a King when CardPlayed(13) is true, the first card
    ''' beating the second card, and an Ace by ValueHighNT, and plays low if all of these fail.
    ''' ThirdCard and ThirdSuit are recorded for the fourth seat.
    ''' </summary>
    Private Sub PlayThirdCardHighNT(ByVal Who As WH)
        Dim CardPicked As Integer = -1
        If HasStartSuit(Who) = True Then
            If Cards(StartCard).ValueHighNT = ValHighNT.Ace Then
                CardPicked = LowestCardSuitHighNT(StartSuit, Who)
            ElseIf PartnerWinningThirdHighNT() = True Then
                CardPicked = LowestCardSuitHighNT(StartSuit, Who)
            ElseIf Cards(SecondCard).ValueHigh = ValHigh.Ace And SecondSuit = StartSuit Then
                CardPicked = LowestCardSuitHighNT(StartSuit, Who)
            Else
                For a = 1 To 52
                    ' The SecondSuit = StartSuit test means the first three searches run only when
                    ' the second player followed suit; otherwise the choice falls through to the
                    ' Ace check at 460 and then to the lowest card.
                    If Cards(a).Position = Who And SecondSuit = StartSuit Then
                        If Cards(a).btSuit = StartSuit Then
                            If Cards(a).ValueHigh = ValHigh.Ace Then
                                CardPicked = a
                                Exit For
                            End If
                        End If
                    End If
                Next
                If CardPicked = -1 Then
                    For a = 1 To 52
                        If Cards(a).Position = Who And SecondSuit = StartSuit Then
                            If Cards(a).btSuit = StartSuit Then
                                If Cards(a).ValueHigh = ValHigh.King And CardPlayed(13) = True Then
                                    CardPicked = a
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
                If CardPicked = -1 Then
                    For a = 1 To 52
                        If Cards(a).Position = Who And SecondSuit = StartSuit Then
                            If Cards(a).btSuit = StartSuit And Cards(a).ValueHighNT > Cards(SecondCard).ValueHighNT Then
                                CardPicked = a
                                Exit For
                            End If
                        End If
                    Next
                End If
                If CardPicked = -1 Then
                    For a = 1 To 52
                        If Cards(a).Position = Who Then
                            If Cards(a).btSuit = StartSuit And Cards(a).ValueHighNT = ValHighNT.Ace Then
                                CardPicked = a
                                Exit For
                            End If
                        End If
                    Next
                End If

                If CardPicked = -1 Then
                    CardPicked = LowestCardSuitHighNT(StartSuit, Who)
                End If

            End If
        Else
            CardPicked = GetLowestCardHand(Who, HighLow.HighPlay, True)
        End If

        ' Fallback scans down from 52, so it takes the highest index Who holds in 1 to 52, unlike
        ' the second-seat fallback, which scans up to 54.
        If CardPicked = -1 Then
            For a = 52 To 1 Step -1
                If Cards(a).Position = Who Then
                    CardPicked = a
                    Exit For
                End If
            Next
        End If
        ThirdCard = CardPicked
        ThirdSuit = Cards(ThirdCard).btSuit
        PlayCard(Who, ThirdCard)
    End Sub
    ''' <summary>
    ''' Decides whether the second card is currently winning the trick. It returns False when the
    ''' second player did not follow. When all three followed, it returns True only if the second
    ''' card beats both the lead and the third card. When only the second followed, it returns True
    ''' if the second card beats the lead. For example, with ValueHighNT 9 led, 11 second and 10
    ''' third it is True; with 12 third it is False.
    ''' </summary>
    Private Function PartnerWinningFourthHighNT() As Boolean
        PartnerWinningFourthHighNT = False
        If SecondSuit <> StartSuit Then
            Return False
        End If

        ' Returns early when the second card is below either of the others, so the following test
        ' can only return True.
        If StartSuit = SecondSuit And StartSuit = ThirdSuit Then
            If Cards(SecondCard).ValueHighNT < Cards(StartCard).ValueHighNT Or Cards(SecondCard).ValueHighNT < Cards(ThirdCard).ValueHighNT Then
                Return False
            End If
        End If

        If SecondSuit = StartSuit And ThirdSuit = StartSuit Then
            If Cards(SecondCard).ValueHighNT > Cards(StartCard).ValueHighNT And Cards(SecondCard).ValueHighNT > (Cards(ThirdCard).ValueHighNT) Then
                Return True
            End If
        End If

        ' Reaching End Function without a Return leaves the value False, which was set at the
        ' start.
        If SecondSuit = StartSuit And ThirdSuit <> StartSuit Then
            If Cards(SecondCard).ValueHighNT > Cards(StartCard).ValueHighNT Then
                Return True
            Else
            End If
        Else
        End If

    End Function

End Class
