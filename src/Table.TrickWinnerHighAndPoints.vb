Option Explicit On
Option Strict Off
Partial Public Class Table
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Sets TrickWinner from the four played card numbers. The order of the checks is the ranking:
	''' 54, then 53, then the top trump, then the rest of trumps, then the led suit. Each suit is a
	''' block of 13 with its highest card at the top (13, 26, 39, 52). If no branch matches,
	''' TrickWinner keeps its previous value.
	''' </summary>
	Private Sub GetWinnerTrickHigh()
		Dim i As Integer

		'ummm first name is not unique here as I need to put what the Phand is so I am using first name for game interest
		'needs to check the highest card and tell who won - wouldn't it be better if it returned the person who won, that way I know what to
		'highlight and light the score - Hmmm that is getting too complicated and you can always make sure that the one who wins goes first it
		'is acceptable - very quick edit just changed my mind about the way it worked to the return to using first name as unique 
		If StartCard = 54 Then
			TrickWinner = PlayingFirst

		ElseIf SecondCard = 54 Then
			TrickWinner = PlayingSecond

		ElseIf ThirdCard = 54 Then
			TrickWinner = PlayingThird

		ElseIf FourthCard = 54 Then
			TrickWinner = PlayingFourth

			'if there is no joker then get the cards and compare them
			'commented as you know what this does now and basically it is borring but gotta like if statements :0)
		ElseIf StartCard = 53 Then
			TrickWinner = PlayingFirst

		ElseIf SecondCard = 53 Then
			TrickWinner = PlayingSecond

		ElseIf ThirdCard = 53 Then
			TrickWinner = PlayingThird

		ElseIf FourthCard = 53 Then
			TrickWinner = PlayingFourth

		Else

			' The trump blocks run before the led-suit blocks. When no played card is a trump,
			' execution falls through to StartSuit below. A Trumps value matching no suit skips
			' straight there.
			If Trumps = Suits.Diamonds Then

				If StartCard = 13 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 13 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 13 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 13 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 1 And StartCard <= 12) Or (SecondCard >= 1 And SecondCard <= 12) Or (ThirdCard >= 1 And ThirdCard <= 12) Or (FourthCard >= 1 And FourthCard <= 12) Then
					' Counting down from the top of the block means the first match is the highest
					' card of that suit in the trick.
					For i = 12 To 1 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If Trumps = Suits.Clubs Then

				If StartCard = 26 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 26 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 26 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 26 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 14 And StartCard <= 25) Or (SecondCard >= 14 And SecondCard <= 25) Or (ThirdCard >= 14 And ThirdCard <= 25) Or (FourthCard >= 14 And FourthCard <= 25) Then
					For i = 25 To 14 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If Trumps = Suits.Hearts Then

				If StartCard = 39 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 39 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 39 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 39 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 27 And StartCard <= 38) Or (SecondCard >= 27 And SecondCard <= 38) Or (ThirdCard >= 27 And ThirdCard <= 38) Or (FourthCard >= 27 And FourthCard <= 38) Then
					For i = 38 To 27 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If Trumps = Suits.Spades Then

				If StartCard = 52 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 52 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 52 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 52 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 40 And StartCard <= 51) Or (SecondCard >= 40 And SecondCard <= 51) Or (ThirdCard >= 40 And ThirdCard <= 51) Or (FourthCard >= 40 And FourthCard <= 51) Then
					For i = 51 To 40 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
				'OK so this is all the trumps done but now we need to work out what to do if no trumps 0 basically repeat the above but change all the trumps to
				'start suits
			End If
			'OK so that is the trumps done now work how to code the rest
			If StartSuit = Suits.Diamonds Then

				' Reached only when no joker or trump decided the trick. Cards outside both trumps
				' and the led suit can never win.
				If StartCard = 13 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 13 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 13 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 13 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 1 And StartCard <= 12) Or (SecondCard >= 1 And SecondCard <= 12) Or (ThirdCard >= 1 And ThirdCard <= 12) Or (FourthCard >= 1 And FourthCard <= 12) Then
					For i = 12 To 1 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If StartSuit = Suits.Clubs Then

				If StartCard = 26 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 26 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 26 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 26 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 14 And StartCard <= 25) Or (SecondCard >= 14 And SecondCard <= 25) Or (ThirdCard >= 14 And ThirdCard <= 25) Or (FourthCard >= 14 And FourthCard <= 25) Then
					For i = 25 To 14 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If StartSuit = Suits.Hearts Then

				If StartCard = 39 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 39 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 39 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 39 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 27 And StartCard <= 38) Or (SecondCard >= 27 And SecondCard <= 38) Or (ThirdCard >= 27 And ThirdCard <= 38) Or (FourthCard >= 27 And FourthCard <= 38) Then
					For i = 38 To 27 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Return
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Return
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Return
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Return
						End If
					Next
				End If
			End If

			If StartSuit = Suits.Spades Then

				If StartCard = 52 Then
					TrickWinner = PlayingFirst
					Return
				ElseIf SecondCard = 52 Then
					TrickWinner = PlayingSecond
					Return
				ElseIf ThirdCard = 52 Then
					TrickWinner = PlayingThird
					Return
				ElseIf FourthCard = 52 Then
					TrickWinner = PlayingFourth
					Return
					'if there is no king then get the cards and compare them
				ElseIf (StartCard >= 40 And StartCard <= 51) Or (SecondCard >= 40 And SecondCard <= 51) Or (ThirdCard >= 40 And ThirdCard <= 51) Or (FourthCard >= 40 And FourthCard <= 51) Then
					' This loop leaves with Exit For rather than Return, which has the same effect
					' because the Sub ends right after.
					For i = 51 To 40 Step -1
						If StartCard = i Then
							TrickWinner = PlayingFirst
							Exit For
						ElseIf SecondCard = i Then
							TrickWinner = PlayingSecond
							Exit For
						ElseIf ThirdCard = i Then
							TrickWinner = PlayingThird
							Exit For
						ElseIf FourthCard = i Then
							TrickWinner = PlayingFourth
							Exit For
						End If
					Next
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Turns the four trick cards face down and stacks them in the centre. It marks them played and
	''' in stock, then slides only the fourth card toward the winner's seat.
	''' </summary>
	Private Sub JustMoveCardsOut()
		'rather as we have a set time and don't need to card off what was played we can run this sub instead to make stuff easier.
		If StartCard <= 0 Or SecondCard <= 0 Or ThirdCard <= 0 Or FourthCard <= 0 Then
			' Execution carries on after this message is closed.
			MessageBox.Show("Seems to be an error as one of the cards has no value this in moving cards out", " Error in moving out", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End If
		' Each step pauses 250 ms here. The end of the Sub restores the user's Speed setting, so
		' any early exit added in between would leave the short delay in effect.
		DelayMs = 250
		PauseIt()
		CDs(StartCard).Image = My.Resources.CardBack
		PauseIt()
		CDs(SecondCard).Image = My.Resources.CardBack
		PauseIt()
		CDs(ThirdCard).Image = My.Resources.CardBack
		PauseIt()
		CDs(FourthCard).Image = My.Resources.CardBack
		PauseIt()
		CDs(StartCard).Location = New Point(300, 270)
		CDs(SecondCard).Location = New Point(300, 270)
		CDs(ThirdCard).Location = New Point(300, 270)
		CDs(FourthCard).Location = New Point(300, 270)
		Cards(StartCard).Position = WH.InStock
		Cards(SecondCard).Position = WH.InStock
		Cards(ThirdCard).Position = WH.InStock
		Cards(FourthCard).Position = WH.InStock
		CardPlayed(StartCard) = True
		CardPlayed(SecondCard) = True
		CardPlayed(ThirdCard) = True
		CardPlayed(FourthCard) = True
		'move to trick winners hand
		CDs(StartCard).Visible = False
		' The first three are hidden at the centre. The fourth stands in for the whole trick and
		' moves in two steps toward the winner.
		CDs(SecondCard).Visible = False
		CDs(ThirdCard).Visible = False


		' A TrickWinner matching none of the four seats skips the movement, and the card is simply
		' hidden.
		If TrickWinner = WH.Phand Then

			CDs(FourthCard).Location = New Point(290, 380)
			CDs(FourthCard).BringToFront()
			PauseIt()
			CDs(FourthCard).Location = New Point(250, 470)
			CDs(FourthCard).BringToFront()
			PauseIt()

		ElseIf TrickWinner = WH.WHand Then

			CDs(FourthCard).Location = New Point(140, 220)
			CDs(FourthCard).BringToFront()
			PauseIt()
			CDs(FourthCard).Location = New Point(27, 205)
			CDs(FourthCard).BringToFront()
			PauseIt()

		ElseIf TrickWinner = WH.NHand Then

			CDs(FourthCard).Location = New Point(270, 150)
			CDs(FourthCard).BringToFront()
			PauseIt()
			CDs(FourthCard).Location = New Point(240, 50)
			CDs(FourthCard).BringToFront()
			PauseIt()

		ElseIf TrickWinner = WH.EHand Then

			CDs(FourthCard).Location = New Point(430, 190)
			CDs(FourthCard).BringToFront()
			PauseIt()
			CDs(FourthCard).Location = New Point(580, 170)
			CDs(FourthCard).BringToFront()
			PauseIt()

		End If

		' Hiding it here means no trick card stays shown on the table. Its location stays wherever
		' the last step put it.
		CDs(FourthCard).Visible = False
		DelayMs = My.Settings.Speed
	End Sub

	Private Function GetThePoints(ByVal NT As Boolean, ByVal TheBid As Integer, ByVal TricksMade As Integer, ByVal Who As WH) As Integer
		Dim TheBidInTricks As Byte = 0
		Dim HandPoints As Integer = 0
		' TheBidInTricks is the bid plus six, so a bid of 4 needs 10 of the 13 tricks. A bid
		' outside 3 to 7 leaves it at 0, and any hand then counts as made.
		Select Case TheBid
			Case 3
				TheBidInTricks = 9
			Case 4
				TheBidInTricks = 10
			Case 5
				TheBidInTricks = 11
			Case 6
				TheBidInTricks = 12
			Case 7
				TheBidInTricks = 13
		End Select
		' Made: the bid plus one point per overtrick, doubled for no trumps. A bid of 4 taking 12
		' tricks gives 4 + 2 = 6, or 12 in no trumps.
		If TricksMade >= TheBidInTricks Then
			HandPoints = HandPoints + TheBid
			If TricksMade > TheBidInTricks Then
				HandPoints = HandPoints + (TricksMade - TheBidInTricks)
			End If
			If NT Then HandPoints = HandPoints * 2
			If Who = WH.Phand Then
				MessageBox.Show(My.Settings.Pname & " you have gained " & HandPoints & " in this hand.", "Points Gained", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			Else
				MessageBox.Show(My.Settings.Pname & " Their team have gained " & HandPoints & " in this hand.", "Points Gained", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If
		Else
			' Set: the result is negative and is the bid alone, with no per-trick penalty, doubled
			' in no trumps. A bid of 5 in no trumps that is set returns -10.
			If NT = False Then HandPoints = HandPoints - TheBid
			If NT = True Then HandPoints = HandPoints - TheBid * 2

			If Who = WH.Phand Then
				MessageBox.Show(My.Settings.Pname & " you have lost " & HandPoints & " in this hand.", "Points Lost for being Set", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			Else
				MessageBox.Show(My.Settings.Pname & " Their team have lost " & HandPoints & " in this hand.", "Points lost for being Set", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			End If

			' With ScoringTwo on, defenders who took more than 7 tricks get the excess added
			' straight to their running total and label, apart from the returned value, so 9
			' tricks adds 2. Only a Phand or WHand bidder triggers this; a set NHand or EHand
			' gives no bonus here.
			If My.Settings.ScoringTwo And Who = WH.Phand Then
				If TricksTeamW > 7 Then
					PointsWTeam = PointsWTeam + (TricksTeamW - 7)
					MessageBox.Show(My.Settings.Pname & " as you were set their team gain " & (TricksTeamW - 7) & " for tricks made over 7.", "Their gain", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
					LblTheirScore.Text = PointsWTeam
				End If
			End If

			' Mirror of the block above for when the other side bid and was set.
			If My.Settings.ScoringTwo And Who = WH.WHand Then
				If TricksTeamP > 7 Then
					PointsPTeam = PointsPTeam + (TricksTeamP - 7)
					MessageBox.Show(My.Settings.Pname & " as they were set your team gain " & (TricksTeamP - 7) & " for tricks made over 7.", "Your gain", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
					LblYourScore.Text = PointsPTeam
				End If
			End If
		End If
		GetThePoints = HandPoints
	End Function

End Class
