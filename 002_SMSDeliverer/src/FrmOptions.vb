''' <summary>
''' Each control that holds a setting has the setting's name, so the form loads and saves them by
''' name. OK saves them and copies them into PrgOption; the database choice is used at the next
''' start.
''' </summary>
Public Class FrmOptions

    ''' <summary>
    ''' Copies My.Settings into PrgOption: at start (FrmMain_Load) and after OK.
    ''' </summary>
    Public Shared Sub BackOptionSettings()
        Dim S As My.MySettings = My.Settings
        PrgOption.SendOption.FlashMsg = S.ChkFlashsms
        PrgOption.SendOption.ForceUC2 = S.ChkForceUSC
        ' IIf evaluates both arms, but the port is used only when ChkDestPort is on; for example,
        ' with ChkDestPort False and NumDestPort 5000 the port becomes 0.
        PrgOption.SendOption.DestPort = IIf(S.ChkDestPort, S.NumDestPort, 0)
        PrgOption.Send_LongSMS = S.Chklongsms
        PrgOption.Send_DefaultSMSC = S.RdoSMSCDefault
        ' GSMDevice sends Send_SMSC as the service centre; empty leaves the phone's own.
        PrgOption.Send_SMSC = IIf(S.RdoSMSCCustom, S.TxtSMSCCustom, "")
        PrgOption.Send_BatchMode = S.ChkBachMode
        PrgOption.Send_Discontinuous = S.ChkDiscon
        PrgOption.Send_Discon_Count = S.NumDisconCount
        PrgOption.Send_Discon_Sleeptime = S.NumDisconPause
        PrgOption.Send_PrefixEnabled = S.ChkPrefix
        PrgOption.Send_PrefixCode = S.TxtPrefix
        PrgOption.Send_RetryTimes = S.NumRetrySendTimes
        PrgOption.Send_MovefailtoSent = S.ChkMovetoSent

        PrgOption.Rec_DelFromPhone = S.Chk_Rec_Delfromphone
        PrgOption.Rec_SoundEnabled = S.Chk_Rec_SoundEnabled
        PrgOption.Rec_SoundFilePath = S.Txt_Rec_Soundfilepath
        PrgOption.Rec_SendEmailEnabled = S.Chk_Rec_Sendemail
        PrgOption.Rec_ExportEnabled = S.Chk_Rec_ExportEnabled
        PrgOption.Rec_ExportFilePath = S.Txt_Rec_Exportfilepath
        PrgOption.Rec_ExportFileEncoding = S.Cmb_Rec_ExportEncoding
        PrgOption.Rec_ExportSameFile = S.RdoExportSame

        PrgOption.RP_AutoEnable = S.Chk_RP_Enabled
        PrgOption.RP_KeyfileEnabled = S.Chk_RP_KeywordsEnabled
        PrgOption.RP_KeyfilePath = S.Txt_RP_Keywordspath
        PrgOption.RP_KeysCanAnywhere = S.Chk_RP_Keywordanywhere
        PrgOption.RP_FlashSMS = S.Chk_RP_Flashsms
        PrgOption.RP_LogEnabled = S.Chk_RP_LogEnabled
        PrgOption.RP_LogFilePath = S.Txt_RP_Logfilepath
        PrgOption.RP_EmailEnabled = S.Chk_RP_Sendemail
        PrgOption.RP_IgnoreInternational = S.Chk_RP_ignoreInter
        PrgOption.RP_LocalcountryCode = S.Txt_RP_Countrycode
        PrgOption.RP_MustFromcontacts = S.Chk_RP_MustfromContacts
        PrgOption.RP_BlackListEnabled = S.Chk_RP_BlacklistEnabled
        PrgOption.RP_BlackListFilePath = S.Txt_RP_Blacklistpath

        PrgOption.CA_HangupEnabled = S.Chk_CA_Hangup
        PrgOption.CA_EmailEnabled = S.Chk_CA_Sendmail
        PrgOption.CA_AutoRelyEnabled = S.Chk_CA_Autoreply
        PrgOption.CA_AutoReplyMsg = S.Txt_CA_Msg

        ' The values that FrmEmailSetting saves, in the form its LoadSettings reads back.
        PrgOption.Email_SenderName = S.TxtSendName
        PrgOption.Email_FromAddress = S.TxtEmail
        PrgOption.Email_SMTPserver = S.TxtSMTP
        PrgOption.Email_Port = S.TxtPort
        PrgOption.Email_Auth = S.ChkAuthen
        PrgOption.Email_Username = S.TxtUserName
        PrgOption.Email_Pwd = S.TxtPassword
        ' Clearing first keeps the list from growing each time this runs, at start and after every
        ' OK.
        PrgOption.Email_Myemaillist.Clear()
        ' Splitting on both CR and LF with empty entries removed turns "a" CR LF "b" into exactly
        ' two addresses, with no blank between the CR and the LF.
        PrgOption.Email_Myemaillist.AddRange(S.TxtRecList.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    ''' <summary>
    ''' Copies between the controls below Parent and the settings of the same names, either way.
    ''' </summary>
    Private Sub CopySettings(ByVal Parent As Control, ByVal ToSettings As Boolean)
        ' Each child is visited before its own name is checked, so settings controls inside group
        ' boxes or tab pages are reached at any depth.
        For Each C As Control In Parent.Controls
            CopySettings(C, ToSettings)
            ' A control whose name is not a setting is skipped, but its children were already
            ' handled by the recursive call above.
            If My.Settings.Properties(C.Name) Is Nothing Then Continue For
            ' Later tests override earlier ones: check and radio boxes use Checked, numeric boxes
            ' use Value, and everything else uses Text.
            Dim Prop As String = "Text"
            If TypeOf C Is CheckBox OrElse TypeOf C Is RadioButton Then Prop = "Checked"
            If TypeOf C Is NumericUpDown Then Prop = "Value"
            ' A combo box is matched by position only when its setting holds an Integer; a combo
            ' box whose setting is a String is matched by its Text.
            If TypeOf C Is ComboBox AndAlso TypeOf My.Settings(C.Name) Is Integer Then Prop = "SelectedIndex"
            If ToSettings Then
                ' CallByName reads the chosen property late-bound, so one line serves every
                ' control type.
                My.Settings(C.Name) = CallByName(C, Prop, CallType.Get)
            Else
                ' CallType.Let writes the stored setting into the same property that the save
                ' direction reads.
                CallByName(C, Prop, CallType.Let, My.Settings(C.Name))
            End If
        Next
    End Sub

    Private Sub FrmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The encoding list is filled before settings are loaded, so a stored index or text can
        ' select an existing item.
        Cmb_Rec_ExportEncoding.Items.AddRange(PrgOption.Encoding_Type)
        CopySettings(Me, False)
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Controls are copied into My.Settings and saved before BackOptionSettings runs, so
        ' PrgOption picks up the values just entered.
        CopySettings(Me, True)
        My.Settings.Save()
        BackOptionSettings()
        ' The Auto Reply folder's Enable/Disable button shows the setting, as at start.
        If FrmMain.TBtn_AutoRelyEnable.Checked <> My.Settings.Chk_RP_Enabled Then FrmMain.TBtn_AutoRelyEnable.PerformClick()
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnEmailSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEmailSetting.Click
        ' The default FrmEmailSetting instance is shown modally, with this form as its owner.
        FrmEmailSetting.ShowDialog(Me)
    End Sub

    Private Sub BtnSpecCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSpecCon.Click
        ' Using disposes the dialog after it closes, because a form shown with ShowDialog is
        ' hidden rather than disposed.
        Using frm As New FrmSpecConForEmail
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub BtnTestDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTestDb.Click
        Me.Cursor = Cursors.WaitCursor
        ' The connection uses the text boxes as currently typed rather than the saved settings, so
        ' a server can be tested before OK is pressed.
        MessageBox.Show("Connection test: " & NewSqlSaver(SQLAddr.Text, SQLUserName.Text, SQLPwd.Text).TestConnect(), "SQL Server")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnInitDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInitDb.Click
        Me.Cursor = Cursors.WaitCursor
        ' The table script is read from the Database folder under the program's start-up directory
        ' and passed whole to InitDatabase.
        MessageBox.Show("Create tables: " & NewSqlSaver(SQLAddr.Text, SQLUserName.Text, SQLPwd.Text).InitDatabase(IO.File.ReadAllText(Application.StartupPath & "\Database\smsdb.sql")), "SQL Server")
        Me.Cursor = Cursors.Default
    End Sub
End Class
