<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BWRules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BWRules))
        Me.RtfRules = New System.Windows.Forms.RichTextBox()
        Me.CloseBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RtfRules
        '
        Me.RtfRules.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RtfRules.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RtfRules.Location = New System.Drawing.Point(-3, 0)
        Me.RtfRules.Name = "RtfRules"
        Me.RtfRules.ReadOnly = True
        Me.RtfRules.Size = New System.Drawing.Size(700, 641)
        Me.RtfRules.TabIndex = 1
        Me.RtfRules.Text = Global.Bid_Whist.My.Resources.Resources.Rules
        '
        'CloseBtn
        '
        Me.CloseBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CloseBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseBtn.Location = New System.Drawing.Point(317, 647)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(75, 23)
        Me.CloseBtn.TabIndex = 2
        Me.CloseBtn.Text = "C&lose"
        Me.CloseBtn.UseVisualStyleBackColor = False
        '
        'BWRules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(699, 677)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.RtfRules)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BWRules"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BWRules"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtfRules As System.Windows.Forms.RichTextBox
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
End Class
