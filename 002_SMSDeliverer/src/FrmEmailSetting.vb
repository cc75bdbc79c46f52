' Edits the program's mail settings and sends mail through SmtpClient. On load the form fills its
' fields from PrgOption. OK writes the fields back to PrgOption and My.Settings, and Cancel closes
' without saving. The test button passes the current unsaved field values to the shared SendMail,
' so a test can use settings that are later discarded. SendMail checks each argument, throwing on
' the first bad one, then builds one message and sends it.
Imports System.Net.Mail
Imports GSMModem

Public Class FrmEmailSetting

    Private Sub BtnSendTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendTest.Click
        Try
            ' The button and cursor are changed before the blocking send, and Finally restores
            ' both whether the send succeeds or throws.
            BtnSendTest.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' TxtRecList.Lines can include blank lines; SendMail skips those.
            SendMail(TxtSMTP.Text, TxtPort.Text, TxtEmail.Text, TxtSendName.Text, ChkAuthen.Checked, TxtUserName.Text, TxtPassword.Text, TxtRecList.Lines, "Test e-mail from SMS deliverer", "congratulations！your email settings is correct.")
            MessageBox.Show("Test e-mail send successful, please check your e-mail.")
        Catch ex As Exception
            ' Both validation messages and SMTP failures end up here and are shown as plain text.
            MsgBox(ex.Message)
        Finally
            BtnSendTest.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checks the settings and sends one mail to RecList; the test mail and
    ''' FrmMain.SendEmailToMyList both send through it. A bad value throws.
    ''' </summary>
    Public Shared Sub SendMail(ByVal SMTP As String, ByVal Port As String, ByVal Email As String, ByVal SendName As String, ByVal Authen As Boolean, ByVal UserName As String, ByVal Password As String, ByVal RecList As IList(Of String), ByVal Subject As String, ByVal Body As String)
        Dim SMTPserver As New SmtpClient()
        If SMTP = "" Then
            Throw New Exception("Please input available SMTP server address")
        End If

        ' Val reads the leading number, so "587" gives 587, while "" or "abc" gives 0 and is
        ' rejected.
        If Val(Port) <= 0 Then
            Throw New Exception("Please input available SMTP port")
        End If

        If Email = "" Then
            Throw New Exception("Please input available send email address")
        End If

        If Authen Then
            If UserName = "" Then
                Throw New Exception("Please input available user name")
            End If
            If Password = "" Then
                Throw New Exception("Please input available password")
            End If
        End If

        ' Count is 0 only when the list is empty; lines of spaces pass here and are skipped in
        ' the loop below.
        If RecList.Count <= 0 Then
            Throw New Exception("Please input available receive email!")
        End If

        SMTPserver.Host = SMTP
        SMTPserver.Port = CInt(Port)
        ' Credentials are set whether or not Authen is checked; Authen only decides whether blank
        ' values are rejected.
        SMTPserver.Credentials = New System.Net.NetworkCredential(UserName, Password)
        Dim mm As New System.Net.Mail.MailMessage
        mm.From = New MailAddress(Email, SendName)
        mm.Subject = Subject
        mm.Body = Body
        ' Each non-blank line becomes a To address on a single message, so every recipient gets
        ' the same mail.
        For i As Integer = 0 To RecList.Count - 1 Step 1
            If RecList(i).Trim <> "" Then
                ' The untrimmed line is checked, so leading or trailing spaces fail the
                ' pattern, and one bad address stops the whole mail before anything is sent.
                VerifyEmail(RecList(i))
                mm.To.Add(RecList(i))
            End If
        Next
        SMTPserver.Send(mm)
    End Sub

    Private Shared Sub VerifyEmail(ByVal Email As String)
        If System.Text.RegularExpressions.Regex.IsMatch(Email, "^[a-z0-9A-Z]([-|\.]?[a-z0-9A-Z])+@([a-z0-9A-Z]+(-[a-z0-9A-Z]+)?\.)+[a-zA-Z]{2,}$") = False Then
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
        ' A blank port box is saved as 0, which SendMail rejects on its next use.
        PrgOption.Email_Port = CInt(Val(TxtPort.Text))
        My.Settings.TxtPort = CInt(Val(TxtPort.Text))
        PrgOption.Email_Auth = ChkAuthen.Checked
        My.Settings.ChkAuthen = ChkAuthen.Checked
        PrgOption.Email_Username = TxtUserName.Text
        My.Settings.TxtUserName = TxtUserName.Text
        PrgOption.Email_Pwd = TxtPassword.Text
        My.Settings.TxtPassword = TxtPassword.Text

        PrgOption.Email_Myemaillist.Clear()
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
        ' Joining with CRLF puts each stored address on its own line, matching the split in
        ' SaveSettings.
        TxtRecList.Text = Join(PrgOption.Email_Myemaillist.ToArray, vbCrLf)
    End Sub

    Private Sub FrmEmailSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The fields are filled from PrgOption, not read directly from My.Settings.
        LoadSettings()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closing without SaveSettings drops every edit, including any values used by a successful
        ' test.
        Me.Close()
    End Sub
End Class
