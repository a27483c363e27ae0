' Decides the winner of a four-card trick in which the lowest card of the led suit wins, except
' that the top-numbered card of that suit's range beats all others. Cards are integers read from
' shared VarsAndSetup fields, and the led suit maps to a block of thirteen numbers: Diamonds 1–13,
' Clubs 14–26, Hearts 27–39 and Spades 40–52. Off-suit cards fall outside the led block, so they
' never match and cannot win. The result goes into VarsAndSetup.TrickWinner as the matching
' PlayingFirst..PlayingFourth seat, so all four cards and seats must be set before the call. If no
' card matches, TrickWinner keeps whatever value it had before.
Partial Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every block exits as soon as it assigns a winner, so the first match found decides the trick
    ''' and later checks never run.
    ''' </summary>
    Public Sub GetWinnerTrickLowNT()
        ' Shared loop counter for all four suit blocks. It walks card numbers upward, so the first
        ' value that any seat holds is the lowest in-suit card.
        Dim b As Integer
        ' Each suit block runs in two stages. First, any seat holding the block's top number wins
        ' outright. Otherwise the lowest card in the rest of the block wins.
        If VarsAndSetup.StartSuit = VarsAndSetup.Suits.Diamonds Then
            ' 13 is tested before the low scan. For example, with cards 2, 13, 5, 9, the second
            ' seat wins even though 2 is lower.
            If VarsAndSetup.StartCard = 13 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                Exit Sub
            End If
            If VarsAndSetup.SecondCard = 13 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                Exit Sub
            End If
            If VarsAndSetup.ThirdCard = 13 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                Exit Sub
            End If
            If VarsAndSetup.FourthCard = 13 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                Exit Sub
            End If
            ' Runs the low scan only when at least one card lies in 1–12. If none does, control
            ' falls through the later suit tests, none of which match, and TrickWinner is left
            ' unchanged.
            If (VarsAndSetup.StartCard >= 1 And VarsAndSetup.StartCard <= 12) Or (VarsAndSetup.SecondCard >= 1 And VarsAndSetup.SecondCard <= 12) Or (VarsAndSetup.ThirdCard >= 1 And VarsAndSetup.ThirdCard <= 12) Or (VarsAndSetup.FourthCard >= 1 And VarsAndSetup.FourthCard <= 12) Then
                ' Ascending scan. For example, with cards 7, 3, 20, 9 the 20 is off-suit and
                ' skipped, and b=3 matches SecondCard first, so PlayingSecond wins.
                For b = 1 To 12
                    ' For each b the seats are tested in play order, so if two seats held the same
                    ' number, the earlier seat would win.
                    If VarsAndSetup.StartCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                        Exit Sub
                    End If
                    If VarsAndSetup.SecondCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                        Exit Sub
                    End If
                    If VarsAndSetup.ThirdCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                        Exit Sub
                    End If
                    If VarsAndSetup.FourthCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                        Exit Sub
                    End If
                Next
            End If
        End If

        ' Same two-stage rule for the 14–26 block, with 26 as the outright winner.
        If VarsAndSetup.StartSuit = VarsAndSetup.Suits.Clubs Then
            If VarsAndSetup.StartCard = 26 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                Exit Sub
            End If
            If VarsAndSetup.SecondCard = 26 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                Exit Sub
            End If
            If VarsAndSetup.ThirdCard = 26 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                Exit Sub
            End If
            If VarsAndSetup.FourthCard = 26 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                Exit Sub
            End If
            ' For example, with cards 18, 26, 15, 3, the 26 has already won above. With 18, 22,
            ' 15, 3, the scan finds 15 and the third seat wins, while 3 is off-suit and ignored.
            If (VarsAndSetup.StartCard >= 14 And VarsAndSetup.StartCard <= 25) Or (VarsAndSetup.SecondCard >= 14 And VarsAndSetup.SecondCard <= 25) Or (VarsAndSetup.ThirdCard >= 14 And VarsAndSetup.ThirdCard <= 25) Or (VarsAndSetup.FourthCard >= 14 And VarsAndSetup.FourthCard <= 25) Then
                For b = 14 To 25
                    If VarsAndSetup.StartCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                        Exit Sub
                    End If
                    If VarsAndSetup.SecondCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                        Exit Sub
                    End If
                    If VarsAndSetup.ThirdCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                        Exit Sub
                    End If
                    If VarsAndSetup.FourthCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                        Exit Sub
                    End If
                Next
            End If
        End If

        ' Same two-stage rule for the 27–39 block, with 39 as the outright winner.
        If VarsAndSetup.StartSuit = VarsAndSetup.Suits.Hearts Then
            If VarsAndSetup.StartCard = 39 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                Exit Sub
            End If
            If VarsAndSetup.SecondCard = 39 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                Exit Sub
            End If
            If VarsAndSetup.ThirdCard = 39 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                Exit Sub
            End If
            If VarsAndSetup.FourthCard = 39 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                Exit Sub
            End If
            ' The low scan covers 27–38. Cards outside that range, including other suits, never
            ' equal b.
            If (VarsAndSetup.StartCard >= 27 And VarsAndSetup.StartCard <= 38) Or (VarsAndSetup.SecondCard >= 27 And VarsAndSetup.SecondCard <= 38) Or (VarsAndSetup.ThirdCard >= 27 And VarsAndSetup.ThirdCard <= 38) Or (VarsAndSetup.FourthCard >= 27 And VarsAndSetup.FourthCard <= 38) Then
                For b = 27 To 38
                    If VarsAndSetup.StartCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                        Exit Sub
                    End If
                    If VarsAndSetup.SecondCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                        Exit Sub
                    End If
                    If VarsAndSetup.ThirdCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                        Exit Sub
                    End If
                    If VarsAndSetup.FourthCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                        Exit Sub
                    End If
                Next
            End If
        End If

        ' Same two-stage rule for the 40–52 block, with 52 as the outright winner.
        If VarsAndSetup.StartSuit = VarsAndSetup.Suits.Spades Then
            If VarsAndSetup.StartCard = 52 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                Exit Sub
            End If
            If VarsAndSetup.SecondCard = 52 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                Exit Sub
            End If
            If VarsAndSetup.ThirdCard = 52 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                Exit Sub
            End If
            If VarsAndSetup.FourthCard = 52 Then
                VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                Exit Sub
            End If
            ' For example, with cards 45, 41, 50, 12, no 52 is present, so the scan reaches 41
            ' before 45 and the second seat wins.
            If (VarsAndSetup.StartCard >= 40 And VarsAndSetup.StartCard <= 51) Or (VarsAndSetup.SecondCard >= 40 And VarsAndSetup.SecondCard <= 51) Or (VarsAndSetup.ThirdCard >= 40 And VarsAndSetup.ThirdCard <= 51) Or (VarsAndSetup.FourthCard >= 40 And VarsAndSetup.FourthCard <= 51) Then
                For b = 40 To 51
                    If VarsAndSetup.StartCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFirst
                        Exit Sub
                    End If
                    If VarsAndSetup.SecondCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingSecond
                        Exit Sub
                    End If
                    If VarsAndSetup.ThirdCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingThird
                        Exit Sub
                    End If
                    ' The fourth seat is tested last for each b. If the loop ends with no match,
                    ' the method returns without setting TrickWinner.
                    If VarsAndSetup.FourthCard = b Then
                        VarsAndSetup.TrickWinner = VarsAndSetup.PlayingFourth
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

End Class
