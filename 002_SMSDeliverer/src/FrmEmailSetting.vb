Imports System.Net.Mail
Imports GSMModem

Public Class FrmEmailSetting

    Private Sub BtnSendTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendTest.Click
        Dim SMTPserver As New SmtpClient()
        Try
            BtnSendTest.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If TxtSMTP.Text = "" Then
                Throw New Exception("Please input available SMTP server address")
            End If

            ' Val reads only the leading number, so "587" gives 587 and "abc" gives 0, which is
            ' rejected here.
            If Val(TxtPort.Text) <= 0 Then
                Throw New Exception("Please input available SMTP port")
            End If

            If TxtEmail.Text = "" Then
                Throw New Exception("Please input available send email address")
            End If

            If ChkAuthen.Checked Then
                If TxtUserName.Text = "" Then
                    Throw New Exception("Please input available user name")
                End If
                If TxtPassword.Text = "" Then
                    Throw New Exception("Please input available password")
                End If
            End If

            ' Length is 0 only when the box is empty; lines of spaces pass here and are skipped in
            ' the loop below.
            If TxtRecList.Lines.Length <= 0 Then
                Throw New Exception("Please input available receive email!")
            End If

            SMTPserver.Host = TxtSMTP.Text
            SMTPserver.Port = CInt(TxtPort.Text)
            SMTPserver.Credentials = New System.Net.NetworkCredential(TxtUserName.Text, TxtPassword.Text)
            Dim mm As New System.Net.Mail.MailMessage
            mm.From = New MailAddress(TxtEmail.Text, TxtSendName.Text)
            mm.Subject = "Test e-mail from SMS deliverer"
            mm.Body = "congratulations！your email settings is correct."
            For i As Integer = 0 To TxtRecList.Lines.Length - 1 Step 1
                If TxtRecList.Lines(i).Trim <> "" Then
                    ' The untrimmed line is checked, so leading or trailing spaces fail the
                    ' pattern, and one bad address stops the whole test before anything is sent.
                    VerifyEmail(TxtRecList.Lines(i))
                    mm.To.Add(TxtRecList.Lines(i))
                End If
            Next
            SMTPserver.Send(mm)
            MessageBox.Show("Test e-mail send successful, please check your e-mail.")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after a validation error too, so the button and cursor always come back.
            BtnSendTest.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub VerifyEmail(ByVal Email As String)
        If System.Text.RegularExpressions.Regex.IsMatch(Email, "^([a-z0-9A-Z]+[-|\.]?)+[a-z0-9A-Z]@([a-z0-9A-Z]+(-[a-z0-9A-Z]+)?\.)+[a-zA-Z]{2,}$") = False Then
            Throw New System.Exception(Email & " is invalid email expression")

        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        SaveSettings()
        Me.Close()
    End Sub

    Private Sub SaveSettings()
        PrgOption.Email_SenderName = TxtSendName.Text
        My.Settings.TxtSendName = TxtSendName.Text
        PrgOption.Email_FromAddress = TxtEmail.Text
        My.Settings.TxtEmail = TxtEmail.Text
        PrgOption.Email_SMTPserver = TxtSMTP.Text
        My.Settings.TxtSMTP = TxtSMTP.Text
        ' None of the test-send checks run on save, so text that is not a number is stored as port
        ' 0.
        PrgOption.Email_Port = CInt(Val(TxtPort.Text))
        My.Settings.TxtPort = CInt(Val(TxtPort.Text))
        PrgOption.Email_Auth = ChkAuthen.Checked
        My.Settings.ChkAuthen = ChkAuthen.Checked
        PrgOption.Email_Username = TxtUserName.Text
        My.Settings.TxtUserName = TxtUserName.Text
        PrgOption.Email_Pwd = TxtPassword.Text
        My.Settings.TxtPassword = TxtPassword.Text

        PrgOption.Email_Myemaillist.Clear()
        ' Splitting on both CR and LF with empty entries removed turns "a" CrLf CrLf "b" into two
        ' addresses. LoadSettings joins them back with CrLf.
        PrgOption.Email_Myemaillist.AddRange(TxtRecList.Text.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
        My.Settings.TxtRecList = TxtRecList.Text
    End Sub

    Private Sub LoadSettings()
        TxtSendName.Text = PrgOption.Email_SenderName
        TxtEmail.Text = PrgOption.Email_FromAddress
        TxtSMTP.Text = PrgOption.Email_SMTPserver
        TxtPort.Text = CStr(PrgOption.Email_Port)
        ChkAuthen.Checked = PrgOption.Email_Auth
        TxtUserName.Text = PrgOption.Email_Username
        TxtPassword.Text = PrgOption.Email_Pwd
        TxtRecList.Text = Join(PrgOption.Email_Myemaillist.ToArray, vbCrLf)
    End Sub

    Private Sub FrmEmailSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
