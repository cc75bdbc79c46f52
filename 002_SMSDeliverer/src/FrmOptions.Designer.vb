<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabSend = New System.Windows.Forms.TabPage
        Me.TabReceive = New System.Windows.Forms.TabPage
        Me.TabAutoReply = New System.Windows.Forms.TabPage
        Me.TabCall = New System.Windows.Forms.TabPage
        Me.TabDatabase = New System.Windows.Forms.TabPage
        Me.FlowSend = New System.Windows.Forms.FlowLayoutPanel
        Me.FlowReceive = New System.Windows.Forms.FlowLayoutPanel
        Me.FlowAutoReply = New System.Windows.Forms.FlowLayoutPanel
        Me.FlowCall = New System.Windows.Forms.FlowLayoutPanel
        Me.FlowDatabase = New System.Windows.Forms.FlowLayoutPanel
        Me.FlowButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.ChkFlashsms = New System.Windows.Forms.CheckBox
        Me.ChkForceUSC = New System.Windows.Forms.CheckBox
        Me.Chklongsms = New System.Windows.Forms.CheckBox
        Me.Chkreplypath = New System.Windows.Forms.CheckBox
        Me.ChkDestPort = New System.Windows.Forms.CheckBox
        Me.NumDestPort = New System.Windows.Forms.NumericUpDown
        Me.RdoSMSCDefault = New System.Windows.Forms.RadioButton
        Me.RdoSMSCCustom = New System.Windows.Forms.RadioButton
        Me.TxtSMSCCustom = New System.Windows.Forms.TextBox
        Me.ChkBachMode = New System.Windows.Forms.CheckBox
        Me.ChkDiscon = New System.Windows.Forms.CheckBox
        Me.LblDisconCount = New System.Windows.Forms.Label
        Me.NumDisconCount = New System.Windows.Forms.NumericUpDown
        Me.LblDisconPause = New System.Windows.Forms.Label
        Me.NumDisconPause = New System.Windows.Forms.NumericUpDown
        Me.ChkPrefix = New System.Windows.Forms.CheckBox
        Me.TxtPrefix = New System.Windows.Forms.TextBox
        Me.LblRetrySendTimes = New System.Windows.Forms.Label
        Me.NumRetrySendTimes = New System.Windows.Forms.NumericUpDown
        Me.ChkMovetoSent = New System.Windows.Forms.CheckBox
        Me.Chk_Rec_Delfromphone = New System.Windows.Forms.CheckBox
        Me.Chk_Rec_SoundEnabled = New System.Windows.Forms.CheckBox
        Me.Txt_Rec_Soundfilepath = New System.Windows.Forms.TextBox
        Me.Chk_Rec_Sendemail = New System.Windows.Forms.CheckBox
        Me.Chk_Rec_ExportEnabled = New System.Windows.Forms.CheckBox
        Me.Txt_Rec_Exportfilepath = New System.Windows.Forms.TextBox
        Me.LblRec_ExportEncoding = New System.Windows.Forms.Label
        Me.Cmb_Rec_ExportEncoding = New System.Windows.Forms.ComboBox
        Me.LblExportFile = New System.Windows.Forms.Label
        Me.RdoExportDiff = New System.Windows.Forms.RadioButton
        Me.RdoExportSame = New System.Windows.Forms.RadioButton
        Me.Chk_RP_Enabled = New System.Windows.Forms.CheckBox
        Me.Chk_RP_KeywordsEnabled = New System.Windows.Forms.CheckBox
        Me.Txt_RP_Keywordspath = New System.Windows.Forms.TextBox
        Me.Chk_RP_Keywordanywhere = New System.Windows.Forms.CheckBox
        Me.Chk_RP_Flashsms = New System.Windows.Forms.CheckBox
        Me.Chk_RP_LogEnabled = New System.Windows.Forms.CheckBox
        Me.Txt_RP_Logfilepath = New System.Windows.Forms.TextBox
        Me.Chk_RP_Sendemail = New System.Windows.Forms.CheckBox
        Me.Chk_RP_ignoreInter = New System.Windows.Forms.CheckBox
        Me.Txt_RP_Countrycode = New System.Windows.Forms.TextBox
        Me.Chk_RP_MustfromContacts = New System.Windows.Forms.CheckBox
        Me.Chk_RP_BlacklistEnabled = New System.Windows.Forms.CheckBox
        Me.Txt_RP_Blacklistpath = New System.Windows.Forms.TextBox
        Me.Chk_CA_Hangup = New System.Windows.Forms.CheckBox
        Me.Chk_CA_Sendmail = New System.Windows.Forms.CheckBox
        Me.Chk_CA_Autoreply = New System.Windows.Forms.CheckBox
        Me.Txt_CA_Msg = New System.Windows.Forms.TextBox
        Me.LblDBSelection = New System.Windows.Forms.Label
        Me.DBSelection = New System.Windows.Forms.ComboBox
        Me.LblSQLAddr = New System.Windows.Forms.Label
        Me.SQLAddr = New System.Windows.Forms.TextBox
        Me.LblSQLUserName = New System.Windows.Forms.Label
        Me.SQLUserName = New System.Windows.Forms.TextBox
        Me.LblSQLPwd = New System.Windows.Forms.Label
        Me.SQLPwd = New System.Windows.Forms.TextBox
        Me.BtnTestDb = New System.Windows.Forms.Button
        Me.BtnInitDb = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnSpecCon = New System.Windows.Forms.Button
        Me.BtnEmailSetting = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabSend.SuspendLayout()
        Me.TabReceive.SuspendLayout()
        Me.TabAutoReply.SuspendLayout()
        Me.TabCall.SuspendLayout()
        Me.TabDatabase.SuspendLayout()
        Me.FlowSend.SuspendLayout()
        Me.FlowReceive.SuspendLayout()
        Me.FlowAutoReply.SuspendLayout()
        Me.FlowCall.SuspendLayout()
        Me.FlowDatabase.SuspendLayout()
        Me.FlowButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabSend)
        Me.TabControl1.Controls.Add(Me.TabReceive)
        Me.TabControl1.Controls.Add(Me.TabAutoReply)
        Me.TabControl1.Controls.Add(Me.TabCall)
        Me.TabControl1.Controls.Add(Me.TabDatabase)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabSend
        '
        Me.TabSend.Controls.Add(Me.FlowSend)
        Me.TabSend.Name = "TabSend"
        Me.TabSend.TabIndex = 0
        Me.TabSend.Text = "Sending"
        Me.TabSend.UseVisualStyleBackColor = True
        '
        'TabReceive
        '
        Me.TabReceive.Controls.Add(Me.FlowReceive)
        Me.TabReceive.Name = "TabReceive"
        Me.TabReceive.TabIndex = 1
        Me.TabReceive.Text = "Receiving"
        Me.TabReceive.UseVisualStyleBackColor = True
        '
        'TabAutoReply
        '
        Me.TabAutoReply.Controls.Add(Me.FlowAutoReply)
        Me.TabAutoReply.Name = "TabAutoReply"
        Me.TabAutoReply.TabIndex = 2
        Me.TabAutoReply.Text = "Auto Reply"
        Me.TabAutoReply.UseVisualStyleBackColor = True
        '
        'TabCall
        '
        Me.TabCall.Controls.Add(Me.FlowCall)
        Me.TabCall.Name = "TabCall"
        Me.TabCall.TabIndex = 3
        Me.TabCall.Text = "Calls"
        Me.TabCall.UseVisualStyleBackColor = True
        '
        'TabDatabase
        '
        Me.TabDatabase.Controls.Add(Me.FlowDatabase)
        Me.TabDatabase.Name = "TabDatabase"
        Me.TabDatabase.TabIndex = 4
        Me.TabDatabase.Text = "Database"
        Me.TabDatabase.UseVisualStyleBackColor = True
        '
        'FlowSend
        '
        Me.FlowSend.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkFlashsms, Me.ChkForceUSC, Me.Chklongsms, Me.Chkreplypath, Me.ChkDestPort, Me.NumDestPort, Me.RdoSMSCDefault, Me.RdoSMSCCustom, Me.TxtSMSCCustom, Me.ChkBachMode, Me.ChkDiscon, Me.LblDisconCount, Me.NumDisconCount, Me.LblDisconPause, Me.NumDisconPause, Me.ChkPrefix, Me.TxtPrefix, Me.LblRetrySendTimes, Me.NumRetrySendTimes, Me.ChkMovetoSent})
        Me.FlowSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowSend.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowSend.Name = "FlowSend"
        Me.FlowSend.Padding = New System.Windows.Forms.Padding(6)
        '
        'ChkFlashsms
        '
        Me.ChkFlashsms.AutoSize = True
        Me.ChkFlashsms.Name = "ChkFlashsms"
        Me.ChkFlashsms.TabIndex = 0
        Me.ChkFlashsms.Text = "Flash SMS by default"
        '
        'ChkForceUSC
        '
        Me.ChkForceUSC.AutoSize = True
        Me.ChkForceUSC.Name = "ChkForceUSC"
        Me.ChkForceUSC.TabIndex = 1
        Me.ChkForceUSC.Text = "Force UCS2 by default"
        '
        'Chklongsms
        '
        Me.Chklongsms.AutoSize = True
        Me.Chklongsms.Name = "Chklongsms"
        Me.Chklongsms.TabIndex = 2
        Me.Chklongsms.Text = "Long SMS"
        '
        'Chkreplypath
        '
        Me.Chkreplypath.AutoSize = True
        Me.Chkreplypath.Name = "Chkreplypath"
        Me.Chkreplypath.TabIndex = 3
        Me.Chkreplypath.Text = "Reply path"
        '
        'ChkDestPort
        '
        Me.ChkDestPort.AutoSize = True
        Me.ChkDestPort.Name = "ChkDestPort"
        Me.ChkDestPort.TabIndex = 4
        Me.ChkDestPort.Text = "Destination port:"
        '
        'NumDestPort
        '
        Me.NumDestPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumDestPort.Name = "NumDestPort"
        Me.NumDestPort.TabIndex = 5
        '
        'RdoSMSCDefault
        '
        Me.RdoSMSCDefault.AutoSize = True
        Me.RdoSMSCDefault.Name = "RdoSMSCDefault"
        Me.RdoSMSCDefault.TabIndex = 6
        Me.RdoSMSCDefault.Text = "The phone's SMSC"
        '
        'RdoSMSCCustom
        '
        Me.RdoSMSCCustom.AutoSize = True
        Me.RdoSMSCCustom.Name = "RdoSMSCCustom"
        Me.RdoSMSCCustom.TabIndex = 7
        Me.RdoSMSCCustom.Text = "Custom SMSC:"
        '
        'TxtSMSCCustom
        '
        Me.TxtSMSCCustom.Name = "TxtSMSCCustom"
        Me.TxtSMSCCustom.Size = New System.Drawing.Size(300, 22)
        Me.TxtSMSCCustom.TabIndex = 8
        '
        'ChkBachMode
        '
        Me.ChkBachMode.AutoSize = True
        Me.ChkBachMode.Name = "ChkBachMode"
        Me.ChkBachMode.TabIndex = 9
        Me.ChkBachMode.Text = "Batch mode"
        '
        'ChkDiscon
        '
        Me.ChkDiscon.AutoSize = True
        Me.ChkDiscon.Name = "ChkDiscon"
        Me.ChkDiscon.TabIndex = 10
        Me.ChkDiscon.Text = "Pause after each group of messages"
        '
        'LblDisconCount
        '
        Me.LblDisconCount.AutoSize = True
        Me.LblDisconCount.Name = "LblDisconCount"
        Me.LblDisconCount.TabIndex = 11
        Me.LblDisconCount.Text = "Messages in a group:"
        '
        'NumDisconCount
        '
        Me.NumDisconCount.Name = "NumDisconCount"
        Me.NumDisconCount.TabIndex = 12
        '
        'LblDisconPause
        '
        Me.LblDisconPause.AutoSize = True
        Me.LblDisconPause.Name = "LblDisconPause"
        Me.LblDisconPause.TabIndex = 13
        Me.LblDisconPause.Text = "Pause (seconds):"
        '
        'NumDisconPause
        '
        Me.NumDisconPause.Name = "NumDisconPause"
        Me.NumDisconPause.TabIndex = 14
        '
        'ChkPrefix
        '
        Me.ChkPrefix.AutoSize = True
        Me.ChkPrefix.Name = "ChkPrefix"
        Me.ChkPrefix.TabIndex = 15
        Me.ChkPrefix.Text = "Prefix every number with:"
        '
        'TxtPrefix
        '
        Me.TxtPrefix.Name = "TxtPrefix"
        Me.TxtPrefix.Size = New System.Drawing.Size(300, 22)
        Me.TxtPrefix.TabIndex = 16
        '
        'LblRetrySendTimes
        '
        Me.LblRetrySendTimes.AutoSize = True
        Me.LblRetrySendTimes.Name = "LblRetrySendTimes"
        Me.LblRetrySendTimes.TabIndex = 17
        Me.LblRetrySendTimes.Text = "Tries when a send fails:"
        '
        'NumRetrySendTimes
        '
        Me.NumRetrySendTimes.Name = "NumRetrySendTimes"
        Me.NumRetrySendTimes.TabIndex = 18
        '
        'ChkMovetoSent
        '
        Me.ChkMovetoSent.AutoSize = True
        Me.ChkMovetoSent.Name = "ChkMovetoSent"
        Me.ChkMovetoSent.TabIndex = 19
        Me.ChkMovetoSent.Text = "Move failed messages to Sent"
        '
        'FlowReceive
        '
        Me.FlowReceive.Controls.AddRange(New System.Windows.Forms.Control() {Me.Chk_Rec_Delfromphone, Me.Chk_Rec_SoundEnabled, Me.Txt_Rec_Soundfilepath, Me.Chk_Rec_Sendemail, Me.Chk_Rec_ExportEnabled, Me.Txt_Rec_Exportfilepath, Me.LblRec_ExportEncoding, Me.Cmb_Rec_ExportEncoding, Me.LblExportFile, Me.RdoExportDiff, Me.RdoExportSame})
        Me.FlowReceive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowReceive.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowReceive.Name = "FlowReceive"
        Me.FlowReceive.Padding = New System.Windows.Forms.Padding(6)
        '
        'Chk_Rec_Delfromphone
        '
        Me.Chk_Rec_Delfromphone.AutoSize = True
        Me.Chk_Rec_Delfromphone.Name = "Chk_Rec_Delfromphone"
        Me.Chk_Rec_Delfromphone.TabIndex = 0
        Me.Chk_Rec_Delfromphone.Text = "Delete received messages from the phone"
        '
        'Chk_Rec_SoundEnabled
        '
        Me.Chk_Rec_SoundEnabled.AutoSize = True
        Me.Chk_Rec_SoundEnabled.Name = "Chk_Rec_SoundEnabled"
        Me.Chk_Rec_SoundEnabled.TabIndex = 1
        Me.Chk_Rec_SoundEnabled.Text = "Play a sound file:"
        '
        'Txt_Rec_Soundfilepath
        '
        Me.Txt_Rec_Soundfilepath.Name = "Txt_Rec_Soundfilepath"
        Me.Txt_Rec_Soundfilepath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_Rec_Soundfilepath.TabIndex = 2
        '
        'Chk_Rec_Sendemail
        '
        Me.Chk_Rec_Sendemail.AutoSize = True
        Me.Chk_Rec_Sendemail.Name = "Chk_Rec_Sendemail"
        Me.Chk_Rec_Sendemail.TabIndex = 3
        Me.Chk_Rec_Sendemail.Text = "Mail messages of the chosen contacts and groups to my list"
        '
        'Chk_Rec_ExportEnabled
        '
        Me.Chk_Rec_ExportEnabled.AutoSize = True
        Me.Chk_Rec_ExportEnabled.Name = "Chk_Rec_ExportEnabled"
        Me.Chk_Rec_ExportEnabled.TabIndex = 4
        Me.Chk_Rec_ExportEnabled.Text = "Export messages to a log file:"
        '
        'Txt_Rec_Exportfilepath
        '
        Me.Txt_Rec_Exportfilepath.Name = "Txt_Rec_Exportfilepath"
        Me.Txt_Rec_Exportfilepath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_Rec_Exportfilepath.TabIndex = 5
        '
        'LblRec_ExportEncoding
        '
        Me.LblRec_ExportEncoding.AutoSize = True
        Me.LblRec_ExportEncoding.Name = "LblRec_ExportEncoding"
        Me.LblRec_ExportEncoding.TabIndex = 6
        Me.LblRec_ExportEncoding.Text = "Log file encoding:"
        '
        'Cmb_Rec_ExportEncoding
        '
        Me.Cmb_Rec_ExportEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec_ExportEncoding.Name = "Cmb_Rec_ExportEncoding"
        Me.Cmb_Rec_ExportEncoding.Size = New System.Drawing.Size(300, 22)
        Me.Cmb_Rec_ExportEncoding.TabIndex = 7
        '
        'LblExportFile
        '
        Me.LblExportFile.AutoSize = True
        Me.LblExportFile.Name = "LblExportFile"
        Me.LblExportFile.TabIndex = 8
        Me.LblExportFile.Text = "Log file and e-mail:"
        '
        'RdoExportDiff
        '
        Me.RdoExportDiff.AutoSize = True
        Me.RdoExportDiff.Name = "RdoExportDiff"
        Me.RdoExportDiff.TabIndex = 9
        Me.RdoExportDiff.Text = "Different files"
        '
        'RdoExportSame
        '
        Me.RdoExportSame.AutoSize = True
        Me.RdoExportSame.Name = "RdoExportSame"
        Me.RdoExportSame.TabIndex = 10
        Me.RdoExportSame.Text = "Same file"
        '
        'FlowAutoReply
        '
        Me.FlowAutoReply.Controls.AddRange(New System.Windows.Forms.Control() {Me.Chk_RP_Enabled, Me.Chk_RP_KeywordsEnabled, Me.Txt_RP_Keywordspath, Me.Chk_RP_Keywordanywhere, Me.Chk_RP_Flashsms, Me.Chk_RP_LogEnabled, Me.Txt_RP_Logfilepath, Me.Chk_RP_Sendemail, Me.Chk_RP_ignoreInter, Me.Txt_RP_Countrycode, Me.Chk_RP_MustfromContacts, Me.Chk_RP_BlacklistEnabled, Me.Txt_RP_Blacklistpath})
        Me.FlowAutoReply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowAutoReply.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowAutoReply.Name = "FlowAutoReply"
        Me.FlowAutoReply.Padding = New System.Windows.Forms.Padding(6)
        '
        'Chk_RP_Enabled
        '
        Me.Chk_RP_Enabled.AutoSize = True
        Me.Chk_RP_Enabled.Name = "Chk_RP_Enabled"
        Me.Chk_RP_Enabled.TabIndex = 0
        Me.Chk_RP_Enabled.Text = "Auto reply on"
        '
        'Chk_RP_KeywordsEnabled
        '
        Me.Chk_RP_KeywordsEnabled.AutoSize = True
        Me.Chk_RP_KeywordsEnabled.Name = "Chk_RP_KeywordsEnabled"
        Me.Chk_RP_KeywordsEnabled.TabIndex = 1
        Me.Chk_RP_KeywordsEnabled.Text = "Also use the keywords file:"
        '
        'Txt_RP_Keywordspath
        '
        Me.Txt_RP_Keywordspath.Name = "Txt_RP_Keywordspath"
        Me.Txt_RP_Keywordspath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_RP_Keywordspath.TabIndex = 2
        '
        'Chk_RP_Keywordanywhere
        '
        Me.Chk_RP_Keywordanywhere.AutoSize = True
        Me.Chk_RP_Keywordanywhere.Name = "Chk_RP_Keywordanywhere"
        Me.Chk_RP_Keywordanywhere.TabIndex = 3
        Me.Chk_RP_Keywordanywhere.Text = "Keyword anywhere in the message"
        '
        'Chk_RP_Flashsms
        '
        Me.Chk_RP_Flashsms.AutoSize = True
        Me.Chk_RP_Flashsms.Name = "Chk_RP_Flashsms"
        Me.Chk_RP_Flashsms.TabIndex = 4
        Me.Chk_RP_Flashsms.Text = "Reply as flash SMS"
        '
        'Chk_RP_LogEnabled
        '
        Me.Chk_RP_LogEnabled.AutoSize = True
        Me.Chk_RP_LogEnabled.Name = "Chk_RP_LogEnabled"
        Me.Chk_RP_LogEnabled.TabIndex = 5
        Me.Chk_RP_LogEnabled.Text = "Log replies to:"
        '
        'Txt_RP_Logfilepath
        '
        Me.Txt_RP_Logfilepath.Name = "Txt_RP_Logfilepath"
        Me.Txt_RP_Logfilepath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_RP_Logfilepath.TabIndex = 6
        '
        'Chk_RP_Sendemail
        '
        Me.Chk_RP_Sendemail.AutoSize = True
        Me.Chk_RP_Sendemail.Name = "Chk_RP_Sendemail"
        Me.Chk_RP_Sendemail.TabIndex = 7
        Me.Chk_RP_Sendemail.Text = "Mail replies to my list"
        '
        'Chk_RP_ignoreInter
        '
        Me.Chk_RP_ignoreInter.AutoSize = True
        Me.Chk_RP_ignoreInter.Name = "Chk_RP_ignoreInter"
        Me.Chk_RP_ignoreInter.TabIndex = 8
        Me.Chk_RP_ignoreInter.Text = "Ignore numbers outside the country code:"
        '
        'Txt_RP_Countrycode
        '
        Me.Txt_RP_Countrycode.Name = "Txt_RP_Countrycode"
        Me.Txt_RP_Countrycode.Size = New System.Drawing.Size(300, 22)
        Me.Txt_RP_Countrycode.TabIndex = 9
        '
        'Chk_RP_MustfromContacts
        '
        Me.Chk_RP_MustfromContacts.AutoSize = True
        Me.Chk_RP_MustfromContacts.Name = "Chk_RP_MustfromContacts"
        Me.Chk_RP_MustfromContacts.TabIndex = 10
        Me.Chk_RP_MustfromContacts.Text = "Reply to contacts only"
        '
        'Chk_RP_BlacklistEnabled
        '
        Me.Chk_RP_BlacklistEnabled.AutoSize = True
        Me.Chk_RP_BlacklistEnabled.Name = "Chk_RP_BlacklistEnabled"
        Me.Chk_RP_BlacklistEnabled.TabIndex = 11
        Me.Chk_RP_BlacklistEnabled.Text = "Skip the numbers in the blacklist file:"
        '
        'Txt_RP_Blacklistpath
        '
        Me.Txt_RP_Blacklistpath.Name = "Txt_RP_Blacklistpath"
        Me.Txt_RP_Blacklistpath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_RP_Blacklistpath.TabIndex = 12
        '
        'FlowCall
        '
        Me.FlowCall.Controls.AddRange(New System.Windows.Forms.Control() {Me.Chk_CA_Hangup, Me.Chk_CA_Sendmail, Me.Chk_CA_Autoreply, Me.Txt_CA_Msg})
        Me.FlowCall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowCall.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowCall.Name = "FlowCall"
        Me.FlowCall.Padding = New System.Windows.Forms.Padding(6)
        '
        'Chk_CA_Hangup
        '
        Me.Chk_CA_Hangup.AutoSize = True
        Me.Chk_CA_Hangup.Name = "Chk_CA_Hangup"
        Me.Chk_CA_Hangup.TabIndex = 0
        Me.Chk_CA_Hangup.Text = "Hang up incoming calls"
        '
        'Chk_CA_Sendmail
        '
        Me.Chk_CA_Sendmail.AutoSize = True
        Me.Chk_CA_Sendmail.Name = "Chk_CA_Sendmail"
        Me.Chk_CA_Sendmail.TabIndex = 1
        Me.Chk_CA_Sendmail.Text = "Mail incoming calls to my list"
        '
        'Chk_CA_Autoreply
        '
        Me.Chk_CA_Autoreply.AutoSize = True
        Me.Chk_CA_Autoreply.Name = "Chk_CA_Autoreply"
        Me.Chk_CA_Autoreply.TabIndex = 2
        Me.Chk_CA_Autoreply.Text = "Answer the caller by SMS:"
        '
        'Txt_CA_Msg
        '
        Me.Txt_CA_Msg.Multiline = True
        Me.Txt_CA_Msg.Size = New System.Drawing.Size(400, 80)
        Me.Txt_CA_Msg.Name = "Txt_CA_Msg"
        Me.Txt_CA_Msg.TabIndex = 3
        '
        'FlowDatabase
        '
        Me.FlowDatabase.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblDBSelection, Me.DBSelection, Me.LblSQLAddr, Me.SQLAddr, Me.LblSQLUserName, Me.SQLUserName, Me.LblSQLPwd, Me.SQLPwd, Me.BtnTestDb, Me.BtnInitDb})
        Me.FlowDatabase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowDatabase.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowDatabase.Name = "FlowDatabase"
        Me.FlowDatabase.Padding = New System.Windows.Forms.Padding(6)
        '
        'LblDBSelection
        '
        Me.LblDBSelection.AutoSize = True
        Me.LblDBSelection.Name = "LblDBSelection"
        Me.LblDBSelection.TabIndex = 0
        Me.LblDBSelection.Text = "Database (used from the next start):"
        '
        'DBSelection
        '
        Me.DBSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DBSelection.Items.AddRange(New Object() {"ACCESS", "SQL"})
        Me.DBSelection.Name = "DBSelection"
        Me.DBSelection.Size = New System.Drawing.Size(300, 22)
        Me.DBSelection.TabIndex = 1
        '
        'LblSQLAddr
        '
        Me.LblSQLAddr.AutoSize = True
        Me.LblSQLAddr.Name = "LblSQLAddr"
        Me.LblSQLAddr.TabIndex = 2
        Me.LblSQLAddr.Text = "SQL Server address:"
        '
        'SQLAddr
        '
        Me.SQLAddr.Name = "SQLAddr"
        Me.SQLAddr.Size = New System.Drawing.Size(300, 22)
        Me.SQLAddr.TabIndex = 3
        '
        'LblSQLUserName
        '
        Me.LblSQLUserName.AutoSize = True
        Me.LblSQLUserName.Name = "LblSQLUserName"
        Me.LblSQLUserName.TabIndex = 4
        Me.LblSQLUserName.Text = "User name:"
        '
        'SQLUserName
        '
        Me.SQLUserName.Name = "SQLUserName"
        Me.SQLUserName.Size = New System.Drawing.Size(300, 22)
        Me.SQLUserName.TabIndex = 5
        '
        'LblSQLPwd
        '
        Me.LblSQLPwd.AutoSize = True
        Me.LblSQLPwd.Name = "LblSQLPwd"
        Me.LblSQLPwd.TabIndex = 6
        Me.LblSQLPwd.Text = "Password:"
        '
        'SQLPwd
        '
        Me.SQLPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SQLPwd.Name = "SQLPwd"
        Me.SQLPwd.Size = New System.Drawing.Size(300, 22)
        Me.SQLPwd.TabIndex = 7
        '
        'BtnTestDb
        '
        Me.BtnTestDb.AutoSize = True
        Me.BtnTestDb.Name = "BtnTestDb"
        Me.BtnTestDb.TabIndex = 8
        Me.BtnTestDb.Text = "Test"
        '
        'BtnInitDb
        '
        Me.BtnInitDb.AutoSize = True
        Me.BtnInitDb.Name = "BtnInitDb"
        Me.BtnInitDb.TabIndex = 9
        Me.BtnInitDb.Text = "Create tables"
        '
        'FlowButtons
        '
        Me.FlowButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnCancel, Me.BtnOK, Me.BtnSpecCon, Me.BtnEmailSetting})
        Me.FlowButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowButtons.Size = New System.Drawing.Size(640, 35)
        Me.FlowButtons.Name = "FlowButtons"
        Me.FlowButtons.Padding = New System.Windows.Forms.Padding(6)
        '
        'BtnCancel
        '
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.TabIndex = 0
        Me.BtnCancel.Text = "Cancel"
        '
        'BtnOK
        '
        Me.BtnOK.AutoSize = True
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        '
        'BtnSpecCon
        '
        Me.BtnSpecCon.AutoSize = True
        Me.BtnSpecCon.Name = "BtnSpecCon"
        Me.BtnSpecCon.TabIndex = 2
        Me.BtnSpecCon.Text = "Contacts for E-mail..."
        '
        'BtnEmailSetting
        '
        Me.BtnEmailSetting.AutoSize = True
        Me.BtnEmailSetting.Name = "BtnEmailSetting"
        Me.BtnEmailSetting.TabIndex = 3
        Me.BtnEmailSetting.Text = "E-mail Settings..."
        '
        'FrmOptions
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(640, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.FlowButtons)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabSend.ResumeLayout(False)
        Me.TabReceive.ResumeLayout(False)
        Me.TabAutoReply.ResumeLayout(False)
        Me.TabCall.ResumeLayout(False)
        Me.TabDatabase.ResumeLayout(False)
        Me.FlowSend.ResumeLayout(False)
        Me.FlowSend.PerformLayout()
        Me.FlowReceive.ResumeLayout(False)
        Me.FlowReceive.PerformLayout()
        Me.FlowAutoReply.ResumeLayout(False)
        Me.FlowAutoReply.PerformLayout()
        Me.FlowCall.ResumeLayout(False)
        Me.FlowCall.PerformLayout()
        Me.FlowDatabase.ResumeLayout(False)
        Me.FlowDatabase.PerformLayout()
        Me.FlowButtons.ResumeLayout(False)
        Me.FlowButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabSend As System.Windows.Forms.TabPage
    Friend WithEvents TabReceive As System.Windows.Forms.TabPage
    Friend WithEvents TabAutoReply As System.Windows.Forms.TabPage
    Friend WithEvents TabCall As System.Windows.Forms.TabPage
    Friend WithEvents TabDatabase As System.Windows.Forms.TabPage
    Friend WithEvents FlowSend As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowReceive As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowAutoReply As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowCall As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowDatabase As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ChkFlashsms As System.Windows.Forms.CheckBox
    Friend WithEvents ChkForceUSC As System.Windows.Forms.CheckBox
    Friend WithEvents Chklongsms As System.Windows.Forms.CheckBox
    Friend WithEvents Chkreplypath As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDestPort As System.Windows.Forms.CheckBox
    Friend WithEvents NumDestPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents RdoSMSCDefault As System.Windows.Forms.RadioButton
    Friend WithEvents RdoSMSCCustom As System.Windows.Forms.RadioButton
    Friend WithEvents TxtSMSCCustom As System.Windows.Forms.TextBox
    Friend WithEvents ChkBachMode As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDiscon As System.Windows.Forms.CheckBox
    Friend WithEvents LblDisconCount As System.Windows.Forms.Label
    Friend WithEvents NumDisconCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblDisconPause As System.Windows.Forms.Label
    Friend WithEvents NumDisconPause As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkPrefix As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents LblRetrySendTimes As System.Windows.Forms.Label
    Friend WithEvents NumRetrySendTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkMovetoSent As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Rec_Delfromphone As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Rec_SoundEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_Rec_Soundfilepath As System.Windows.Forms.TextBox
    Friend WithEvents Chk_Rec_Sendemail As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Rec_ExportEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_Rec_Exportfilepath As System.Windows.Forms.TextBox
    Friend WithEvents LblRec_ExportEncoding As System.Windows.Forms.Label
    Friend WithEvents Cmb_Rec_ExportEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents LblExportFile As System.Windows.Forms.Label
    Friend WithEvents RdoExportDiff As System.Windows.Forms.RadioButton
    Friend WithEvents RdoExportSame As System.Windows.Forms.RadioButton
    Friend WithEvents Chk_RP_Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RP_KeywordsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_RP_Keywordspath As System.Windows.Forms.TextBox
    Friend WithEvents Chk_RP_Keywordanywhere As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RP_Flashsms As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RP_LogEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_RP_Logfilepath As System.Windows.Forms.TextBox
    Friend WithEvents Chk_RP_Sendemail As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RP_ignoreInter As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_RP_Countrycode As System.Windows.Forms.TextBox
    Friend WithEvents Chk_RP_MustfromContacts As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RP_BlacklistEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_RP_Blacklistpath As System.Windows.Forms.TextBox
    Friend WithEvents Chk_CA_Hangup As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_CA_Sendmail As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_CA_Autoreply As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_CA_Msg As System.Windows.Forms.TextBox
    Friend WithEvents LblDBSelection As System.Windows.Forms.Label
    Friend WithEvents DBSelection As System.Windows.Forms.ComboBox
    Friend WithEvents LblSQLAddr As System.Windows.Forms.Label
    Friend WithEvents SQLAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSQLUserName As System.Windows.Forms.Label
    Friend WithEvents SQLUserName As System.Windows.Forms.TextBox
    Friend WithEvents LblSQLPwd As System.Windows.Forms.Label
    Friend WithEvents SQLPwd As System.Windows.Forms.TextBox
    Friend WithEvents BtnTestDb As System.Windows.Forms.Button
    Friend WithEvents BtnInitDb As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnSpecCon As System.Windows.Forms.Button
    Friend WithEvents BtnEmailSetting As System.Windows.Forms.Button
End Class
