''' <summary>
''' Gates play behind a free-session counter and a registration flag, both kept in persisted
''' application settings. Each load spends one session and saves the count. Once the count is zero
''' without registration, the load swaps the free-play button for a quit button. Registered users,
''' and users who type the stored code, go on to the Table form and this form closes.
''' </summary>
Public Class FrmRegister

    Private Sub FrmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The guard stops the counter at zero; for example, 1 becomes 0 and the title reads "0
        ' more".
        If My.Settings.NumUses >= 1 Then
            My.Settings.NumUses -= 1
            My.Settings.Save()
            Me.Text = " You have " & My.Settings.NumUses & " more free playing sessions"
        End If


        ' This also holds on every later load at zero, so the warning repeats until registration.
        If My.Settings.NumUses = 0 And My.Settings.Registered = False Then
            BtnNoTks.Visible = True

            BtnPlayFree.Visible = False
            MessageBox.Show("You have now had your 5 free playing sessions and we hope you enjoyed them. If you would like unlimited play please click on the red register button. You will be able to carry on playing immediately you receive your registration code by email.", "Need to register", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)

        End If

        ' Checked after the decrement, so a registered user still spends a session before skipping
        ' straight to Table.
        If My.Settings.Registered Then
            Table.Show()
            Table.Focus()
            Table.BringToFront()
            Me.Close()
        End If

    End Sub

    Private Sub BtnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegister.Click

        ' Exact string comparison, so case and stray spaces make a valid code fail.
        If TextBox1.Text = My.Settings.RegCode Then
            My.Settings.Registered = True
            My.Settings.Save()
            MessageBox.Show("Thank you for registering, you will now have unlimited play and we hope you have many happy hours with the game. This form will not be shown again.", "THank you", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' This creates a new Table instance, while the other handlers show the default
            ' instance.
            Dim Table As New Table
            Table.Show()
            Table.BringToFront()
            Me.Close()
        Else
            MessageBox.Show(" That code does not seem to be correct. It is case senstive so make sure you have capital letter ete correctly. Best way is to cut and paste the code into the box.", "Wrong code", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        End If
    End Sub

    Private Sub BtnPlayFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlayFree.Click
        Table.Show()
        Table.Focus()
        Table.BringToFront()
        Me.Close()

    End Sub

    Private Sub BtnNoTks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNoTks.Click
        MsgBox("Sorry to see you go. You can always come back here to register if you change your mind.")
        Me.Close()
        Application.Exit()
        End
    End Sub

    Private Sub BtnRegNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegNow.Click
        ' The form stays open, so the code can be pasted in after purchase.
        Process.Start("https://www.regnow.com/checkout/cart/new/YOUR-PRODUCT-ID")

    End Sub
End Class
