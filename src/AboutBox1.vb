''' <summary>
''' The About box: the program's title, version and description from the assembly's information.
''' </summary>
Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelTitle As New Label With {.Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents LabelVersion As New Label With {.Location = New Point(12, 40), .AutoSize = True}
    ''' <summary>
    ''' Unlike the other labels, this one has a fixed 300x40 size instead of AutoSize, so a long
    ''' description wraps inside the dialog rather than widening it.
    ''' </summary>
    Friend WithEvents LabelDescription As New Label With {.Location = New Point(12, 68), .Size = New Size(300, 40)}
    Friend WithEvents OKButton As New Button With {.Text = "OK", .Location = New Point(237, 112)}

    Public Sub New()
        Me.Text = "About " & My.Application.Info.Title
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(324, 147)
        ' AcceptButton lets Enter press OKButton, which runs OKButton_Click and closes the dialog.
        Me.AcceptButton = OKButton
        Me.Controls.AddRange(New Control() {LabelTitle, LabelVersion, LabelDescription, OKButton})
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelTitle.Text = My.Application.Info.Title
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString()
        LabelDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
