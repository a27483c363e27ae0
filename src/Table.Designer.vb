<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Table
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusArea As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterNamesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YourNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WestNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NorthNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EastNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberGamesWonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FramScores As System.Windows.Forms.GroupBox
    Friend WithEvents LblTheirScore As System.Windows.Forms.Label
    Friend WithEvents LblYourScore As System.Windows.Forms.Label
    Friend WithEvents LblPointsTotal As System.Windows.Forms.Label
    Friend WithEvents LblTheirMade As System.Windows.Forms.Label
    Friend WithEvents LblYourMade As System.Windows.Forms.Label
    Friend WithEvents LblPointsHand As System.Windows.Forms.Label
    Friend WithEvents LblTheirBid As System.Windows.Forms.Label
    Friend WithEvents lblYourBid As System.Windows.Forms.Label
    Friend WithEvents LblBid As System.Windows.Forms.Label
    Friend WithEvents LblTheirs As System.Windows.Forms.Label
    Friend WithEvents LblYours As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBid As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxHighLow As System.Windows.Forms.GroupBox
    Friend WithEvents BtnLow As System.Windows.Forms.RadioButton
    Friend WithEvents BtnHigh As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents RBPass As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxSuit As System.Windows.Forms.GroupBox
    Friend WithEvents RBSpades As System.Windows.Forms.RadioButton
    Friend WithEvents RBHearts As System.Windows.Forms.RadioButton
    Friend WithEvents RBClubs As System.Windows.Forms.RadioButton
    Friend WithEvents BtnNo As System.Windows.Forms.RadioButton
    Friend WithEvents RBDiamonds As System.Windows.Forms.RadioButton
    Friend WithEvents GrpBoxBid As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBid7 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnBid6 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnBid5 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnBid4 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnBid3 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnNextHand As System.Windows.Forms.Button
    Friend WithEvents LblDealerP As System.Windows.Forms.Label
    Friend WithEvents LblPlayer As System.Windows.Forms.Label
    Friend WithEvents BtnPutBack As System.Windows.Forms.Button
    Friend WithEvents ButtonContinue As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTrumps As System.Windows.Forms.GroupBox
    Friend WithEvents LabelHL As System.Windows.Forms.Label
    Friend WithEvents LblHighLow As System.Windows.Forms.Label
    Friend WithEvents PicBoxTrumps As System.Windows.Forms.PictureBox
    Friend WithEvents LblWest As System.Windows.Forms.Label
    Friend WithEvents LblDealerW As System.Windows.Forms.Label
    Friend WithEvents LblDealerN As System.Windows.Forms.Label
    Friend WithEvents LblNorth As System.Windows.Forms.Label
    Friend WithEvents LblDealerE As System.Windows.Forms.Label
    Friend WithEvents LblEast As System.Windows.Forms.Label
    Friend WithEvents SelectMethodScoringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemTwoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
