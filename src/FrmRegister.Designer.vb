<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegister
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRegister))
        Me.BtnRegister = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PicboxReg = New System.Windows.Forms.PictureBox()
        Me.RichTextBoxReg = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnRegNow = New System.Windows.Forms.Button()
        Me.BtnNoTks = New System.Windows.Forms.Button()
        Me.BtnPlayFree = New System.Windows.Forms.Button()
        CType(Me.PicboxReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnRegister
        '
        Me.BtnRegister.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnRegister.Location = New System.Drawing.Point(326, 196)
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnRegister.Size = New System.Drawing.Size(75, 23)
        Me.BtnRegister.TabIndex = 1
        Me.BtnRegister.Text = "Register Me"
        Me.BtnRegister.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(227, 199)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(88, 20)
        Me.TextBox1.TabIndex = 2
        '
        'PicboxReg
        '
        Me.PicboxReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicboxReg.Image = CType(resources.GetObject("PicboxReg.Image"), System.Drawing.Image)
        Me.PicboxReg.Location = New System.Drawing.Point(4, 0)
        Me.PicboxReg.Name = "PicboxReg"
        Me.PicboxReg.Size = New System.Drawing.Size(75, 126)
        Me.PicboxReg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicboxReg.TabIndex = 3
        Me.PicboxReg.TabStop = False
        '
        'RichTextBoxReg
        '
        Me.RichTextBoxReg.BackColor = System.Drawing.Color.Lime
        Me.RichTextBoxReg.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxReg.Location = New System.Drawing.Point(85, 0)
        Me.RichTextBoxReg.Name = "RichTextBoxReg"
        Me.RichTextBoxReg.ReadOnly = True
        Me.RichTextBoxReg.Size = New System.Drawing.Size(325, 128)
        Me.RichTextBoxReg.TabIndex = 4
        Me.RichTextBoxReg.Text = resources.GetString("RichTextBoxReg.Text")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 51)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Fill in the white box with your registration code and click on Register Me"
        '
        'BtnRegNow
        '
        Me.BtnRegNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnRegNow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRegNow.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRegNow.ForeColor = System.Drawing.Color.NavajoWhite
        Me.BtnRegNow.Location = New System.Drawing.Point(-5, 134)
        Me.BtnRegNow.Name = "BtnRegNow"
        Me.BtnRegNow.Size = New System.Drawing.Size(385, 48)
        Me.BtnRegNow.TabIndex = 6
        Me.BtnRegNow.Text = "Click her to register safely and securely RegNow for only $17. 50 You need to be " & _
            "connected to the Internet."
        Me.BtnRegNow.UseVisualStyleBackColor = False
        '
        'BtnNoTks
        '
        Me.BtnNoTks.BackColor = System.Drawing.Color.Red
        Me.BtnNoTks.Location = New System.Drawing.Point(33, 239)
        Me.BtnNoTks.Name = "BtnNoTks"
        Me.BtnNoTks.Size = New System.Drawing.Size(132, 22)
        Me.BtnNoTks.TabIndex = 7
        Me.BtnNoTks.Text = "No Thank You"
        Me.BtnNoTks.UseVisualStyleBackColor = False
        Me.BtnNoTks.Visible = False
        '
        'BtnPlayFree
        '
        Me.BtnPlayFree.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPlayFree.Location = New System.Drawing.Point(188, 239)
        Me.BtnPlayFree.Name = "BtnPlayFree"
        Me.BtnPlayFree.Size = New System.Drawing.Size(127, 21)
        Me.BtnPlayFree.TabIndex = 8
        Me.BtnPlayFree.Text = "Free Play Session"
        Me.BtnPlayFree.UseVisualStyleBackColor = False
        '
        'FrmRegister
        '
        Me.AcceptButton = Me.BtnRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(413, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnPlayFree)
        Me.Controls.Add(Me.BtnNoTks)
        Me.Controls.Add(Me.BtnRegNow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextBoxReg)
        Me.Controls.Add(Me.PicboxReg)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BtnRegister)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PicboxReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRegister As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PicboxReg As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBoxReg As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnRegNow As System.Windows.Forms.Button
    Friend WithEvents BtnNoTks As System.Windows.Forms.Button
    Friend WithEvents BtnPlayFree As System.Windows.Forms.Button
End Class
