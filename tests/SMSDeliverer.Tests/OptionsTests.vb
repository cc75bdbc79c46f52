''' <summary>
''' Checks how option values reach the program: values written into the shared default settings are
''' copied into the global PrgOption by FrmOptions.BackOptionSettings, and the options dialog's OK
''' button saves its controls into both. Other tests send mail through FrmMain.SendEmailToMyList to
''' a small SMTP responder on loopback, and call FrmEmailSetting.SendMail with input it must refuse.
''' Settings and PrgOption are shared by the whole process, so Dispose restores both after each test
''' and the next test starts from the defaults.
''' </summary>
Public Class OptionsTests
    Implements IDisposable
    ''' <summary>
    ''' This is the one default settings instance that FrmOptions also reads, so values written here
    ''' stay in place until Dispose resets them.
    ''' </summary>
    Private ReadOnly Settings As Global.SMSDeliverer.My.MySettings = Global.SMSDeliverer.My.MySettings.Default

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Reset restores the settings' defaults, but PrgOption still holds the test's values until
        ' the next line rebuilds it from the settings.
        Settings.Reset()
        FrmOptions.BackOptionSettings()
    End Sub

    <Fact>
    Public Sub BackOptionSettingsCarriesTheSettingsIntoPrgOption()
        With Settings
            .ChkFlashsms = True : .ChkForceUSC = True : .ChkDestPort = True : .NumDestPort = 2948
            .RdoSMSCCustom = True : .RdoSMSCDefault = False : .TxtSMSCCustom = "+8613800100500" : .NumRetrySendTimes = 5
            .Chk_Rec_Sendemail = True : .Txt_Rec_Exportfilepath = "/tmp/rec.csv" : .Cmb_Rec_ExportEncoding = 6
            .Chk_RP_Enabled = True : .Chk_RP_Keywordanywhere = True : .Txt_RP_Countrycode = "0086"
            .Chk_CA_Hangup = False : .Chk_CA_Autoreply = True : .Txt_CA_Msg = "busy"
            ' The blank line between the two addresses must not become a recipient: the assertion
            ' on Email_Myemaillist below expects exactly two entries.
            .TxtSMTP = "127.0.0.1" : .TxtPort = 2525 : .TxtRecList = "a@example.com" & vbCrLf & vbCrLf & "b@example.com"
        End With
        FrmOptions.BackOptionSettings()
        Assert.True(PrgOption.SendOption.FlashMsg And PrgOption.SendOption.ForceUC2)
        Assert.Equal(2948, PrgOption.SendOption.DestPort)
        Assert.Equal("+8613800100500", PrgOption.Send_SMSC)
        Assert.Equal(5, PrgOption.Send_RetryTimes)
        Assert.True(PrgOption.Rec_SendEmailEnabled)
        Assert.Equal("/tmp/rec.csv", PrgOption.Rec_ExportFilePath)
        ' Export encoding index 6 must resolve to "utf-8" through PrgOption.Encoding_Type.
        Assert.Equal("utf-8", PrgOption.Encoding_Type(PrgOption.Rec_ExportFileEncoding))
        Assert.True(PrgOption.RP_AutoEnable And PrgOption.RP_KeysCanAnywhere)
        Assert.Equal("0086", PrgOption.RP_LocalcountryCode)
        Assert.False(PrgOption.CA_HangupEnabled)
        Assert.True(PrgOption.CA_AutoRelyEnabled)
        Assert.Equal("busy", PrgOption.CA_AutoReplyMsg)
        Assert.Equal("127.0.0.1", PrgOption.Email_SMTPserver)
        Assert.Equal(2525, PrgOption.Email_Port)
        Assert.Equal(New String() {"a@example.com", "b@example.com"}, PrgOption.Email_Myemaillist.ToArray)

        ' A port or SMSC that is switched off is not sent.
        Settings.ChkDestPort = False
        Settings.RdoSMSCCustom = False
        FrmOptions.BackOptionSettings()
        ' NumDestPort still holds 2948 and TxtSMSCCustom still holds the number; only their
        ' switches changed.
        Assert.Equal(0, PrgOption.SendOption.DestPort)
        Assert.Equal("", PrgOption.Send_SMSC)
    End Sub

    <Fact>
    Public Sub OkSavesTheDialogIntoSettingsAndPrgOption()
        Dim Frm As New FrmOptions
        ' Show runs the form's load, which fills the controls from the settings restored by the
        ' previous Dispose; the next two assertions check those defaults.
        Frm.Show()
        Assert.True(Frm.Chk_Rec_Delfromphone.Checked)
        Assert.Equal("This is SMS gateway, please call 1234 to get staff service.", Frm.Txt_CA_Msg.Text)
        Frm.ChkForceUSC.Checked = True
        Frm.NumRetrySendTimes.Value = 4
        Frm.Cmb_Rec_ExportEncoding.SelectedIndex = 6
        Frm.RdoExportSame.Checked = True
        Frm.Txt_RP_Blacklistpath.Text = "/tmp/black.txt"
        Frm.DBSelection.Text = "SQL"
        ' The checkbox is set opposite to the main form's toolbar button, so the assertion after
        ' OK passes only if OK copies the setting onto that button.
        Frm.Chk_RP_Enabled.Checked = Not SMSDeliverer.My.MyProject.Forms.FrmMain.TBtn_AutoRelyEnable.Checked
        Frm.BtnOK.PerformClick()
        Assert.Equal(Settings.Chk_RP_Enabled, SMSDeliverer.My.MyProject.Forms.FrmMain.TBtn_AutoRelyEnable.Checked)
        Assert.True(Settings.ChkForceUSC And Settings.RdoExportSame And Not Settings.RdoExportDiff)
        ' The retry count is a Decimal in the settings (4D) but an integer in
        ' PrgOption.Send_RetryTimes.
        Assert.Equal(4D, Settings.NumRetrySendTimes)
        Assert.Equal(6, Settings.Cmb_Rec_ExportEncoding)
        Assert.Equal("SQL", Settings.DBSelection)
        Assert.True(PrgOption.SendOption.ForceUC2 And PrgOption.Rec_ExportSameFile)
        Assert.Equal(4, PrgOption.Send_RetryTimes)
        Assert.Equal("/tmp/black.txt", PrgOption.RP_BlackListFilePath)
    End Sub

    <Fact>
    Public Sub MailToMyListReachesTheSmtpServer()
        ' The listener has to be started before the mail is sent, so that the client's connection
        ' waits in the backlog until it is accepted below.
        Dim Server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 21601)
        Server.Start()
        Try
            Settings.TxtSMTP = "127.0.0.1" : Settings.TxtPort = 21601
            Settings.TxtEmail = "deliverer@example.com" : Settings.TxtRecList = "boss@example.com"
            FrmOptions.BackOptionSettings()
            ' The connection is accepted only after this call returns, so the SMTP exchange has to
            ' go on after the call has handed off the send.
            Call New FrmMain().SendEmailToMyList("New SMS from 13800138000", "Meeting at 10")
            Dim Accepted = Server.AcceptTcpClientAsync()
            Assert.True(Accepted.Wait(20000))
            Dim Dialogue As String = ""
            Using Client As Net.Sockets.TcpClient = Accepted.Result, Reader As New IO.StreamReader(Client.GetStream), Writer As New IO.StreamWriter(Client.GetStream)
                Client.ReceiveTimeout = 20000
                Writer.AutoFlush = True
                ' The server speaks first, as SMTP requires; the client waits for this greeting
                ' before sending any command.
                Writer.Write("220 test" & vbCrLf)
                Dim InData As Boolean = False
                Do
                    Dim Line As String = Reader.ReadLine()
                    ' Nothing means the client closed the connection; QUIT ends the dialogue and
                    ' is answered with 221 after the loop.
                    If Line Is Nothing OrElse Line = "QUIT" Then Exit Do
                    Dialogue &= Line & vbLf
                    ' Each command outside DATA gets 250, and message lines get no reply until a
                    ' lone "." ends them. Example: EHLO, MAIL FROM and RCPT TO each get 250, DATA
                    ' gets 354, the headers and body get nothing, "." gets 250, then QUIT.
                    If Line = "DATA" Then
                        InData = True
                        Writer.Write("354 go on" & vbCrLf)
                    ElseIf Not InData OrElse Line = "." Then
                        InData = False
                        Writer.Write("250 ok" & vbCrLf)
                    End If
                Loop
                Writer.Write("221 bye" & vbCrLf)
            End Using
            Assert.Contains("RCPT TO:<boss@example.com>", Dialogue)
            Assert.Contains("Subject: New SMS from 13800138000", Dialogue)
            Assert.Contains("Meeting at 10", Dialogue)
        Finally
            Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptySmtpServerIsRefused()
        ' Assert.Throws(Of Exception) passes only for exactly System.Exception, not a subclass;
        ' the empty server is refused with this fixed message.
        Dim Ex As Exception = Assert.Throws(Of Exception)(Sub() FrmEmailSetting.SendMail("", "25", "deliverer@example.com", "", False, "", "", New String() {"boss@example.com"}, "Subject", "Body"))
        Assert.Equal("Please input available SMTP server address", Ex.Message)
    End Sub

    ''' <summary>The addresses before the bad line pass; the bad line is named, and at once.</summary>
    <Fact>
    Public Sub ALongRecipientLineThatIsNoAddressIsRefusedQuickly()
        ' The stopwatch starts before the call, so the time bound below covers the whole address
        ' check.
        Dim Watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        ' The first two recipients are well-formed and pass; the third has no "@" and is the one
        ' named in the message.
        Dim Ex As Exception = Assert.Throws(Of Exception)(Sub() FrmEmailSetting.SendMail("127.0.0.1", "25", "deliverer@example.com", "", False, "", "", New String() {"boss@example.com", "ann.lee-x@mail.example-x.org", "bossexamplecomnewsletterlist!"}, "Subject", "Body"))
        Assert.Equal("bossexamplecomnewsletterlist! is invalid email expression", Ex.Message)
        Assert.InRange(Watch.ElapsedMilliseconds, 0, 5000)
    End Sub
End Class
