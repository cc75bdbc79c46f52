''' <summary>
''' Composes one SMS in a mode picked by the constructor used: new, forwarded, composed to a named
''' contact or group, draft edit, new schedule or schedule edit. The constructor also decides which
''' Click handler the Send button gets. Recipients are ';'-separated contact and group names typed
''' with inline autocompletion, or a single .csv/.txt path once the destination type is switched to
''' file. Each send path runs VerifyMessage first, which throws to abort; otherwise the fields go to
''' FrmMain's outbox, draft or schedule methods and the form closes. CurID ties the form to an
''' existing draft or schedule row, the country combo's index travels as the string "Subject", and
''' schedule settings round-trip through the ';'-separated text built by GenterSchOpts and parsed by
''' BackSchOpts.
''' </summary>
Public Class FrmNewSMS
    ''' <summary>
    ''' Injects keystrokes at the operating-system level. ToolDelete_Click uses it to press and
    ''' release Delete in whatever control holds keyboard focus.
    ''' </summary>
    Declare Sub keybd_event Lib "user32 " (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    ''' <summary>
    ''' Assigned by every constructor. Apart from those, only WndProc reads it, testing for
    ''' Draftbox_Edit and NewSMS to decide whether closing offers to save a draft.
    ''' </summary>
    Private CurType As OperateType
    ''' <summary>
    ''' Stays empty for new messages. The draft and schedule edit constructors store the row ID here
    ''' so that sending, saving or drafting updates or removes that row instead of creating a new
    ''' one.
    ''' </summary>
    Private CurID As String = ""
    ''' <summary>
    ''' Window message and wParam value of the system Close command that WndProc intercepts.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_CLOSE As Integer = &HF060
    ''' <summary>
    ''' Passed as dwFlags to keybd_event to send the key-up half of a keystroke.
    ''' </summary>
    Const KEYEVENTF_KEYUP As Integer = &H2

    Public Enum OperateType
        Inbox = 0
        Sentbox = 1
        Draftbox_Edit = 2
        ScheduleBox_New = 3
        ScheduleBox_Edit = 4
        Forwards = 5
        NewSMS = 6
        ComposeTo = 7
    End Enum

    ''' <summary>
    ''' General constructor. The mode decides the Send button's action and, for NewSMS, which
    ''' toolbar defaults are copied from the program options.
    ''' </summary>
    Public Sub New(ByVal pType As OperateType)

        '此调用是必需的。
        InitializeComponent()
        CurType = pType
        ' Set before any recipient text is written, because CmbDestType_SelectedIndexChanged
        ' clears both recipient boxes whenever the index changes.
        CmbDestType.SelectedIndex = 0
        LoadCountryCode()
        If pType = OperateType.NewSMS Then
            ' The flash and UCS2 toggles start from the saved send options, so a new message
            ' inherits the user's defaults.
            If GSMModem.PrgOption.SendOption.FlashMsg Then
                TBtnFalshSMS.Checked = True
            Else
                TBtnFalshSMS.Checked = False
            End If

            If GSMModem.PrgOption.SendOption.ForceUC2 Then
                TBtnForceUCS2.Checked = True
            Else
                TBtnForceUCS2.Checked = False
            End If
            TTxtDestNO.Text = GSMModem.PrgOption.SendOption.DestPort
            ' Handlers are attached in code rather than with Handles so the same button can send,
            ' queue to the schedule or save. This constructor attaches one only for NewSMS and
            ' ScheduleBox_New.
            AddHandler TBtnSend.Click, AddressOf Me.TBtnSend_Click
        ElseIf pType = OperateType.ScheduleBox_New Then
            ' Shows the schedule panel and routes Send to TBtnSendSchedule_Click, which adds a new
            ' schedule row with a fresh ID.
            PelSchedule.Visible = True
            TBtnSend.Text = "Send to Schedule"
            AddHandler TBtnSend.Click, AddressOf Me.TBtnSendSchedule_Click
        End If
    End Sub

    Public Sub New(ByVal Subject As String, ByVal Msg As String, ByVal GrpName As String, ByVal ContName As String)
        '此调用是必需的。
        InitializeComponent()
        AddHandler TBtnSend.Click, AddressOf Me.TBtnSend_Click
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CmbDestType.SelectedIndex = 0
        LoadCountryCode()
        CurType = OperateType.Forwards
        ' When the contact name is non-empty and not a known contact key (keys are lowercase), the
        ' country selector is hidden. TBtnSend_Click then passes "" instead of a country index.
        If ContName <> "" And LocalDB.AllContacts.Contacts.ContainsKey(ContName.ToLower) = False Then
            CmbCountry.Visible = False
            LblCountry.Visible = False
        End If
        TxtDetail.Text = Msg
        TxtGroup.Text = GrpName
        TxtContact.Text = ContName
    End Sub

    Public Sub New(ByVal Msg As String, ByVal Name As String, ByVal isGroupName As Boolean)
        '此调用是必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CmbDestType.SelectedIndex = 0
        LoadCountryCode()
        ' Prefills either the group box or the contact box from Name, depending on isGroupName,
        ' and leaves the other empty.
        CurType = OperateType.ComposeTo
        If isGroupName Then
            TxtGroup.Text = Name
        Else
            TxtContact.Text = Name
        End If

        TxtDetail.Text = Msg
        AddHandler TBtnSend.Click, AddressOf Me.TBtnSend_Click
    End Sub
    '草稿编辑
    Public Sub New( _
        ByVal ID As String, _
        ByVal ToGroup As String, _
        ByVal ToCont As String, _
        ByVal Subject As String, _
        ByVal Msg As String, _
        ByVal opts As String _
        )
        '此调用是必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CurType = OperateType.Draftbox_Edit
        ' Draft editing sends through TBtnSend_Click, which removes the draft row identified by
        ' CurID once the message has been queued.
        AddHandler TBtnSend.Click, AddressOf Me.TBtnSend_Click
        CurID = ID
        TxtSenderID.Text = opts
        LoadCountryCode()
        ' Subject holds the country index that SendSMSToDraft saved as text, and Val turns it
        ' back, so "1" selects the second entry. This must follow LoadCountryCode, which fills the
        ' list and sets its own default.
        CmbCountry.SelectedIndex = Val(Subject)
        TxtDetail.Text = Msg
        Dim isGrouptoSend As Boolean = False
        If ToGroup <> "" Then
            ' A ToGroup with a directory part is treated as a file path. For example,
            ' "C:\lists\a.csv" gives "C:\lists" and selects file mode, while a bare group name
            ' such as "Friends" gives "" and stays in contact mode.
            If System.IO.Path.GetDirectoryName(ToGroup) <> "" Then
                isGrouptoSend = True
            End If
        End If

        ' The destination type is chosen before the recipient boxes are filled, because changing
        ' it clears both boxes.
        If isGrouptoSend Then
            CmbDestType.SelectedIndex = 1
        Else
            CmbDestType.SelectedIndex = 0
        End If

        ' Written after CmbDestType so the clearing done by its SelectedIndexChanged handler
        ' cannot wipe these values.
        TxtGroup.Text = ToGroup
        TxtContact.Text = ToCont
    End Sub
    '定时编辑
    Public Sub New( _
        ByVal ID As String, _
        ByVal ToGroup As String, _
        ByVal ToCont As String, _
        ByVal Subject As String, _
        ByVal Msg As String, _
        ByVal opts As String, _
        ByVal Summary As String, _
        ByVal schOptions As String _
        )
        '此调用是必需的。
        InitializeComponent()
        LoadCountryCode()
        ' The stored Subject is the country combo index, restored the same way as in draft
        ' editing.
        CmbCountry.SelectedIndex = Val(Subject)
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CurType = OperateType.ScheduleBox_Edit
        ' Editing a schedule saves back to the row with the same ID rather than sending.
        AddHandler TBtnSend.Click, AddressOf Me.TBtnSaveSchedule_Click
        TBtnSend.Text = "Save"
        PelSchedule.Visible = True
        CurID = ID
        Dim isGrouptoSend As Boolean = False
        If ToGroup <> "" Then
            If System.IO.Path.GetDirectoryName(ToGroup) <> "" Then
                isGrouptoSend = True
            End If
        End If

        If isGrouptoSend Then
            CmbDestType.SelectedIndex = 1
        Else
            CmbDestType.SelectedIndex = 0
        End If

        TxtGroup.Text = ToGroup
        TxtContact.Text = ToCont
        TxtSenderID.Text = opts
        TxtDetail.Text = Msg
        ' Restoring the schedule controls fires their change events, which regenerate LblSummary.
        BackSchOpts(schOptions)
        ' Assigned last so the saved summary text overwrites what the change events just
        ' generated.
        LblSummary.Text = Summary
    End Sub
    '设定时发送选项
    Private Function GenterSchOpts() As String
        ' Builds "type;time[;extra]" from the visible tab. For example, a weekly schedule on
        ' Monday and Friday gives "1;<time>;0100010", with the flags ordered Sunday to Saturday,
        ' and a monthly one gives "2;<time>;<CmbDayofMon index>". Returns "" if no tab matches.
        Dim retStr As String = ""
        ' Tab headers are clipped away, so the selected tab is the one chosen through the radio
        ' buttons.
        If TabSchedule.SelectedTab.Name = TabOnetime.Name Then
            retStr = "0"
            retStr = retStr & ";" & Format(DTOnetime.Value, "yyyy-MM-dd HH:mm:ss")
        ElseIf TabSchedule.SelectedTab.Name = TabWeekly.Name Then
            retStr = "1"
            retStr = retStr & ";" & Format(DTWeekly.Value, "yyyy-MM-dd HH:mm:ss")
            ' Sunday's flag carries the separating ';', and the other six are appended directly,
            ' giving a seven-character field.
            If ChkSunday.Checked Then retStr &= ";1" Else retStr &= ";0"
            If ChkMonday.Checked Then retStr &= "1" Else retStr &= "0"
            If ChkTuesday.Checked Then retStr &= "1" Else retStr &= "0"
            If ChkWednesday.Checked Then retStr &= "1" Else retStr &= "0"
            If ChkThursday.Checked Then retStr &= "1" Else retStr &= "0"
            If ChkFriday.Checked Then retStr &= "1" Else retStr &= "0"
            If ChkSaturday.Checked Then retStr &= "1" Else retStr &= "0"
        ElseIf TabSchedule.SelectedTab.Name = TabMonthly.Name Then
            retStr = "2"
            retStr = retStr & ";" & Format(DTMonthly.Value, "yyyy-MM-dd HH:mm:ss")
            retStr = retStr & ";" & CmbDayofMon.SelectedIndex.ToString
        End If
        Return retStr
    End Function
    '回写定时开关选项
    '定时发送 1|0;DTValue;ChkArray
    Private Sub BackSchOpts(ByVal optStr As String)
        ' Reverses GenterSchOpts. Field 0 picks the kind, field 1 is parsed with CDate, and field
        ' 2 holds either the seven weekday flags or the day-of-month index.
        Dim topts() As String = optStr.Split(";")
        If topts(0) = "0" Then  'Onetime
            DTOnetime.Value = CDate(topts(1))
            RdoOnetime.Checked = True
        ElseIf optStr.Substring(0, 1) = "1" Then 'Weekly
            DTWeekly.Value = CDate(topts(1))
            ' Each flag is read by position, so field 2 must have at least seven characters.
            If topts(2).Substring(0, 1) = "1" Then ChkSunday.Checked = True Else ChkSunday.Checked = False
            If topts(2).Substring(1, 1) = "1" Then ChkMonday.Checked = True Else ChkMonday.Checked = False
            If topts(2).Substring(2, 1) = "1" Then ChkTuesday.Checked = True Else ChkTuesday.Checked = False
            If topts(2).Substring(3, 1) = "1" Then ChkWednesday.Checked = True Else ChkWednesday.Checked = False
            If topts(2).Substring(4, 1) = "1" Then ChkThursday.Checked = True Else ChkThursday.Checked = False
            If topts(2).Substring(5, 1) = "1" Then ChkFriday.Checked = True Else ChkFriday.Checked = False
            If topts(2).Substring(6, 1) = "1" Then ChkSaturday.Checked = True Else ChkSaturday.Checked = False
            ' The radio buttons are set after the values. Their CheckedChanged handlers switch the
            ' hidden tab, which in turn regenerates the summary.
            RdoWeekly.Checked = True
        Else 'Monthly
            DTMonthly.Value = CDate(topts(1))
            CmbDayofMon.SelectedIndex = Val(topts(2))
            RdoMonthly.Checked = True
        End If
    End Sub
    '定时发送状态
    Private Function GenterSendOpts() As String
        ' Produces "flash;ucs2;port;level", for example "1;0;<port>;2" when flash is on, UCS2 is
        ' off and the third priority is selected.
        Dim retStr As String = ""
        '显示送达消息,Flash消息,强制UCS2,发送端口,优先级
        '1;0;0;0
        If TBtnFalshSMS.Checked Then
            retStr = "1"
        Else
            retStr = "0"
        End If
        If TBtnForceUCS2.Checked Then
            retStr &= ";1"
        Else
            retStr &= ";0"
        End If
        retStr &= ";" & TTxtDestNO.Text & ";" & TCmbLevel.SelectedIndex.ToString
        Return retStr
    End Function
    Private Sub BackSendopts(ByVal opts As String)
        ' Reverses GenterSendOpts and needs all four fields. A flag counts as on only when it
        ' equals "1".
        Dim topts() As String = opts.Split(";")
        If topts(0) = "1" Then
            TBtnFalshSMS.Checked = True
        Else
            TBtnFalshSMS.Checked = False
        End If
        If topts(1) = "1" Then
            TBtnForceUCS2.Checked = True
        Else
            TBtnForceUCS2.Checked = False
        End If

        TTxtDestNO.Text = topts(2)
        TCmbLevel.SelectedIndex = Val(topts(3))
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Matches the system Close command from the title bar, the system menu or Alt+F4.
        ' Me.Close() in the send handlers does not arrive this way, so a successful send never
        ' prompts.
        If m.Msg = WM_SYSCOMMAND And m.WParam = SC_CLOSE Then
            ' Draft edits always prompt. A new message prompts only when it has a body.
            If CurType = OperateType.Draftbox_Edit Or _
            (CurType = OperateType.NewSMS And TxtDetail.Text <> "") Then   '复制的草稿
                ' Answering No does not cancel the close. Either answer lets the message through
                ' below.
                If MessageBox.Show("Save this message to draft box?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    Call SendSMSToDraft()
                End If
            End If
        End If
        ' Every message reaches the base handler, so the form closes whatever the answer was.
        MyBase.WndProc(m)
    End Sub
    Private Sub BtnSelectContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectContacts.Click
        ' The picker receives TxtContact directly, and Using disposes the dialog once it has
        ' closed.
        Using retForm As New FrmToContact(False, TxtContact)
            retForm.ShowDialog()
        End Using
    End Sub

    Private Sub BtnSelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectGroup.Click
        Dim retForm As FrmToContact
        ' The button label doubles as the mode flag. CmbDestType sets it to "To groups:", which
        ' contains "group" at index 3 and opens the group picker, or to "Select file:", which
        ' opens a file dialog.
        If BtnSelectGroup.Text.IndexOf("group") > 0 Then
            retForm = New FrmToContact(True, TxtGroup)
            retForm.ShowDialog()
            retForm.Dispose()
        Else
            Dim openfiles As New OpenFileDialog
            With openfiles
                .Filter = "files(*.csv,*.txt)|*.txt;*.csv"
                .ShowDialog()
            End With
            ' A cancelled dialog leaves FileName empty, so the current path is kept.
            If openfiles.FileName <> "" Then
                TxtGroup.Text = openfiles.FileName
            End If
        End If
        ' Focus goes back to the message body after either picker.
        TxtDetail.Focus()
    End Sub

    Private Sub TxtContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContact.Click
        ' Clicking inside an entry selects it together with its trailing ';'. For "alice;bob;"
        ' with the caret at 7, lpos becomes 6 and pos becomes 9, so "bob;" is selected. Clicking
        ' at the very end does nothing.
        Dim si As Integer = TxtContact.SelectionStart
        If si = TxtContact.Text.Length Then Exit Sub

        Dim pos As Integer
        Dim lpos As Integer
        lpos = TxtContact.Text.Substring(0, TxtContact.SelectionStart).LastIndexOf(";")
        lpos = lpos + 1
        pos = TxtContact.Text.IndexOf(";", TxtContact.SelectionStart)
        TxtContact.SelectionStart = lpos
        If pos < 0 Then
            TxtContact.SelectionLength = TxtContact.Text.Length - lpos
        Else
            TxtContact.SelectionLength = pos - lpos + 1
        End If
        ' The selection is kept only when the entry, stripped of ';' and lowercased, is a known
        ' contact. Otherwise the caret returns to where the user clicked.
        If LocalDB.AllContacts.Contacts.ContainsKey(TxtContact.SelectedText.Replace(";", "").ToLower) = False Then
            TxtContact.SelectionStart = si
            TxtContact.SelectionLength = 0
        End If
    End Sub

    Private Sub FrmNewSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the day-of-month and priority combos a first entry before the summary text is
        ' built.
        If CmbDayofMon.SelectedIndex = -1 Then CmbDayofMon.SelectedIndex = 0
        Call GenterSummary()
        If TCmbLevel.SelectedIndex = -1 Then TCmbLevel.SelectedIndex = 0
        ' Clips the tab control to its page bounds so the tab headers are hidden and pages change
        ' only through the radio buttons.
        TabSchedule.Region = New Region(New System.Drawing.RectangleF(TabOnetime.Left, TabOnetime.Top, TabOnetime.Width, TabOnetime.Height))
    End Sub

    Private Sub LoadCountryCode()
        ' Each entry is split on ',', and "A,B" is listed as "+B [A]". The list is appended to, so
        ' each form instance calls this once.
        For i1 As Integer = 0 To ClsCountryCode.prefixCuyCode.Length - 1
            CmbCountry.Items.Add("+" & ClsCountryCode.prefixCuyCode(i1).Split(",")(1) & " [" & ClsCountryCode.prefixCuyCode(i1).Split(",")(0) & "]")
        Next
        ' Defaults to the second entry, so the table needs at least two rows. The draft and
        ' schedule constructors override this afterwards.
        CmbCountry.SelectedIndex = 1
    End Sub

    Private Sub TxtSubject_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSubject.TextChanged, TxtDetail.TextChanged
        Call CalSMSCount()
    End Sub
    '计算短信条数
    Private Sub CalSMSCount()
        Dim clen As Integer
        Dim encCnt As Integer
        Dim bt As String
        ' A subject is sent as "subject:body", so it counts toward the length. Subject "Hi" with
        ' body "there" gives "Hi:there", which is 8 characters.
        If TxtSubject.Text <> "" Then
            bt = TxtSubject.Text & ":" & TxtDetail.Text
        Else
            bt = TxtDetail.Text
        End If
        clen = bt.Length
        Dim tsms As New GSMEnDecoder.SMS
        ' Encodes the text with the coding scheme chosen by the UCS2 toggle. The length of what
        ' PDUEncoding returns is shown as the SMS count, so forcing UCS2 usually raises it for the
        ' same text.
        encCnt = tsms.PDUEncoding("1234", "1234", bt, Nothing, IIf(TBtnForceUCS2.Checked, GSMEnDecoder.SMS.EnumDCS.UCS2_82Bit_16Bpc, GSMEnDecoder.SMS.EnumDCS.Default_7Bit_1Bpc)).Length
        TlblSmsCount.Text = clen.ToString & " character(s) (" & encCnt.ToString & " SMS)"
    End Sub

    Private Sub ToolCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolCut.Click
        If TxtDetail.SelectedText = "" Then Exit Sub
        ' Puts the selection on the clipboard, then Ctrl+X, sent to the focused body, removes it.
        Clipboard.SetData(DataFormats.Text, TxtDetail.SelectedText)
        TxtDetail.Focus()
        ' SendKeys types into whichever control has focus, which is why the body is focused first.
        SendKeys.Send("^x")
    End Sub

    Private Sub Toolcopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolcopy.Click
        If TxtDetail.SelectedText <> "" Then
            My.Computer.Clipboard.SetText(TxtDetail.SelectedText)
        End If
    End Sub

    Private Sub ToolPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolPaste.Click
        TxtDetail.Focus()
        ' Paste and undo rely on the TextBox's own Ctrl+V and Ctrl+Z handling in the focused body.
        SendKeys.Send("^v")
    End Sub

    Private Sub ToolUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolUndo.Click
        TxtDetail.Focus()
        SendKeys.Send("^z")
    End Sub

    Private Sub ToolDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolDelete.Click
        ' Presses and releases Delete, which acts on whichever control has keyboard focus at that
        ' moment.
        keybd_event(Keys.Delete, 0, 0, 0)
        keybd_event(Keys.Delete, 0, KEYEVENTF_KEYUP, 0)
    End Sub

    ''' <summary>
    ''' Puts each item's text into the body at the caret, as typing it would (Mono's SendKeys types
    ''' "&gt;" as "." and, with no window manager, nowhere).
    ''' </summary>
    Private Sub PoundSyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoundSyToolStripMenuItem.Click, ToolStripMenuItem2.Click, ToolStripMenuItem3.Click, ToolStripMenuItem6.Click, ToolStripMenuItem7.Click, ToolStripMenuItem5.Click, ToolStripMenuItem4.Click, NameToolStripMenuItem.Click, PhoneToolStripMenuItem.Click, Memo1ToolStripMenuItem.Click, Memo2ToolStripMenuItem.Click, Memo3ToolStripMenuItem.Click, Memo4ToolStripMenuItem.Click, Memo5ToolStripMenuItem.Click
        TxtDetail.Focus()
        ' Assigning SelectedText replaces any selected text as well as inserting at the caret.
        TxtDetail.SelectedText = CType(sender, ToolStripMenuItem).Text
    End Sub
    '发送定时信息
    Private Sub TBtnSendSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Throws with a user-facing message when input is invalid, which skips the rest of the
            ' block and lands in the Catch.
            Call VerifyMessage()
            '不存在的
            Dim newGid As String = Guid.NewGuid.ToString
            Dim ToGroup As String = TxtGroup.Text
            Dim ToCont As String = TxtContact.Text
            ' The country is stored as the combo index in text form, which the schedule edit
            ' constructor reads back with Val.
            Dim Subject As String = CmbCountry.SelectedIndex.ToString
            Dim Msg As String = TxtDetail.Text
            Dim opts As String = TxtSenderID.Text
            Dim Summary As String = LblSummary.Text
            Dim Schopts As String = GenterSchOpts()
            ' Calls go through FrmMain's default instance.
            FrmMain.AddToScheduleGrid(newGid, ToGroup, ToCont, Subject, Msg, opts, Summary, Schopts)
            ' The form closes only when verification and the hand-off both succeed. On failure it
            ' stays open with its contents intact.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub TBtnSaveSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Call VerifyMessage()
            ' Reuses the ID of the schedule being edited, so SaveScheduleItem updates that row.
            Dim ID As String = CurID
            Dim ToGroup As String = TxtGroup.Text
            Dim ToCont As String = TxtContact.Text
            Dim Subject As String = CmbCountry.SelectedIndex.ToString
            Dim Msg As String = TxtDetail.Text
            Dim opts As String = TxtSenderID.Text
            Dim Summary As String = LblSummary.Text
            Dim Schopts As String = GenterSchOpts()
            FrmMain.SaveScheduleItem(ID, ToGroup, ToCont, Subject, Msg, opts, Summary, Schopts)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    '发送发件箱信息
    Private Sub TBtnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Call VerifyMessage()
            ' The country index is sent only while the selector is visible. The forward
            ' constructor hides it for unknown contact names, and "" is passed then.
            FrmMain.SendSMSToOutBox(TxtGroup.Text, TxtContact.Text, IIf(CmbCountry.Visible, CmbCountry.SelectedIndex.ToString, ""), TxtDetail.Text, TxtSenderID.Text)
            '是草稿，则删除
            If CurID <> "" Then
                ' The draft row is removed only after SendSMSToOutBox returns. If queuing throws,
                ' the Catch runs first and the draft survives.
                FrmMain.RemoveDraftRow(CurID)
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current fields as a draft without running VerifyMessage, so incomplete messages
    ''' can be kept. Without a CurID a new GUID row is added, otherwise the existing row is saved.
    ''' </summary>
    Private Sub SendSMSToDraft()
        Dim ID As String
        If CurID = "" Then
            ID = Guid.NewGuid.ToString
        Else
            ID = CurID
        End If
        Dim ToGroup As String = TxtGroup.Text
        Dim ToCont As String = TxtContact.Text
        ' The combo index is converted implicitly to text, matching the Val read in the draft
        ' constructor.
        Dim Subject As String = CmbCountry.SelectedIndex
        Dim Msg As String = TxtDetail.Text
        Dim opts As String = TxtSenderID.Text
        If CurID = "" Then  '不存在的
            FrmMain.AddOutSMSToDraftBox(ID, ToGroup, ToCont, Subject, Msg, opts)
        Else
            FrmMain.SaveSMStoDraftBox(ID, ToGroup, ToCont, Subject, Msg, opts)
        End If
    End Sub
    '定位自动填写功能 在键盘敲下时的内容-'Contacts;'
    Dim lastContKeypress As Char
    ''' <summary>
    ''' Remember the last key in each recipient box so the TextChanged handlers can skip
    ''' autocompletion after Backspace (8) or Delete (46).
    ''' </summary>
    Dim lastGrpKeypress As Char
    Private Sub TxtContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtContact.KeyDown
        ' KeyDown records the key code. Delete raises no KeyPress, so its code 46 remains here,
        ' while character keys are overwritten by KeyPress.
        lastContKeypress = Chr(e.KeyCode)
    End Sub

    Private Sub TxtGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtGroup.KeyDown
        lastGrpKeypress = Chr(e.KeyCode)
    End Sub

    Private Sub TxtContact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtContact.KeyPress
        Dim ctr As TextBox = CType(sender, TextBox)
        ' Blocks \ / " : * ? in contact names. The * and ? also matter because names are matched
        ' with Like patterns.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = Chr(34) Or e.KeyChar = ":" Or e.KeyChar = "*" Or e.KeyChar = "?" Then e.Handled = True
        ' Typing ';' while an autocompleted tail is selected moves the caret past it. This accepts
        ' the completion instead of replacing it with ';'.
        If e.KeyChar = ";" Then
            If ctr.SelectionLength > 0 Then
                ctr.SelectionStart += ctr.SelectionLength
                ctr.SelectionLength = 0
            End If
        End If
        lastContKeypress = e.KeyChar
    End Sub

    ''' <summary>
    ''' Returns the Name of the first contact whose key matches s followed by any characters, or ""
    ''' when none matches.
    ''' </summary>
    Private Function GetString(ByVal s As String) As String
        For Each va As String In LocalDB.AllContacts.Contacts.Keys
            If va Like s & "*" Then
                Return LocalDB.AllContacts.Contacts(va).Name
            End If
        Next
        Return ""
    End Function

    Private Sub TBtnForceUCS2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtnForceUCS2.Click
        ' Changing the coding scheme changes how many parts the text needs, so the count is
        ' recomputed.
        Call CalSMSCount()
    End Sub
    'tab card
    Private Sub RdoOnetime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoOnetime.CheckedChanged
        ' The radio buttons stand in for the hidden tab headers, and each one selects its page.
        If RdoOnetime.Checked Then TabSchedule.SelectedTab = TabOnetime
    End Sub

    Private Sub RdoWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoWeekly.CheckedChanged
        If RdoWeekly.Checked Then TabSchedule.SelectedTab = TabWeekly
    End Sub

    Private Sub RdoMonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoMonthly.CheckedChanged
        If RdoMonthly.Checked Then TabSchedule.SelectedTab = TabMonthly
    End Sub

    Private Sub TabSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabSchedule.SelectedIndexChanged
        GenterSummary()
    End Sub

    ''' <summary>
    ''' Rebuilds LblSummary from the visible tab. Dates come from each picker's display text, so
    ''' they follow the picker's format.
    ''' </summary>
    Private Sub GenterSummary()
        Select Case TabSchedule.SelectedTab.Name
            Case TabOnetime.Name
                LblSummary.Text = "Auto send at " & DTOnetime.Text & "."
            Case TabWeekly.Name
                LblSummary.Text = CalWeeklyStr(ChkSunday)
            Case TabMonthly.Name
                LblSummary.Text = "Auto send at " & DTMonthly.Text & " every " & CmbDayofMon.Text & " of month."
        End Select
    End Sub

    ''' <summary>
    ''' Describes the weekly schedule. If no day is left checked, chk is re-checked first, so at
    ''' least one day always remains selected.
    ''' </summary>
    Private Function CalWeeklyStr(ByVal chk As CheckBox) As String
        Dim retStr As String = "Auto send at " & DTWeekly.Text & " every "
        If ChkSunday.Checked = False And ChkMonday.Checked = False And _
        ChkTuesday.Checked = False And ChkWednesday.Checked = False And _
        ChkThursday.Checked = False And ChkFriday.Checked = False And _
        ChkSaturday.Checked = False Then
            ' Re-checking raises CheckedChanged again. That nested call finds a day selected and
            ' builds the text, then this call continues.
            chk.Checked = True
        End If

        ' When all seven days are checked, the text reads "every day." instead of listing them.
        If ChkSunday.Checked = True And ChkMonday.Checked = True And _
        ChkTuesday.Checked = True And ChkWednesday.Checked = True And _
        ChkThursday.Checked = True And ChkFriday.Checked = True And _
        ChkSaturday.Checked = True Then
            retStr &= "day"
            Return retStr & "."
        End If
        If ChkSunday.Checked Then retStr &= "Sunday,"
        If ChkMonday.Checked Then retStr &= "Monday,"
        If ChkTuesday.Checked Then retStr &= "Tuesday,"
        If ChkWednesday.Checked Then retStr &= "Wednesday,"
        If ChkThursday.Checked Then retStr &= "Thursday,"
        If ChkFriday.Checked Then retStr &= "Friday,"
        If ChkSaturday.Checked Then retStr &= "Saturday,"
        ' Drops the trailing comma, so Monday and Friday give "... every Monday,Friday." with no
        ' space after the comma.
        If retStr.Substring(retStr.Length - 1, 1) = "," Then retStr = retStr.Substring(0, retStr.Length - 1)
        retStr &= "."
        Return retStr
    End Function

    Private Sub ChkSunday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSunday.CheckedChanged, ChkMonday.CheckedChanged, ChkTuesday.CheckedChanged, ChkWednesday.CheckedChanged, ChkThursday.CheckedChanged, ChkFriday.CheckedChanged, ChkSaturday.CheckedChanged
        ' Passes the box just toggled, so unchecking the last day re-checks that same box.
        LblSummary.Text = CalWeeklyStr(sender)
    End Sub
    '校验输入索引
    Private Sub VerifyMessage()
        ' A sender ID is required in both destination modes. File mode, index 1, checks nothing
        ' else.
        If TxtSenderID.Text.Trim = "" Then Throw New Exception("Please input valid sender id!")
        If CmbDestType.SelectedIndex = 0 Then
            ' Empty pieces are dropped, so "bob;;al;" yields two entries.
            Dim SplCont() As String = TxtContact.Text.Split(New Char() {Convert.ToChar(";")}, StringSplitOptions.RemoveEmptyEntries)
            Dim tmpStr As String
            For i As Integer = 0 To SplCont.Length - 1
                ' A known contact key, a phone number known through GetContNamebyPhoneNo, or any
                ' entry of at least four characters is accepted. Only length is checked, not
                ' digits.
                If LocalDB.AllContacts.Contacts.ContainsKey(SplCont(i).ToLower) Then Continue For
                tmpStr = LocalDB.AllContacts.GetContNamebyPhoneNo(SplCont(i))
                If tmpStr = "" Then
                    If SplCont(i).Length < 4 Then
                        Throw New Exception("Invalid phone No '" & SplCont(i) & "'. Phone No should more than 4-digit number!")
                    End If
                End If
            Next

            Dim SplGrp() As String = TxtGroup.Text.Split(New Char() {Convert.ToChar(";")}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To SplGrp.Length - 1
                ' Every group entry must be an existing group key, compared in lowercase.
                If LocalDB.AllContacts.Groups.ContainsKey(SplGrp(i).ToLower) = False Then
                    Throw New Exception("Invalid group name '" & SplGrp(i) & "'")
                End If
            Next
            If TxtSubject.Text = "" And TxtDetail.Text = "" Then Throw New Exception("Please input detail!")
            ' At least one of the two recipient boxes must be non-empty.
            If TxtGroup.Text = "" And TxtContact.Text = "" Then Throw New Exception("Please select contact or group!")
        Else

        End If
    End Sub

    ''' <summary>
    ''' Each schedule control change rebuilds the summary so it tracks the visible settings.
    ''' </summary>
    Private Sub DTOnetime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTOnetime.ValueChanged
        Call GenterSummary()
    End Sub

    Private Sub DTWeekly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTWeekly.ValueChanged
        Call GenterSummary()
    End Sub

    Private Sub DTMonthly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTMonthly.ValueChanged
        Call GenterSummary()
    End Sub

    Private Sub CmbDayofMon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDayofMon.SelectedIndexChanged
        Call GenterSummary()
    End Sub

    Private Sub BtnSelectContacts_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectContacts.MouseEnter, BtnSelectGroup.MouseEnter
        Dim btn As Button = CType(sender, Button)
        ' Buttons look flat until hovered. Leaving one also returns focus to the message body.
        btn.FlatStyle = FlatStyle.Standard
    End Sub

    Private Sub BtnSelectContacts_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectContacts.MouseLeave, BtnSelectGroup.MouseLeave
        Dim btn As Button = CType(sender, Button)
        btn.FlatStyle = FlatStyle.Flat
        TxtDetail.Focus()
    End Sub

    ''' <summary>
    ''' Returns everything up to and including the last ';' before curPos, for example "bob;" for
    ''' "bob;al" at 6, or "" when no ';' precedes it.
    ''' </summary>
    Private Function GetStartStr(ByVal pStr As String, ByVal curPos As Integer) As String
        Dim lpos As Integer
        lpos = pStr.Substring(0, curPos).LastIndexOf(";")
        If lpos >= 0 Then
            Return pStr.Substring(0, lpos + 1)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the text from the first ';' at or after curPos onward, for example ";bob" for
    ''' "al;bob" at 2, or "" when no ';' follows.
    ''' </summary>
    Private Function GetEndStr(ByVal pStr As String, ByVal curPos As Integer) As String
        Dim npos As Integer = pStr.IndexOf(";", curPos)
        If npos >= 0 Then
            Return pStr.Substring(npos)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the whole ';'-delimited entry around curPos, including any characters after the
    ''' caret. "bob;al" at 6 gives "al", and "al;bob" at 2 gives "al".
    ''' </summary>
    Private Function GetfindStr(ByVal pStr As String, ByVal curPos As Integer) As String
        Dim lpos, npos As Integer
        lpos = pStr.Substring(0, curPos).LastIndexOf(";")
        npos = pStr.IndexOf(";", curPos)
        If lpos >= 0 Then
            If npos >= 0 Then
                Return pStr.Substring(lpos + 1, npos - lpos - 1)
            Else
                Return pStr.Substring(lpos + 1)
            End If
        Else
            If npos >= 0 Then
                Return pStr.Substring(0, npos)
            Else
                Return pStr
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds the first contact, in collection order, whose lowercased Name starts with pStr. Len
    ''' receives the number of characters still to complete: "al" matching "Alice" gives 3.
    ''' </summary>
    Private Function SearchContValue(ByVal pStr As String, ByRef Len As Integer) As String
        If pStr = "" Then Return ""
        For i As Integer = 0 To LocalDB.AllContacts.Contacts.Count - 1
            If LocalDB.AllContacts.Contacts.Values(i).Name.ToLower Like pStr.ToLower & "*" Then
                Len = LocalDB.AllContacts.Contacts.Values(i).Name.Length - pStr.Length
                Return LocalDB.AllContacts.Contacts.Values(i).Name
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Same prefix search over group names, returning the group name and the remaining length in
    ''' Len.
    ''' </summary>
    Private Function SearchGrpValue(ByVal pStr As String, ByRef Len As Integer) As String
        If pStr = "" Then Return ""
        For i As Integer = 0 To LocalDB.AllContacts.Groups.Count - 1
            If LocalDB.AllContacts.Groups.Values(i).GroupName.ToLower Like pStr.ToLower & "*" Then
                Len = LocalDB.AllContacts.Groups.Values(i).GroupName.Length - pStr.Length
                Return LocalDB.AllContacts.Groups.Values(i).GroupName
            End If
        Next
        Return ""
    End Function

    Private Sub TxtContact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContact.TextChanged
        ' No completion after Backspace or Delete, otherwise deleting a character would bring the
        ' completion straight back.
        If Asc(lastContKeypress) = 8 Or Asc(lastContKeypress) = 46 Then Exit Sub
        Dim si As Integer = TxtContact.SelectionStart
        ' With the caret at 0 there is nothing typed before it to complete.
        If si = 0 Then Exit Sub
        Dim s1 As String = GetStartStr(TxtContact.Text, si)
        Dim s2 As String = GetfindStr(TxtContact.Text, si)
        Dim s3 As String = GetEndStr(TxtContact.Text, si)
        Dim Len As Integer
        Dim tvalue As String = SearchContValue(s2, Len)
        If tvalue <> "" Then
            ' Splices the full name in place of the entry. "bob;al" at 6 becomes "bob;Alice" with
            ' "ice" selected, so further typing replaces the suggestion and ';' accepts it.
            TxtContact.Text = s1 & tvalue & s3
            TxtContact.SelectionStart = si
            TxtContact.SelectionLength = Len
        End If
    End Sub

    Private Sub TxtGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtGroup.KeyPress
        Dim ctr As TextBox = CType(sender, TextBox)
        ' Applies the same character blocking and ';' acceptance to group names.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = Chr(34) Or e.KeyChar = ":" Or e.KeyChar = "*" Or e.KeyChar = "?" Then e.Handled = True
        If e.KeyChar = ";" Then
            If ctr.SelectionLength > 0 Then
                ctr.SelectionStart += ctr.SelectionLength
                ctr.SelectionLength = 0
            End If
        End If
        lastGrpKeypress = e.KeyChar
    End Sub

    Private Sub TxtGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtGroup.TextChanged
        ' Group autocompletion mirrors the contact version, using the group key tracker and
        ' SearchGrpValue.
        If Asc(lastGrpKeypress) = 8 Or Asc(lastGrpKeypress) = 46 Then Exit Sub
        Dim si As Integer = TxtGroup.SelectionStart
        If si = 0 Then Exit Sub
        Dim s1 As String = GetStartStr(TxtGroup.Text, si)
        Dim s2 As String = GetfindStr(TxtGroup.Text, si)
        Dim s3 As String = GetEndStr(TxtGroup.Text, si)
        Dim Len As Integer
        Dim tvalue As String = SearchGrpValue(s2, Len)
        If tvalue <> "" Then
            TxtGroup.Text = s1 & tvalue & s3
            TxtGroup.SelectionStart = si
            TxtGroup.SelectionLength = Len
        End If
    End Sub

    Private Sub CmbDestType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDestType.SelectedIndexChanged
        ' Switching the destination type always discards both recipient lists.
        TxtGroup.Text = ""
        TxtContact.Text = ""
        If CmbDestType.SelectedIndex = 0 Then
            BtnSelectContacts.Visible = True
            TxtContact.Visible = True
            BtnSelectGroup.Text = "To groups:"
            TxtGroup.ReadOnly = False
        Else
            BtnSelectContacts.Visible = False
            TxtContact.Visible = False
            ' In file mode the contact controls are hidden and the group box turns read-only, so
            ' only the file dialog behind this relabelled button can fill it.
            BtnSelectGroup.Text = "Select file:"
            TxtDetail.Focus()
            TxtGroup.ReadOnly = True
        End If
    End Sub
End Class
