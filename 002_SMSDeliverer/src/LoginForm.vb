Public Class LoginForm

    ' The gateway account is checked with a credit request; RemoteWeb then sends with it.
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If UsernameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
            MsgBox("Please enter the user name and the password.", MsgBoxStyle.Exclamation)
            Return
        End If
        RemoteWeb.LocalWeb.UseName = UsernameTextBox.Text
        RemoteWeb.LocalWeb.Pwd = PasswordTextBox.Text
        If RemoteWeb.LocalWeb.SendAuthVerify() = False Then
            MsgBox("Login failed: the gateway refused the user name or the password.", MsgBoxStyle.Exclamation)
            Return
        End If
        ' This form stays the application's main form, so closing FrmMain closes it to end the program.
        AddHandler FrmMain.FormClosed, AddressOf FrmMain_FormClosed
        FrmMain.Show()
        Me.Hide()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Me.Close()
    End Sub

End Class
