''' <summary>
''' Loads the Rules resource as RTF into the RtfRules box when shown, and closes when CloseBtn is
''' clicked.
''' </summary>
Public Class BWRules

    Private Sub BWRules_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        RtfRules.Rtf = My.Resources.Rules

    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
