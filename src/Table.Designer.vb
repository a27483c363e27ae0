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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.StatusArea = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterNamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YourNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WestNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NorthNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EastNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumberGamesWonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectMethodScoringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemTwoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblTheirScore = New System.Windows.Forms.Label()
        Me.LblYourScore = New System.Windows.Forms.Label()
        Me.LblTheirMade = New System.Windows.Forms.Label()
        Me.LblYourMade = New System.Windows.Forms.Label()
        Me.LblTheirBid = New System.Windows.Forms.Label()
        Me.lblYourBid = New System.Windows.Forms.Label()
        Me.BtnLow = New System.Windows.Forms.RadioButton()
        Me.BtnHigh = New System.Windows.Forms.RadioButton()
        Me.BtnGo = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.RBPass = New System.Windows.Forms.RadioButton()
        Me.RBSpades = New System.Windows.Forms.RadioButton()
        Me.RBHearts = New System.Windows.Forms.RadioButton()
        Me.RBClubs = New System.Windows.Forms.RadioButton()
        Me.BtnNo = New System.Windows.Forms.RadioButton()
        Me.RBDiamonds = New System.Windows.Forms.RadioButton()
        Me.BtnBid7 = New System.Windows.Forms.RadioButton()
        Me.BtnBid6 = New System.Windows.Forms.RadioButton()
        Me.BtnBid5 = New System.Windows.Forms.RadioButton()
        Me.BtnBid4 = New System.Windows.Forms.RadioButton()
        Me.BtnBid3 = New System.Windows.Forms.RadioButton()
        Me.BtnPutBack = New System.Windows.Forms.Button()
        Me.ButtonContinue = New System.Windows.Forms.Button()
        Me.PicBoxTrumps = New System.Windows.Forms.PictureBox()
        Me.FramScores = New System.Windows.Forms.GroupBox()
        Me.LblPointsTotal = New System.Windows.Forms.Label()
        Me.LblPointsHand = New System.Windows.Forms.Label()
        Me.LblBid = New System.Windows.Forms.Label()
        Me.LblTheirs = New System.Windows.Forms.Label()
        Me.LblYours = New System.Windows.Forms.Label()
        Me.GroupBoxBid = New System.Windows.Forms.GroupBox()
        Me.GroupBoxHighLow = New System.Windows.Forms.GroupBox()
        Me.GroupBoxSuit = New System.Windows.Forms.GroupBox()
        Me.GrpBoxBid = New System.Windows.Forms.GroupBox()
        Me.BtnNextHand = New System.Windows.Forms.Button()
        Me.LblDealerP = New System.Windows.Forms.Label()
        Me.LblPlayer = New System.Windows.Forms.Label()
        Me.GroupBoxTrumps = New System.Windows.Forms.GroupBox()
        Me.LabelHL = New System.Windows.Forms.Label()
        Me.LblHighLow = New System.Windows.Forms.Label()
        Me.LblWest = New System.Windows.Forms.Label()
        Me.LblDealerW = New System.Windows.Forms.Label()
        Me.LblDealerN = New System.Windows.Forms.Label()
        Me.LblNorth = New System.Windows.Forms.Label()
        Me.LblDealerE = New System.Windows.Forms.Label()
        Me.LblEast = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PicBoxTrumps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramScores.SuspendLayout()
        Me.GroupBoxBid.SuspendLayout()
        Me.GroupBoxHighLow.SuspendLayout()
        Me.GroupBoxSuit.SuspendLayout()
        Me.GrpBoxBid.SuspendLayout()
        Me.GroupBoxTrumps.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusArea
        '
        Me.StatusArea.BackColor = System.Drawing.Color.Black
        Me.StatusArea.CausesValidation = False
        Me.StatusArea.DetectUrls = False
        Me.StatusArea.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusArea.ForeColor = System.Drawing.Color.Gold
        Me.StatusArea.Location = New System.Drawing.Point(0, 598)
        Me.StatusArea.Name = "StatusArea"
        Me.StatusArea.ReadOnly = True
        Me.StatusArea.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.StatusArea.Size = New System.Drawing.Size(734, 51)
        Me.StatusArea.TabIndex = 21
        Me.StatusArea.Text = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Gold
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameToolStripMenuItem, Me.ToolStripMenuItem1, Me.RulesToolStripMenuItem, Me.AboutToolStripMenuItem, Me.EnterNamesToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.SelectMethodScoringToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(734, 24)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GameToolStripMenuItem
        '
        Me.GameToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.GameToolStripMenuItem.Name = "GameToolStripMenuItem"
        Me.GameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.GameToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.GameToolStripMenuItem.Text = "&Game"
        '
        'NewGameToolStripMenuItem
        '
        Me.NewGameToolStripMenuItem.Name = "NewGameToolStripMenuItem"
        Me.NewGameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.NewGameToolStripMenuItem.Text = "Start New Game"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.ShowShortcutKeys = False
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'RulesToolStripMenuItem
        '
        Me.RulesToolStripMenuItem.Name = "RulesToolStripMenuItem"
        Me.RulesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.RulesToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.RulesToolStripMenuItem.Text = "Rules -F1"
        Me.RulesToolStripMenuItem.ToolTipText = "Rules and how to play"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem.ToolTipText = "Details of the game"
        '
        'EnterNamesToolStripMenuItem
        '
        Me.EnterNamesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YourNameToolStripMenuItem, Me.WestNameToolStripMenuItem, Me.NorthNameToolStripMenuItem, Me.EastNameToolStripMenuItem})
        Me.EnterNamesToolStripMenuItem.Name = "EnterNamesToolStripMenuItem"
        Me.EnterNamesToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.EnterNamesToolStripMenuItem.Text = "Enter Names"
        '
        'YourNameToolStripMenuItem
        '
        Me.YourNameToolStripMenuItem.Name = "YourNameToolStripMenuItem"
        Me.YourNameToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.YourNameToolStripMenuItem.Text = "Your Name"
        '
        'WestNameToolStripMenuItem
        '
        Me.WestNameToolStripMenuItem.Name = "WestNameToolStripMenuItem"
        Me.WestNameToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.WestNameToolStripMenuItem.Text = "West Name"
        '
        'NorthNameToolStripMenuItem
        '
        Me.NorthNameToolStripMenuItem.Name = "NorthNameToolStripMenuItem"
        Me.NorthNameToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.NorthNameToolStripMenuItem.Text = "North Name"
        '
        'EastNameToolStripMenuItem
        '
        Me.EastNameToolStripMenuItem.Name = "EastNameToolStripMenuItem"
        Me.EastNameToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EastNameToolStripMenuItem.Text = "East Name"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NumberGamesWonToolStripMenuItem, Me.ResetStatisticsToolStripMenuItem})
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'NumberGamesWonToolStripMenuItem
        '
        Me.NumberGamesWonToolStripMenuItem.Name = "NumberGamesWonToolStripMenuItem"
        Me.NumberGamesWonToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.NumberGamesWonToolStripMenuItem.Text = "Number Games Won"
        '
        'ResetStatisticsToolStripMenuItem
        '
        Me.ResetStatisticsToolStripMenuItem.Name = "ResetStatisticsToolStripMenuItem"
        Me.ResetStatisticsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ResetStatisticsToolStripMenuItem.Text = "Reset Statistics"
        '
        'SelectMethodScoringToolStripMenuItem
        '
        Me.SelectMethodScoringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemOneToolStripMenuItem, Me.SystemTwoToolStripMenuItem})
        Me.SelectMethodScoringToolStripMenuItem.Name = "SelectMethodScoringToolStripMenuItem"
        Me.SelectMethodScoringToolStripMenuItem.Size = New System.Drawing.Size(138, 20)
        Me.SelectMethodScoringToolStripMenuItem.Text = "Select Method Scoring"
        '
        'SystemOneToolStripMenuItem
        '
        Me.SystemOneToolStripMenuItem.CheckOnClick = True
        Me.SystemOneToolStripMenuItem.Name = "SystemOneToolStripMenuItem"
        Me.SystemOneToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SystemOneToolStripMenuItem.Text = "System One"
        '
        'SystemTwoToolStripMenuItem
        '
        Me.SystemTwoToolStripMenuItem.CheckOnClick = True
        Me.SystemTwoToolStripMenuItem.Name = "SystemTwoToolStripMenuItem"
        Me.SystemTwoToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SystemTwoToolStripMenuItem.Text = "System Two"
        '
        'LblTheirScore
        '
        Me.LblTheirScore.AutoSize = True
        Me.LblTheirScore.BackColor = System.Drawing.Color.Gold
        Me.LblTheirScore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTheirScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblTheirScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblTheirScore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblTheirScore.Location = New System.Drawing.Point(134, 87)
        Me.LblTheirScore.Name = "LblTheirScore"
        Me.LblTheirScore.Size = New System.Drawing.Size(16, 17)
        Me.LblTheirScore.TabIndex = 10
        Me.LblTheirScore.Text = "0"
        Me.LblTheirScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblTheirScore, "Total tricks for their team towards winning or losing game")
        '
        'LblYourScore
        '
        Me.LblYourScore.AutoSize = True
        Me.LblYourScore.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblYourScore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYourScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblYourScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblYourScore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblYourScore.Location = New System.Drawing.Point(55, 87)
        Me.LblYourScore.Name = "LblYourScore"
        Me.LblYourScore.Size = New System.Drawing.Size(16, 17)
        Me.LblYourScore.TabIndex = 9
        Me.LblYourScore.Text = "0"
        Me.LblYourScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblYourScore, "Total points towards winning the game for you")
        '
        'LblTheirMade
        '
        Me.LblTheirMade.AutoSize = True
        Me.LblTheirMade.BackColor = System.Drawing.Color.Gold
        Me.LblTheirMade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTheirMade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblTheirMade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblTheirMade.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblTheirMade.Location = New System.Drawing.Point(134, 60)
        Me.LblTheirMade.Name = "LblTheirMade"
        Me.LblTheirMade.Size = New System.Drawing.Size(16, 17)
        Me.LblTheirMade.TabIndex = 7
        Me.LblTheirMade.Text = "0"
        Me.LblTheirMade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblTheirMade, "Number of tricks made by their team")
        '
        'LblYourMade
        '
        Me.LblYourMade.AutoSize = True
        Me.LblYourMade.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblYourMade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYourMade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblYourMade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblYourMade.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblYourMade.Location = New System.Drawing.Point(54, 58)
        Me.LblYourMade.Name = "LblYourMade"
        Me.LblYourMade.Size = New System.Drawing.Size(16, 17)
        Me.LblYourMade.TabIndex = 6
        Me.LblYourMade.Text = "0"
        Me.LblYourMade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblYourMade, "Number of tricks made by your team")
        '
        'LblTheirBid
        '
        Me.LblTheirBid.AutoSize = True
        Me.LblTheirBid.BackColor = System.Drawing.Color.Gold
        Me.LblTheirBid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTheirBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LblTheirBid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblTheirBid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblTheirBid.Location = New System.Drawing.Point(134, 34)
        Me.LblTheirBid.Name = "LblTheirBid"
        Me.LblTheirBid.Size = New System.Drawing.Size(36, 17)
        Me.LblTheirBid.TabIndex = 4
        Me.LblTheirBid.Text = "Pass"
        Me.ToolTip1.SetToolTip(Me.LblTheirBid, "Their team's bid")
        '
        'lblYourBid
        '
        Me.lblYourBid.AutoSize = True
        Me.lblYourBid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblYourBid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYourBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblYourBid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblYourBid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblYourBid.Location = New System.Drawing.Point(52, 34)
        Me.lblYourBid.Name = "lblYourBid"
        Me.lblYourBid.Size = New System.Drawing.Size(36, 17)
        Me.lblYourBid.TabIndex = 3
        Me.lblYourBid.Text = "Pass"
        Me.ToolTip1.SetToolTip(Me.lblYourBid, "Your teams bid")
        '
        'BtnLow
        '
        Me.BtnLow.AutoSize = True
        Me.BtnLow.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLow.Location = New System.Drawing.Point(8, 49)
        Me.BtnLow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnLow.Name = "BtnLow"
        Me.BtnLow.Size = New System.Drawing.Size(142, 19)
        Me.BtnLow.TabIndex = 1
        Me.BtnLow.TabStop = True
        Me.BtnLow.Text = "Play Low - DownTown"
        Me.ToolTip1.SetToolTip(Me.BtnLow, "Play DownTown")
        Me.BtnLow.UseVisualStyleBackColor = True
        '
        'BtnHigh
        '
        Me.BtnHigh.AutoSize = True
        Me.BtnHigh.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHigh.Location = New System.Drawing.Point(8, 24)
        Me.BtnHigh.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnHigh.Name = "BtnHigh"
        Me.BtnHigh.Size = New System.Drawing.Size(131, 19)
        Me.BtnHigh.TabIndex = 0
        Me.BtnHigh.TabStop = True
        Me.BtnHigh.Text = "Play High - UpTown"
        Me.ToolTip1.SetToolTip(Me.BtnHigh, "Play UpTown")
        Me.BtnHigh.UseVisualStyleBackColor = True
        '
        'BtnGo
        '
        Me.BtnGo.BackColor = System.Drawing.Color.Black
        Me.BtnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGo.Location = New System.Drawing.Point(208, 245)
        Me.BtnGo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnGo.Name = "BtnGo"
        Me.BtnGo.Size = New System.Drawing.Size(58, 31)
        Me.BtnGo.TabIndex = 10
        Me.BtnGo.Text = " &Go"
        Me.ToolTip1.SetToolTip(Me.BtnGo, "You have finished click here")
        Me.BtnGo.UseVisualStyleBackColor = False
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.Color.Black
        Me.BtnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReset.Location = New System.Drawing.Point(199, 279)
        Me.BtnReset.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(72, 31)
        Me.BtnReset.TabIndex = 9
        Me.BtnReset.Text = " &Reset"
        Me.ToolTip1.SetToolTip(Me.BtnReset, "Reset choices and start again")
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'RBPass
        '
        Me.RBPass.AutoSize = True
        Me.RBPass.BackColor = System.Drawing.Color.Black
        Me.RBPass.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBPass.ForeColor = System.Drawing.Color.Gold
        Me.RBPass.Location = New System.Drawing.Point(208, 208)
        Me.RBPass.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RBPass.Name = "RBPass"
        Me.RBPass.Size = New System.Drawing.Size(58, 23)
        Me.RBPass.TabIndex = 8
        Me.RBPass.TabStop = True
        Me.RBPass.Text = "Pass"
        Me.ToolTip1.SetToolTip(Me.RBPass, "Make No Bid")
        Me.RBPass.UseVisualStyleBackColor = False
        '
        'RBSpades
        '
        Me.RBSpades.AutoSize = True
        Me.RBSpades.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBSpades.Location = New System.Drawing.Point(18, 110)
        Me.RBSpades.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RBSpades.Name = "RBSpades"
        Me.RBSpades.Size = New System.Drawing.Size(63, 19)
        Me.RBSpades.TabIndex = 4
        Me.RBSpades.TabStop = True
        Me.RBSpades.Text = "Spades"
        Me.ToolTip1.SetToolTip(Me.RBSpades, "Make Spades Trumps")
        Me.RBSpades.UseVisualStyleBackColor = True
        '
        'RBHearts
        '
        Me.RBHearts.AutoSize = True
        Me.RBHearts.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBHearts.Location = New System.Drawing.Point(19, 82)
        Me.RBHearts.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RBHearts.Name = "RBHearts"
        Me.RBHearts.Size = New System.Drawing.Size(62, 19)
        Me.RBHearts.TabIndex = 3
        Me.RBHearts.TabStop = True
        Me.RBHearts.Text = "Hearts"
        Me.ToolTip1.SetToolTip(Me.RBHearts, "Make Hearts Trumps")
        Me.RBHearts.UseVisualStyleBackColor = True
        '
        'RBClubs
        '
        Me.RBClubs.AutoSize = True
        Me.RBClubs.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBClubs.Location = New System.Drawing.Point(19, 50)
        Me.RBClubs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RBClubs.Name = "RBClubs"
        Me.RBClubs.Size = New System.Drawing.Size(57, 19)
        Me.RBClubs.TabIndex = 1
        Me.RBClubs.TabStop = True
        Me.RBClubs.Text = "Clubs"
        Me.ToolTip1.SetToolTip(Me.RBClubs, "Make Clubs Trumps")
        Me.RBClubs.UseVisualStyleBackColor = True
        '
        'BtnNo
        '
        Me.BtnNo.AutoSize = True
        Me.BtnNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNo.Location = New System.Drawing.Point(18, 142)
        Me.BtnNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnNo.Name = "BtnNo"
        Me.BtnNo.Size = New System.Drawing.Size(112, 19)
        Me.BtnNo.TabIndex = 2
        Me.BtnNo.TabStop = True
        Me.BtnNo.Text = "Play No Trumps"
        Me.ToolTip1.SetToolTip(Me.BtnNo, "Play No Trumps")
        Me.BtnNo.UseVisualStyleBackColor = True
        '
        'RBDiamonds
        '
        Me.RBDiamonds.AutoSize = True
        Me.RBDiamonds.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBDiamonds.Location = New System.Drawing.Point(19, 22)
        Me.RBDiamonds.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RBDiamonds.Name = "RBDiamonds"
        Me.RBDiamonds.Size = New System.Drawing.Size(79, 19)
        Me.RBDiamonds.TabIndex = 0
        Me.RBDiamonds.TabStop = True
        Me.RBDiamonds.Text = "Diamonds"
        Me.ToolTip1.SetToolTip(Me.RBDiamonds, "Make Diamonds Trumps")
        Me.RBDiamonds.UseVisualStyleBackColor = True
        '
        'BtnBid7
        '
        Me.BtnBid7.AutoSize = True
        Me.BtnBid7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid7.Location = New System.Drawing.Point(19, 142)
        Me.BtnBid7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBid7.Name = "BtnBid7"
        Me.BtnBid7.Size = New System.Drawing.Size(148, 19)
        Me.BtnBid7.TabIndex = 4
        Me.BtnBid7.TabStop = True
        Me.BtnBid7.Text = "Bid 7 - make 13 tricks"
        Me.ToolTip1.SetToolTip(Me.BtnBid7, "Take all 13 tricks")
        Me.BtnBid7.UseVisualStyleBackColor = True
        '
        'BtnBid6
        '
        Me.BtnBid6.AutoSize = True
        Me.BtnBid6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid6.Location = New System.Drawing.Point(19, 111)
        Me.BtnBid6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBid6.Name = "BtnBid6"
        Me.BtnBid6.Size = New System.Drawing.Size(148, 19)
        Me.BtnBid6.TabIndex = 3
        Me.BtnBid6.TabStop = True
        Me.BtnBid6.Text = "Bid 6 - make 12 tricks"
        Me.ToolTip1.SetToolTip(Me.BtnBid6, "You and partner to make 12 books/tricls")
        Me.BtnBid6.UseVisualStyleBackColor = True
        '
        'BtnBid5
        '
        Me.BtnBid5.AutoSize = True
        Me.BtnBid5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid5.Location = New System.Drawing.Point(19, 82)
        Me.BtnBid5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBid5.Name = "BtnBid5"
        Me.BtnBid5.Size = New System.Drawing.Size(147, 19)
        Me.BtnBid5.TabIndex = 2
        Me.BtnBid5.TabStop = True
        Me.BtnBid5.Text = "Bid 5 - make 11 tricks"
        Me.ToolTip1.SetToolTip(Me.BtnBid5, "You and partner to make 11 books/tricls")
        Me.BtnBid5.UseVisualStyleBackColor = True
        '
        'BtnBid4
        '
        Me.BtnBid4.AutoSize = True
        Me.BtnBid4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid4.Location = New System.Drawing.Point(19, 51)
        Me.BtnBid4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBid4.Name = "BtnBid4"
        Me.BtnBid4.Size = New System.Drawing.Size(148, 19)
        Me.BtnBid4.TabIndex = 1
        Me.BtnBid4.TabStop = True
        Me.BtnBid4.Text = "Bid 4 - make 10 tricks"
        Me.ToolTip1.SetToolTip(Me.BtnBid4, "You and partner to make 10 books/tricls")
        Me.BtnBid4.UseVisualStyleBackColor = True
        '
        'BtnBid3
        '
        Me.BtnBid3.AutoSize = True
        Me.BtnBid3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid3.Location = New System.Drawing.Point(19, 20)
        Me.BtnBid3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBid3.Name = "BtnBid3"
        Me.BtnBid3.Size = New System.Drawing.Size(141, 19)
        Me.BtnBid3.TabIndex = 0
        Me.BtnBid3.TabStop = True
        Me.BtnBid3.Text = "Bid 3 - make 9 tricks"
        Me.ToolTip1.SetToolTip(Me.BtnBid3, "You and partner to make 9 books/tricls")
        Me.BtnBid3.UseVisualStyleBackColor = True
        '
        'BtnPutBack
        '
        Me.BtnPutBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtnPutBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPutBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPutBack.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPutBack.ForeColor = System.Drawing.Color.Black
        Me.BtnPutBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPutBack.Location = New System.Drawing.Point(183, 390)
        Me.BtnPutBack.Name = "BtnPutBack"
        Me.BtnPutBack.Size = New System.Drawing.Size(89, 23)
        Me.BtnPutBack.TabIndex = 115
        Me.BtnPutBack.Text = "&Take Back "
        Me.ToolTip1.SetToolTip(Me.BtnPutBack, "Click to take back cards discarded and discard again")
        Me.BtnPutBack.UseVisualStyleBackColor = False
        Me.BtnPutBack.Visible = False
        '
        'ButtonContinue
        '
        Me.ButtonContinue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonContinue.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonContinue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonContinue.Location = New System.Drawing.Point(304, 390)
        Me.ButtonContinue.Name = "ButtonContinue"
        Me.ButtonContinue.Size = New System.Drawing.Size(104, 23)
        Me.ButtonContinue.TabIndex = 116
        Me.ButtonContinue.Text = "Ca&rry On"
        Me.ToolTip1.SetToolTip(Me.ButtonContinue, "Click when you are satisfied with card discared")
        Me.ButtonContinue.UseVisualStyleBackColor = False
        Me.ButtonContinue.Visible = False
        '
        'PicBoxTrumps
        '
        Me.PicBoxTrumps.BackColor = System.Drawing.Color.Transparent
        Me.PicBoxTrumps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicBoxTrumps.Location = New System.Drawing.Point(18, 21)
        Me.PicBoxTrumps.Name = "PicBoxTrumps"
        Me.PicBoxTrumps.Size = New System.Drawing.Size(25, 19)
        Me.PicBoxTrumps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxTrumps.TabIndex = 19
        Me.PicBoxTrumps.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBoxTrumps, "Current Trumps")
        '
        'FramScores
        '
        Me.FramScores.BackColor = System.Drawing.Color.DarkBlue
        Me.FramScores.Controls.Add(Me.LblTheirScore)
        Me.FramScores.Controls.Add(Me.LblYourScore)
        Me.FramScores.Controls.Add(Me.LblPointsTotal)
        Me.FramScores.Controls.Add(Me.LblTheirMade)
        Me.FramScores.Controls.Add(Me.LblYourMade)
        Me.FramScores.Controls.Add(Me.LblPointsHand)
        Me.FramScores.Controls.Add(Me.LblTheirBid)
        Me.FramScores.Controls.Add(Me.lblYourBid)
        Me.FramScores.Controls.Add(Me.LblBid)
        Me.FramScores.Controls.Add(Me.LblTheirs)
        Me.FramScores.Controls.Add(Me.LblYours)
        Me.FramScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FramScores.ForeColor = System.Drawing.Color.Aquamarine
        Me.FramScores.Location = New System.Drawing.Point(519, 27)
        Me.FramScores.Name = "FramScores"
        Me.FramScores.Size = New System.Drawing.Size(215, 115)
        Me.FramScores.TabIndex = 105
        Me.FramScores.TabStop = False
        Me.FramScores.Text = "Scores"
        '
        'LblPointsTotal
        '
        Me.LblPointsTotal.AutoSize = True
        Me.LblPointsTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.LblPointsTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblPointsTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPointsTotal.Location = New System.Drawing.Point(2, 89)
        Me.LblPointsTotal.Name = "LblPointsTotal"
        Me.LblPointsTotal.Size = New System.Drawing.Size(47, 15)
        Me.LblPointsTotal.TabIndex = 8
        Me.LblPointsTotal.Text = "Points"
        '
        'LblPointsHand
        '
        Me.LblPointsHand.AutoSize = True
        Me.LblPointsHand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.LblPointsHand.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblPointsHand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPointsHand.Location = New System.Drawing.Point(2, 60)
        Me.LblPointsHand.Name = "LblPointsHand"
        Me.LblPointsHand.Size = New System.Drawing.Size(45, 15)
        Me.LblPointsHand.TabIndex = 5
        Me.LblPointsHand.Text = "Tricks"
        '
        'LblBid
        '
        Me.LblBid.AutoSize = True
        Me.LblBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.LblBid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblBid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblBid.Location = New System.Drawing.Point(2, 33)
        Me.LblBid.Name = "LblBid"
        Me.LblBid.Size = New System.Drawing.Size(28, 15)
        Me.LblBid.TabIndex = 2
        Me.LblBid.Text = "Bid"
        '
        'LblTheirs
        '
        Me.LblTheirs.AutoSize = True
        Me.LblTheirs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTheirs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTheirs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblTheirs.Location = New System.Drawing.Point(131, 16)
        Me.LblTheirs.Name = "LblTheirs"
        Me.LblTheirs.Size = New System.Drawing.Size(80, 15)
        Me.LblTheirs.TabIndex = 1
        Me.LblTheirs.Text = "Their Team"
        '
        'LblYours
        '
        Me.LblYours.AutoSize = True
        Me.LblYours.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYours.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblYours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblYours.Location = New System.Drawing.Point(49, 17)
        Me.LblYours.Name = "LblYours"
        Me.LblYours.Size = New System.Drawing.Size(76, 15)
        Me.LblYours.TabIndex = 0
        Me.LblYours.Text = "Your Team"
        '
        'GroupBoxBid
        '
        Me.GroupBoxBid.BackColor = System.Drawing.Color.Black
        Me.GroupBoxBid.Controls.Add(Me.GroupBoxHighLow)
        Me.GroupBoxBid.Controls.Add(Me.BtnGo)
        Me.GroupBoxBid.Controls.Add(Me.BtnReset)
        Me.GroupBoxBid.Controls.Add(Me.RBPass)
        Me.GroupBoxBid.Controls.Add(Me.GroupBoxSuit)
        Me.GroupBoxBid.Controls.Add(Me.GrpBoxBid)
        Me.GroupBoxBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxBid.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBoxBid.Location = New System.Drawing.Point(159, 164)
        Me.GroupBoxBid.Name = "GroupBoxBid"
        Me.GroupBoxBid.Size = New System.Drawing.Size(333, 316)
        Me.GroupBoxBid.TabIndex = 111
        Me.GroupBoxBid.TabStop = False
        Me.GroupBoxBid.Text = "Make your bid please"
        Me.GroupBoxBid.Visible = False
        '
        'GroupBoxHighLow
        '
        Me.GroupBoxHighLow.BackColor = System.Drawing.Color.Black
        Me.GroupBoxHighLow.Controls.Add(Me.BtnLow)
        Me.GroupBoxHighLow.Controls.Add(Me.BtnHigh)
        Me.GroupBoxHighLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxHighLow.ForeColor = System.Drawing.Color.Gold
        Me.GroupBoxHighLow.Location = New System.Drawing.Point(24, 224)
        Me.GroupBoxHighLow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBoxHighLow.Name = "GroupBoxHighLow"
        Me.GroupBoxHighLow.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBoxHighLow.Size = New System.Drawing.Size(162, 73)
        Me.GroupBoxHighLow.TabIndex = 8
        Me.GroupBoxHighLow.TabStop = False
        Me.GroupBoxHighLow.Text = "Choose High/Low"
        '
        'GroupBoxSuit
        '
        Me.GroupBoxSuit.BackColor = System.Drawing.Color.Black
        Me.GroupBoxSuit.Controls.Add(Me.RBSpades)
        Me.GroupBoxSuit.Controls.Add(Me.RBHearts)
        Me.GroupBoxSuit.Controls.Add(Me.RBClubs)
        Me.GroupBoxSuit.Controls.Add(Me.BtnNo)
        Me.GroupBoxSuit.Controls.Add(Me.RBDiamonds)
        Me.GroupBoxSuit.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSuit.ForeColor = System.Drawing.Color.Gold
        Me.GroupBoxSuit.Location = New System.Drawing.Point(190, 22)
        Me.GroupBoxSuit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBoxSuit.Name = "GroupBoxSuit"
        Me.GroupBoxSuit.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBoxSuit.Size = New System.Drawing.Size(138, 180)
        Me.GroupBoxSuit.TabIndex = 7
        Me.GroupBoxSuit.TabStop = False
        Me.GroupBoxSuit.Text = "Choose a Trump or NT"
        '
        'GrpBoxBid
        '
        Me.GrpBoxBid.AutoSize = True
        Me.GrpBoxBid.BackColor = System.Drawing.Color.Black
        Me.GrpBoxBid.Controls.Add(Me.BtnBid7)
        Me.GrpBoxBid.Controls.Add(Me.BtnBid6)
        Me.GrpBoxBid.Controls.Add(Me.BtnBid5)
        Me.GrpBoxBid.Controls.Add(Me.BtnBid4)
        Me.GrpBoxBid.Controls.Add(Me.BtnBid3)
        Me.GrpBoxBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBoxBid.ForeColor = System.Drawing.Color.Gold
        Me.GrpBoxBid.Location = New System.Drawing.Point(7, 22)
        Me.GrpBoxBid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpBoxBid.Name = "GrpBoxBid"
        Me.GrpBoxBid.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpBoxBid.Size = New System.Drawing.Size(179, 180)
        Me.GrpBoxBid.TabIndex = 2
        Me.GrpBoxBid.TabStop = False
        Me.GrpBoxBid.Text = "How many Books"
        '
        'BtnNextHand
        '
        Me.BtnNextHand.BackColor = System.Drawing.Color.Yellow
        Me.BtnNextHand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnNextHand.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNextHand.Location = New System.Drawing.Point(280, 290)
        Me.BtnNextHand.Name = "BtnNextHand"
        Me.BtnNextHand.Size = New System.Drawing.Size(95, 32)
        Me.BtnNextHand.TabIndex = 112
        Me.BtnNextHand.Text = "Carry On"
        Me.BtnNextHand.UseVisualStyleBackColor = False
        Me.BtnNextHand.Visible = False
        '
        'LblDealerP
        '
        Me.LblDealerP.AutoSize = True
        Me.LblDealerP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDealerP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDealerP.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblDealerP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDealerP.Location = New System.Drawing.Point(198, 448)
        Me.LblDealerP.Name = "LblDealerP"
        Me.LblDealerP.Size = New System.Drawing.Size(54, 19)
        Me.LblDealerP.TabIndex = 114
        Me.LblDealerP.Text = "Dealer"
        Me.LblDealerP.Visible = False
        '
        'LblPlayer
        '
        Me.LblPlayer.AutoSize = True
        Me.LblPlayer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblPlayer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPlayer.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblPlayer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPlayer.Location = New System.Drawing.Point(198, 469)
        Me.LblPlayer.Name = "LblPlayer"
        Me.LblPlayer.Size = New System.Drawing.Size(51, 19)
        Me.LblPlayer.TabIndex = 113
        Me.LblPlayer.Text = "Player"
        '
        'GroupBoxTrumps
        '
        Me.GroupBoxTrumps.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxTrumps.Controls.Add(Me.LabelHL)
        Me.GroupBoxTrumps.Controls.Add(Me.LblHighLow)
        Me.GroupBoxTrumps.Controls.Add(Me.PicBoxTrumps)
        Me.GroupBoxTrumps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxTrumps.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTrumps.ForeColor = System.Drawing.Color.SpringGreen
        Me.GroupBoxTrumps.Location = New System.Drawing.Point(0, 27)
        Me.GroupBoxTrumps.Name = "GroupBoxTrumps"
        Me.GroupBoxTrumps.Size = New System.Drawing.Size(119, 93)
        Me.GroupBoxTrumps.TabIndex = 117
        Me.GroupBoxTrumps.TabStop = False
        Me.GroupBoxTrumps.Text = "TRUMPS"
        '
        'LabelHL
        '
        Me.LabelHL.AutoSize = True
        Me.LabelHL.Font = New System.Drawing.Font("Times New Roman", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHL.Location = New System.Drawing.Point(8, 95)
        Me.LabelHL.Name = "LabelHL"
        Me.LabelHL.Size = New System.Drawing.Size(0, 17)
        Me.LabelHL.TabIndex = 21
        '
        'LblHighLow
        '
        Me.LblHighLow.AutoSize = True
        Me.LblHighLow.BackColor = System.Drawing.Color.Black
        Me.LblHighLow.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHighLow.Location = New System.Drawing.Point(-3, 103)
        Me.LblHighLow.Name = "LblHighLow"
        Me.LblHighLow.Size = New System.Drawing.Size(0, 17)
        Me.LblHighLow.TabIndex = 20
        '
        'LblWest
        '
        Me.LblWest.AutoSize = True
        Me.LblWest.BackColor = System.Drawing.Color.Gold
        Me.LblWest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWest.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblWest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWest.Location = New System.Drawing.Point(0, 169)
        Me.LblWest.Name = "LblWest"
        Me.LblWest.Size = New System.Drawing.Size(43, 19)
        Me.LblWest.TabIndex = 119
        Me.LblWest.Text = "West"
        '
        'LblDealerW
        '
        Me.LblDealerW.AutoSize = True
        Me.LblDealerW.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDealerW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDealerW.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblDealerW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDealerW.Location = New System.Drawing.Point(0, 148)
        Me.LblDealerW.Name = "LblDealerW"
        Me.LblDealerW.Size = New System.Drawing.Size(58, 19)
        Me.LblDealerW.TabIndex = 118
        Me.LblDealerW.Text = "Dealer "
        Me.LblDealerW.Visible = False
        '
        'LblDealerN
        '
        Me.LblDealerN.AutoSize = True
        Me.LblDealerN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDealerN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDealerN.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblDealerN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDealerN.Location = New System.Drawing.Point(195, 145)
        Me.LblDealerN.Name = "LblDealerN"
        Me.LblDealerN.Size = New System.Drawing.Size(54, 19)
        Me.LblDealerN.TabIndex = 121
        Me.LblDealerN.Text = "Dealer"
        Me.LblDealerN.Visible = False
        '
        'LblNorth
        '
        Me.LblNorth.AutoSize = True
        Me.LblNorth.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblNorth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNorth.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblNorth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNorth.Location = New System.Drawing.Point(198, 126)
        Me.LblNorth.Name = "LblNorth"
        Me.LblNorth.Size = New System.Drawing.Size(48, 19)
        Me.LblNorth.TabIndex = 120
        Me.LblNorth.Text = "North"
        '
        'LblDealerE
        '
        Me.LblDealerE.AutoSize = True
        Me.LblDealerE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDealerE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDealerE.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblDealerE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDealerE.Location = New System.Drawing.Point(519, 145)
        Me.LblDealerE.Name = "LblDealerE"
        Me.LblDealerE.Size = New System.Drawing.Size(58, 19)
        Me.LblDealerE.TabIndex = 123
        Me.LblDealerE.Text = "Dealer "
        Me.LblDealerE.Visible = False
        '
        'LblEast
        '
        Me.LblEast.AutoSize = True
        Me.LblEast.BackColor = System.Drawing.Color.Gold
        Me.LblEast.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEast.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LblEast.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEast.Location = New System.Drawing.Point(519, 164)
        Me.LblEast.Name = "LblEast"
        Me.LblEast.Size = New System.Drawing.Size(39, 19)
        Me.LblEast.TabIndex = 122
        Me.LblEast.Text = "East"
        '
        'Table
        '
        Me.AcceptButton = Me.BtnNextHand
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 649)
        Me.Controls.Add(Me.LblDealerE)
        Me.Controls.Add(Me.LblEast)
        Me.Controls.Add(Me.LblWest)
        Me.Controls.Add(Me.LblDealerW)
        Me.Controls.Add(Me.GroupBoxTrumps)
        Me.Controls.Add(Me.LblDealerP)
        Me.Controls.Add(Me.LblPlayer)
        Me.Controls.Add(Me.FramScores)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusArea)
        Me.Controls.Add(Me.ButtonContinue)
        Me.Controls.Add(Me.BtnPutBack)
        Me.Controls.Add(Me.BtnNextHand)
        Me.Controls.Add(Me.LblDealerN)
        Me.Controls.Add(Me.LblNorth)
        Me.Controls.Add(Me.GroupBoxBid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bid Whist"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PicBoxTrumps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramScores.ResumeLayout(False)
        Me.FramScores.PerformLayout()
        Me.GroupBoxBid.ResumeLayout(False)
        Me.GroupBoxBid.PerformLayout()
        Me.GroupBoxHighLow.ResumeLayout(False)
        Me.GroupBoxHighLow.PerformLayout()
        Me.GroupBoxSuit.ResumeLayout(False)
        Me.GroupBoxSuit.PerformLayout()
        Me.GrpBoxBid.ResumeLayout(False)
        Me.GrpBoxBid.PerformLayout()
        Me.GroupBoxTrumps.ResumeLayout(False)
        Me.GroupBoxTrumps.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
    Friend WithEvents BtnGo As System.Windows.Forms.Button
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
