''' <summary>
''' Exercises the registration dialog and the table's menus through their controls, with WhenShown
''' answering each dialog or message box as it opens and Captions recording what was shown. Settings
''' is the saved application settings, so tests reload it to see what was stored and put back the
''' names they change.
''' </summary>
Public Class TrialAndMenuTests

    Private ReadOnly Settings As Bid_Whist.My.MySettings = Bid_Whist.My.MySettings.Default

    <Fact>
    Public Sub WrongCodeIsRefusedAndNothingIsRegistered()
        OnUi(Sub()
                 TheTable()
                 Dim Reg As New FrmRegister
                 ' The handler acts once the dialog is open, since ShowDialog blocks until it
                 ' closes.
                 WhenShown(Function(F) F Is Reg, Sub(F)
                                                     Reg.TextBox1.Text = "NOT-A-CODE"
                                                     Reg.BtnRegister.PerformClick()
                                                     Reg.Close()
                                                 End Sub)
                 Reg.ShowDialog()
                 ' A wrong code shows a message and leaves the registered flag False.
                 Assert.Contains("Wrong code", Captions)
                 Assert.False(Settings.Registered)
             End Sub)
    End Sub

    <Fact>
    Public Sub EachStartUsesASessionAndWithNoneLeftFreePlayIsHidden()
        OnUi(Sub()
                 TheTable()
                 Dim FreePlay = True, NoThanks = False
                 ' Each showing of the dialog takes one session, including the one where free play
                 ' is already hidden; the loop ends there, with none left and No Thanks offered.
                 Do While FreePlay
                     Dim Before = Settings.NumUses
                     Dim Reg As New FrmRegister
                     WhenShown(Function(F) F Is Reg, Sub(F)
                                                         FreePlay = Reg.BtnPlayFree.Visible
                                                         NoThanks = Reg.BtnNoTks.Visible
                                                         If FreePlay Then Reg.BtnPlayFree.PerformClick() Else Reg.Close()
                                                     End Sub)
                     Reg.ShowDialog()
                     Assert.Equal(Before - 1, Settings.NumUses)
                 Loop
                 Assert.Equal(0, Settings.NumUses)
                 Assert.True(NoThanks)
                 Assert.Contains("Need to register", Captions)
                 Assert.False(Settings.Registered)
             End Sub)
    End Sub

    <Fact>
    Public Sub RulesShowTheRulesAsFormattedTextAndClose()
        OnUi(Sub()
                 Dim Shown = ""
                 WhenShown(Function(F) TypeOf F Is BWRules, Sub(F)
                                                                Shown = DirectCast(F, BWRules).RtfRules.Text
                                                                DirectCast(F, BWRules).CloseBtn.PerformClick()
                                                            End Sub)
                 TheTable().RulesToolStripMenuItem.PerformClick()
                 Assert.StartsWith("Rules of Bid Whist", Shown)
                 ' RichTextBox.Text holds only plain text, so no \rtf in it means the rules were
                 ' loaded as formatted text and not shown as raw markup.
                 Assert.DoesNotContain("\rtf", Shown)
                 ' After the close button the default form instance is no longer visible.
                 Assert.False(Bid_Whist.My.MyProject.Forms.BWRules.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndDescription()
        OnUi(Sub()
                 TheTable().AboutToolStripMenuItem.PerformClick()
                 Dim About = Bid_Whist.My.MyProject.Forms.AboutBox1
                 Assert.True(About.Visible)
                 Assert.Equal("Bid Whist", About.LabelTitle.Text)
                 Assert.Equal("Version 1.0.0.0", About.LabelVersion.Text)
                 Assert.Contains("South with North", About.LabelDescription.Text)
                 About.OKButton.PerformClick()
                 Assert.False(About.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub EnteredNamesAreSavedAndShown()
        OnUi(Sub()
                 Dim T = TheTable()
                 Dim Menus = {T.YourNameToolStripMenuItem, T.WestNameToolStripMenuItem, T.NorthNameToolStripMenuItem, T.EastNameToolStripMenuItem}
                 Dim Labels = {T.LblPlayer, T.LblWest, T.LblNorth, T.LblEast}
                 Dim Originals = {Settings.Pname, Settings.Wname, Settings.Nname, Settings.Ename}
                 For i = 0 To 3
                     Dim Name = "Name" & i
                     ' The name dialog is found as the form holding a text box; the name is typed,
                     ' OK pressed, and it must then appear on that seat's label.
                     WhenShown(Function(F) Controls(F).OfType(Of TextBox)().Any(), Sub(F)
                                                                                    Controls(F).OfType(Of TextBox)().First().Text = Name
                                                                                    Press(F, "OK")
                                                                                End Sub)
                     Menus(i).PerformClick()
                     Assert.Equal(Name, Labels(i).Text)
                 Next
                 ' After Reload the four names must come from the saved settings.
                 Settings.Reload()
                 Assert.Equal({"Name0", "Name1", "Name2", "Name3"}, {Settings.Pname, Settings.Wname, Settings.Nname, Settings.Ename})
                 ' The earlier names are put back and saved, leaving the shared settings as they
                 ' were.
                 Settings.Pname = Originals(0) : Settings.Wname = Originals(1) : Settings.Nname = Originals(2) : Settings.Ename = Originals(3)
                 Settings.Save()
             End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsShowGamesWonAndResetOnlyOnYes()
        OnUi(Sub()
                 Dim T = TheTable()
                 ' Three played with two won gives the winning message.
                 Settings.NGPlayed = 3
                 Settings.NGWP = 2
                 T.NumberGamesWonToolStripMenuItem.PerformClick()
                 Assert.Equal("Beating 'Em", Captions.Last())
                 ' A reset not answered Yes leaves both counts; answered Yes it sets both to 0,
                 ' and with none won the message turns to losing.
                 T.ResetStatisticsToolStripMenuItem.PerformClick()
                 Assert.Equal({2L, 3L}, {Settings.NGWP, Settings.NGPlayed})
                 WhenShown("Confirm", "Yes")
                 T.ResetStatisticsToolStripMenuItem.PerformClick()
                 Assert.Equal({0L, 0L}, {Settings.NGWP, Settings.NGPlayed})
                 T.NumberGamesWonToolStripMenuItem.PerformClick()
                 Assert.Equal("Losing the battle", Captions.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub ScoringSystemIsSavedAndTheOtherUnchecked()
        OnUi(Sub()
                 Dim T = TheTable()
                 ' Choosing one system clears the other's check, and the choice is saved as two
                 ' settings kept opposite.
                 T.SystemOneToolStripMenuItem.PerformClick()
                 T.SystemTwoToolStripMenuItem.PerformClick()
                 Settings.Reload()
                 Assert.True(Settings.ScoringTwo)
                 Assert.False(Settings.ScoringOne)
                 Assert.False(T.SystemOneToolStripMenuItem.Checked)
                 T.SystemOneToolStripMenuItem.PerformClick()
                 Settings.Reload()
                 Assert.True(Settings.ScoringOne)
                 Assert.False(Settings.ScoringTwo)
                 Assert.False(T.SystemTwoToolStripMenuItem.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitAndClosingAskAndNoStays()
        OnUi(Sub()
                 Dim T = TheTable()
                 Dim Asked = Captions.Count
                 ' Both the Exit item and closing the form ask through a Confirm box; neither
                 ' closes the table, so it stays shown.
                 T.ExitToolStripMenuItem.PerformClick()
                 T.Close()
                 Assert.Equal({"Confirm", "Confirm"}, Captions.Skip(Asked))
                 Assert.True(T.Visible)
             End Sub)
    End Sub

End Class
