' Runs the phone and message side of the main window. It starts and stops one GSMDevice per
' checked serial port and takes incoming texts and calls from those devices. It applies the
' auto-reply rules and sends outgoing messages to the gateway through LocalWeb.SendMessage. Device
' and gateway callbacks arrive off the UI thread and are re-posted with BeginInvoke or Invoke
' before they touch grids or tree nodes. Inbox, Outbox and Sent rows are each written to the
' database and the grid together under LockInBox, LockOutBox or LockSentBox. Gateway success and
' failure callbacks move each message into Sent or keep it in the Outbox, and tree node captions
' follow the row counts.
Option Explicit On

Imports System.ComponentModel
Imports GSMModem
Imports RemoteWeb
Imports SMSDeliverer.Modpublic
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "电话相关"
    ''' <summary>
    ''' Handles both connection states of a phone. ConStat True shows the node as active with the
    ''' tooltip "Ready". False shows the error icon and a tooltip made of a timestamp, a dash and
    ''' the error message.
    ''' </summary>
    Private Sub OnPhonedisconnect(ByVal ComportName As String, ByVal ErrMsg As String, ByVal ConStat As Boolean)
        If Me.InvokeRequired Then
            Dim d As New Deg_PhonConStateChange(AddressOf OnPhonedisconnect)
            ' BeginInvoke queues the call and returns at once, so the device thread is not held
            ' up. The queued call re-enters this method on the UI thread and takes the Else
            ' branch.
            Me.BeginInvoke(d, New Object() {ComportName, ErrMsg, ConStat})
        Else
            If ConStat = True Then
                ChangePhoneStatus(ComportName, PhoneStatus.Active, "Ready")
            Else
                ChangePhoneStatus(ComportName, PhoneStatus.ErrInfo, Format(Now, "yyyy-MM-dd HH:mm:ss") & "-" & ErrMsg)
            End If

        End If
    End Sub


    Private Sub TBtnPhoneInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtnPhoneInfo.Click
        FrmDeviceList.Show(Me)
    End Sub

    ''' <summary>
    ''' The caption is the state: Start runs a GSMDevice for each checked phone, Stop stops them all.
    ''' A phone that won't start shows its error on its node.
    ''' </summary>
    Private Sub TBtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtnStart.Click
        ' The caption is compared exactly, so the toolbar text is the only record of whether the
        ' phones are running.
        If TBtnStart.Text = "Start" Then
            For Each dev As DetectDevice In DetectDevice.DevList.Values
                If dev.Checked Then
                    ' Each checked port gets a new device, opened with the baud rate recorded for
                    ' that port.
                    Dim gsmDev As New GSMDevice(dev.COMPort, dev.BaudRate)
                    Dim ErrMsg As String = ""
                    ' The handlers are attached before StartRun, so any event the device raises
                    ' once it is running reaches this form.
                    AddHandler gsmDev.ReceivedSMS, AddressOf OnReceivedSMS
                    AddHandler gsmDev.ComingCall, AddressOf OnComingCall
                    AddHandler gsmDev.PhoneConStateChanged, AddressOf OnPhonedisconnect
                    AddHandler gsmDev.ComportInvalid, AddressOf OnComportInvalid
                    ' ErrMsg is handed to StartRun, and its text goes into the node's tooltip when
                    ' StartRun returns False. A device that fails to start is never added to
                    ' gsmDevs.
                    If gsmDev.StartRun(ErrMsg) Then
                        ' gsmDevs is keyed by port name. ChangePhoneStatus uses the same key to
                        ' find the tree node, through the node's Tag.
                        gsmDevs.Add(dev.COMPort, gsmDev)
                        ChangePhoneStatus(dev.COMPort, PhoneStatus.Active, "Ready")
                    Else
                        ChangePhoneStatus(dev.COMPort, PhoneStatus.ErrInfo, Format(Now, "yyyy-MM-dd HH:mm:ss") & "-" & ErrMsg)
                    End If
                End If
            Next
            ' If no phone started, the caption stays "Start", so the next click tries every
            ' checked phone again.
            If gsmDevs.Count > 0 Then TBtnStart.Text = "Stop"
        Else
            ' The handlers are detached before StopRun, so a late event from a stopped device no
            ' longer reaches the form.
            For Each gsmDev As GSMDevice In gsmDevs.Values
                RemoveHandler gsmDev.ReceivedSMS, AddressOf OnReceivedSMS
                RemoveHandler gsmDev.ComingCall, AddressOf OnComingCall
                RemoveHandler gsmDev.PhoneConStateChanged, AddressOf OnPhonedisconnect
                RemoveHandler gsmDev.ComportInvalid, AddressOf OnComportInvalid
                gsmDev.StopRun()
                ChangePhoneStatus(gsmDev.COMPort, PhoneStatus.Stoped, "Stopped")
            Next
            ' The dictionary is cleared only after the loop, because it cannot change while it is
            ' being enumerated.
            gsmDevs.Clear()
            TBtnStart.Text = "Start"
        End If
        ' Keeps the menu item's caption in step with the toolbar button, so both show the same
        ' state.
        TM_Start.Text = TBtnStart.Text
    End Sub

    ''' <summary>
    ''' The phones chosen last time, saved by FrmDeviceList's OK as port names joined by ";".
    ''' </summary>
    Private Sub BackSelectedDev()
        ' RemoveEmptyEntries means an empty setting or a trailing ";" adds nothing. A saved port
        ' that was not detected gets a bare DetectDevice holding only its port, so its node shows
        ' just the port name.
        For Each port As String In My.Settings.SelectedComports.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            If Not DetectDevice.DevList.ContainsKey(port) Then DetectDevice.DevList.Add(port, New DetectDevice With {.COMPort = port})
            DetectDevice.DevList(port).Checked = True
        Next
        ' The tree is rebuilt after every saved port is marked, so each one gets a node in the
        ' stopped state.
        FillPhoneList()
    End Sub

    ''' <summary>
    ''' An invalid port is reported the same way as a lost connection: after marshalling, it calls
    ''' OnPhonedisconnect with ConStat False.
    ''' </summary>
    Private Sub OnComportInvalid(ByVal ComportName As String, ByVal errMsg As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Deg_ComportInvalid(AddressOf OnComportInvalid), New Object() {ComportName, errMsg})
        Else
            OnPhonedisconnect(ComportName, errMsg, False)
        End If
    End Sub

    ''' <summary>
    ''' Raised by GSMDevice on its reader thread. The message goes into the Inbox as unread, newest
    ''' first as FillInboxFromDb orders it, then the auto reply and the received-SMS options follow.
    ''' </summary>
    Friend Sub OnReceivedSMS(ByVal FromNO As String, ByVal Msg As String, ByVal EncodingName As String, ByVal Comportname As String)
        ' The work below touches the grid and the labels, so it must run on the UI thread. The
        ' re-posted call carries the same four arguments in order.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Deg_ReceivedSMS(AddressOf OnReceivedSMS), New Object() {FromNO, Msg, EncodingName, Comportname})
            Return
        End If
        ' The new GUID is the key shared by the database row and the grid row, where it is the
        ' last cell.
        Dim ID As String = Guid.NewGuid.ToString
        Dim RecTime As Date = Now
        ' Name is empty for a number that is not in the contacts. The grid then shows the number
        ' instead of a name.
        Dim Name As String = LocalDB.AllContacts.GetContNamebyPhoneNo(FromNO)
        ' The database write and the grid insert are done under one lock, so the two stay in step
        ' with other inbox changes.
        SyncLock LockInBox
            SaveInBox_Db("unread", EncodingName, FromNO, Msg, RecTime, Comportname, ID)
            Dim row As New DataGridViewRow
            ' Cell values follow the grid's column order: read icon, read flag, encoding, sender,
            ' message, time, port and id.
            row.CreateCells(DGridInbox, My.Resources.unread, "unread", EncodingName, IIf(Name = "", FromNO, Name), Msg, Format(RecTime, "yyyy-MM-dd HH:mm:ss"), Comportname, ID)
            ' Cell 3 may show a contact name, so its tooltip keeps the actual number.
            row.Cells.Item(3).ToolTipText = FromNO
            DGridInbox.Rows.Insert(0, row)
        End SyncLock
        TLblLastRec.Text = Format(RecTime, "yyyy-MM-dd HH:mm:ss")

        ' AutoReply may return early, but that never skips the sound, export and email steps that
        ' follow.
        AutoReply(FromNO, Msg)
        If PrgOption.Rec_SoundEnabled Then
            Try
                ' A missing or unplayable sound file is only written to the debug output. The
                ' message is still handled.
                My.Computer.Audio.Play(PrgOption.Rec_SoundFilePath)
            Catch ex As Exception
                Debug.WriteLine("sound: " & ex.Message)
            End Try
        End If
        If PrgOption.Rec_ExportEnabled Then
            ' Appends one CSV line: time, number, then the message in quotes with any inner quotes
            ' doubled. For example, He said "hi" is written as "He said ""hi""". The file encoding
            ' is picked through Encoding_Type using the chosen export encoding.
            My.Computer.FileSystem.WriteAllText(PrgOption.Rec_ExportFilePath, Format(RecTime, "yyyy-MM-dd HH:mm:ss") & "," & FromNO & ",""" & Msg.Replace("""", """""") & """" & vbCrLf, True, _
                                                System.Text.Encoding.GetEncoding(PrgOption.Encoding_Type(PrgOption.Rec_ExportFileEncoding)))
        End If
        ' Only known contacts can trigger an email. AndAlso stops the lowercase Contacts lookup
        ' from running when Name is empty.
        If PrgOption.Rec_SendEmailEnabled AndAlso Name <> "" AndAlso LocalDB.AllContacts.GetSendEmail(LocalDB.AllContacts.Contacts(Name.ToLower)) Then
            SendEmailToMyList("SMS from " & Name & " (" & FromNO & ")", Msg)
        End If
    End Sub

    ''' <summary>
    ''' Looks the text up in AutoReplyList, with the keyword file's rules added: the whole text, or
    ''' with RP_KeysCanAnywhere a keyword anywhere in it. A keyword file line is "keywords,reply",
    ''' the keywords joined by ";" as in the grid.
    ''' </summary>
    Private Sub AutoReply(ByVal FromNO As String, ByVal Msg As String)
        ' The filters run in order and each can end the method: auto reply off, international
        ' sender, not a contact, blacklisted.
        If Not PrgOption.RP_AutoEnable Then Return
        If PrgOption.RP_IgnoreInternational Then
            ' The local code is stripped of leading "+" and "0". A number starting with "+" or
            ' "00" is treated as foreign unless it begins with that code once its own leading "+"
            ' and zeros are stripped. With "+44", "0044123" passes and "+33123" returns. A number
            ' without "+" or "00" always counts as local.
            Dim LocalCode As String = PrgOption.RP_LocalcountryCode.TrimStart("+"c, "0"c)
            If FromNO.StartsWith("+") Or FromNO.StartsWith("00") Then
                If Not FromNO.TrimStart("+"c, "0"c).StartsWith(LocalCode) Then Return
            End If
        End If
        If PrgOption.RP_MustFromcontacts AndAlso LocalDB.AllContacts.GetContNamebyPhoneNo(FromNO) = "" Then Return
        ' The blacklist file is read again for every message. Each line is trimmed and must equal
        ' the sender's number exactly.
        If PrgOption.RP_BlackListEnabled AndAlso File.Exists(PrgOption.RP_BlackListFilePath) Then
            For Each line As String In File.ReadAllLines(PrgOption.RP_BlackListFilePath)
                If line.Trim = FromNO Then Return
            Next
        End If

        ' The rules are copied, so keyword-file entries never reach AutoReplyList. A keyword
        ' already in the grid rules keeps its grid reply, because file rules are only added for
        ' keys that are missing.
        Dim Rules As New Dictionary(Of String, AutoReplyMeesage)(AutoReplyList)
        If PrgOption.RP_KeyfileEnabled AndAlso File.Exists(PrgOption.RP_KeyfilePath) Then
            For Each line As String In File.ReadAllLines(PrgOption.RP_KeyfilePath)
                ' The split is limited to two parts, so the reply may contain commas.
                ' "hi;hello,Thanks, got it" gives the keywords "hi;hello" and the reply "Thanks,
                ' got it". A line with no comma is skipped.
                Dim parts As String() = line.Split(New Char() {","c}, 2)
                If parts.Length < 2 Then Continue For
                For Each word As String In parts(0).Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                    ' Every keyword becomes its own lowercase key, and all of them point to one
                    ' rule that keeps the whole keyword list.
                    If Not Rules.ContainsKey(word.ToLower) Then Rules.Add(word.ToLower, New AutoReplyMeesage With {.Keywords = parts(0), .Reply = parts(1)})
                Next
            Next
        End If
        Dim Rule As AutoReplyMeesage = Nothing
        ' An exact match on the trimmed, lowercased text is tried first. Only if that fails, and
        ' keywords may appear anywhere, are the keys scanned as substrings. The first key found in
        ' the dictionary's enumeration order wins.
        If Not Rules.TryGetValue(Msg.Trim.ToLower, Rule) AndAlso PrgOption.RP_KeysCanAnywhere Then
            For Each pair As KeyValuePair(Of String, AutoReplyMeesage) In Rules
                If Msg.ToLower.IndexOf(pair.Key) >= 0 Then
                    Rule = pair.Value
                    Exit For
                End If
            Next
        End If
        If Rule Is Nothing Then Return

        ' The reply goes out through the same gateway path as any outgoing message, with the
        ' rule's flash setting.
        SendReply(FromNO, Rule.Reply, PrgOption.RP_FlashSMS)
        If PrgOption.RP_LogEnabled Then
            ' The log line is a bare comma-joined line. The reply text is not quoted, so a reply
            ' containing commas adds more fields.
            File.AppendAllText(PrgOption.RP_LogFilePath, Format(Now, "yyyy-MM-dd HH:mm:ss") & "," & FromNO & "," & Rule.Reply & vbCrLf)
        End If
        If PrgOption.RP_EmailEnabled Then SendEmailToMyList("Auto reply to " & FromNO, Rule.Reply)
    End Sub

    ''' <summary>
    ''' Auto replies go through the gateway with the sender id of the Auto Reply folder's toolbar.
    ''' </summary>
    Private Sub SendReply(ByVal ToNo As String, ByVal Text As String, ByVal Flash As Boolean)
        ' Builds a message with no DestName or Subject, so its rows show the number as the
        ' recipient.
        Dim sms As New OutGoingSMS
        sms.DestNo = ToNo
        sms.SMSData = Text
        ' The sender id is whatever the Auto Reply toolbar box holds when the reply is sent.
        sms.SenderId = ToolTxtARSendID.Text
        sms.SendOptions.FlashMsg = Flash
        AddOutSMSToOutBox(sms)
    End Sub

    ''' <summary>
    ''' The three call options are independent. The call is hung up before the reply is queued, and
    ''' the email names the port that received the call.
    ''' </summary>
    Friend Sub OnComingCall(ByVal FromNo As String, ByVal dev As GSMDevice)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Deg_ComingCall(AddressOf OnComingCall), New Object() {FromNo, dev})
            Return
        End If
        If PrgOption.CA_HangupEnabled Then dev.HangupComingCall()
        If PrgOption.CA_AutoRelyEnabled Then SendReply(FromNo, PrgOption.CA_AutoReplyMsg, False)
        If PrgOption.CA_EmailEnabled Then SendEmailToMyList("Call from " & FromNo, "Call from " & FromNo & " at " & Format(Now, "yyyy-MM-dd HH:mm:ss") & " on " & dev.COMPort)
    End Sub
#End Region

#Region "TreeFolder--改变视图 及设置相关信息--重要"
    ''' <summary>
    ''' Only folder nodes react: level 1, under the root node. The detail pane is cleared, and the
    ''' tab is chosen by the node's exact Name.
    ''' </summary>
    Private Sub Treefolder_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Treefolder.AfterSelect
        If e.Node.Level = 1 Then
            LblFrom.Text = ""
            Lblcharacter.Text = ""
            Lbloiptions.Text = ""
            Lblsubject.Text = ""
            Txtdetail.Text = ""
            PelRightBottom.Visible = True
            Select Case e.Node.Name
                Case "Inbox"
                    TabControl1.SelectedTab = TabInbox
                Case "Outbox"
                    TabControl1.SelectedTab = TabOutbox
                Case "Sent"
                    TabControl1.SelectedTab = TabSentbox
                Case "Draft"
                    TabControl1.SelectedTab = TabDraft
                Case "Schedule"
                    TabControl1.SelectedTab = TabSchedule
                Case "Auto Reply"
                    TabControl1.SelectedTab = TabAutoReply
                    PelRightBottom.Visible = False
                    ' The Auto Reply tab hides the detail panel, so the tab control is stretched
                    ' to fill the top panel. The other folders make the panel visible again.
                    TabControl1.Height = PelrightTop.Height + 5
            End Select
        End If
    End Sub
#End Region

#Region "操作文件夹DataGrid--事件"
    ''' <summary>
    ''' Double-clicking an inbox row opens it for forwarding, through the same handler as the
    ''' toolbar button.
    ''' </summary>
    Private Sub DGridInbox_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridInbox.CellDoubleClick
        If DGridInbox.SelectedRows.Count > 0 Then
            TBtn_In_Forwards_Click(sender, e)
        End If
    End Sub

    Private Sub DGridInbox_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGridInbox.ColumnHeaderMouseClick
        ' Column 0 holds the read icon, which cannot be sorted, so clicks on its header sort by
        ' the "read" text column instead. With no glyph set yet, the first click takes the Else
        ' branch and sorts ascending, which puts "read" before "unread".
        If e.ColumnIndex = 0 Then
            If DGridInbox.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending Then
                DGridInbox.Sort(DGridInbox.Columns("read"), ListSortDirection.Descending)
                DGridInbox.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending
            Else
                DGridInbox.Sort(DGridInbox.Columns("read"), ListSortDirection.Ascending)
                DGridInbox.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending
            End If
        End If
    End Sub
#End Region

#Region "上方按钮设置"


    Private Sub TBtnOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtnOption.Click
        FrmOptions.Show(Me)
    End Sub

    Private Sub TBtncompose_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtncompose.ButtonClick
        Dim newSmsForm As New FrmNewSMS(FrmNewSMS.OperateType.NewSMS)
        newSmsForm.Show()
    End Sub

    Private Sub TBtnAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtnAddress.Click
        ' FrmAddress is shown, brought to the front, and restored if it was minimized, so a second
        ' click reuses the same window.
        FrmAddress.Show()
        FrmAddress.Activate()
        FrmAddress.WindowState = FormWindowState.Normal
    End Sub

#End Region

#Region "发送信息到发件箱"
    ''' <summary>
    ''' ToGrps is either group names joined by ";" or the path of a number file. ToConts holds
    ''' contact names or raw numbers joined by ";". subject carries the chosen country, and opts
    ''' carries the sender id.
    ''' </summary>
    Public Sub SendSMSToOutBox(ByVal ToGrps As String, ByVal ToConts As String, ByVal subject As String, ByVal Detail As String, ByVal opts As String)
        ' A schedule sends from its own thread; the progress window belongs to the UI thread.
        If Me.InvokeRequired Then
            ' Invoke waits, so the calling schedule thread resumes only after every message has
            ' been handed to the gateway.
            Me.Invoke(New Action(Of String, String, String, String, String)(AddressOf SendSMSToOutBox), New Object() {ToGrps, ToConts, subject, Detail, opts})
            Return
        End If
        Dim MsgArr As New Dictionary(Of String, OutGoingSMS)
        Dim ToContList As New List(Of String)
        Dim isGroup As Boolean = False
        ' An empty subject (no country chosen) adds no country code and keeps the number as it stands.
        Dim CountryCode As String = ClsCountryCode.prefixCuyCode(Val(subject))
        Dim CountryCodeStr As String = If(subject = "", "", CountryCode.Split(",")(1))

        If ToGrps <> "" Then
            ' A path such as "C:\lists\a.txt" has a directory part, so it is read as a file.
            ' "Friends;Family" has none and is treated as group names.
            If Path.GetDirectoryName(ToGrps) <> "" Then isGroup = True
        End If
        If Not isGroup Then
            Dim i As Integer
            Dim contacts() = ToConts.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To contacts.Length - 1
                ToContList.Add(contacts(i))
            Next i


            Dim grps() = ToGrps.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim j As Integer
            For j = 0 To grps.Length - 1
                ' Group names are matched in lowercase. GrpCons gives the contact ids of a group,
                ' and each id is found by a scan of all contacts, adding that contact's name to
                ' the list.
                If LocalDB.AllContacts.Groups.ContainsKey(grps(j).ToLower) Then
                    'add contact within group for later group sending;
                    For Each conId As String In LocalDB.AllContacts.GrpCons(LocalDB.AllContacts.Groups(grps(j).ToLower).GroupId)
                        For Each Cont As Contact In LocalDB.AllContacts.Contacts.Values
                            If Cont.ContractID = conId Then
                                ToContList.Add(Cont.Name)
                                Exit For
                            End If
                        Next
                    Next


                End If
            Next j

            Dim k As Integer
            For k = 0 To ToContList.Count - 1
                Dim msg As New OutGoingSMS
                msg.SenderId = opts
                ' Placeholders are filled in for each recipient separately, so every contact gets
                ' its own name, number and memo fields.
                msg.SMSData = ReplaceVar(Detail, ToContList(k))
                msg.Subject = subject
                ' A contact or group member is sent to the contact's number; anything else is a number.
                Dim num As String = If(LocalDB.AllContacts.Contacts.ContainsKey(ToContList(k).ToLower), LocalDB.AllContacts.Contacts(ToContList(k).ToLower).PhoneNo, ToContList(k))
                ' When a country is chosen, one leading "0" is dropped and the prefix is added
                ' unless the number already starts with it. With prefix "44", "07700" becomes
                ' "447700", while "447700" is kept as it is. With no prefix, the empty comparison
                ' always matches and the number is kept.
                If CountryCodeStr <> "" AndAlso num.Substring(0, 1) = "0" Then num = num.Substring(1)
                If num.Length > CountryCodeStr.Length Then
                    If num.Substring(0, CountryCodeStr.Length) = CountryCodeStr Then
                        msg.DestNo = num
                    Else
                        msg.DestNo = CountryCodeStr & num
                    End If
                Else
                    msg.DestNo = CountryCodeStr & num
                End If
                If LocalDB.AllContacts.Contacts.ContainsKey(ToContList(k).ToLower) Then
                    Dim cont As Contact = LocalDB.AllContacts.Contacts(ToContList(k).ToLower)
                    msg.DestName = cont.Name
                End If

                ' Messages are keyed by destination number, so a contact listed by name and also
                ' in a group gets only one message, the first one built.
                If Not MsgArr.ContainsKey(msg.DestNo) Then MsgArr.Add(msg.DestNo, msg)
            Next k
        Else 'path type
            Dim i As Integer
            Try
                ' Lines are split on CR or LF with empty entries removed. A line is split by
                ' commas if a comma appears after its first character, otherwise by spaces,
                ' otherwise it is taken whole. "111,222" and "111 222" each give two numbers.
                Dim s As String = My.Computer.FileSystem.ReadAllText(ToGrps)
                Dim contacts() = s.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                For i = 0 To contacts.Length - 1
                    Dim numbers() As String = New String() {}
                    If contacts(i).IndexOf(",") > 0 Then
                        numbers = contacts(i).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                    ElseIf contacts(i).IndexOf(" ") > 0 Then
                        numbers = contacts(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Else
                        numbers = New String() {contacts(i)}
                    End If

                    Dim j As Integer
                    For j = 0 To numbers.Length - 1

                        Dim msg As New OutGoingSMS
                        msg.SenderId = opts
                        ' File recipients are plain numbers, so placeholders are not replaced and
                        ' no DestName is set.
                        msg.SMSData = Detail
                        msg.Subject = subject
                        ' Quotes are removed, so a CSV cell such as "0123" in quotes becomes 0123.
                        numbers(j) = numbers(j).Replace("""", "")
                        Dim num As String = numbers(j)
                        ' An entry that was only quotes is empty here, and is skipped.
                        If num = "" Then Continue For
                        If CountryCodeStr <> "" AndAlso num.Substring(0, 1) = "0" Then num = num.Substring(1)
                        If num.Length > CountryCodeStr.Length Then
                            If num.Substring(0, CountryCodeStr.Length) = CountryCodeStr Then
                                msg.DestNo = num
                            Else
                                msg.DestNo = CountryCodeStr & num
                            End If
                        Else
                            msg.DestNo = CountryCodeStr & num
                        End If
                        If Not MsgArr.ContainsKey(msg.DestNo) Then MsgArr.Add(msg.DestNo, msg)
                    Next j
                Next i
            Catch ex As Exception
                ' A read or parse error is shown in a box. Numbers collected before the error are
                ' still sent below.
                MsgBox(ex.Message)
            End Try

        End If
        If MsgArr.Count > 0 Then
            Dim progressForm As New FrmProgress(MsgArr)
            ' The progress window counts every send outcome from ReqWorker, success or failure,
            ' through AddCount.
            AddHandler RemoteWeb.LocalWeb.ReqWorker.SendFailed, AddressOf progressForm.AddCount
            AddHandler RemoteWeb.LocalWeb.ReqWorker.SendSuccess, AddressOf progressForm.AddCount
            progressForm.Show(Me)

            For Each msg As OutGoingSMS In MsgArr.Values
                AddOutSMSToOutBox(msg)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this hands the message to LocalWeb.SendMessage on the UI thread. In this
    ''' file, Outbox rows are created only when OnSendSMSFailed records a failure.
    ''' </summary>
    Private Sub AddOutSMSToOutBox(ByVal msg As GSMModem.OutGoingSMS)
        If Me.InvokeRequired Then
            Dim d As New Deg_SchUpdate(AddressOf AddOutSMSToOutBox)
            Me.Invoke(d, New Object() {msg})
        Else
            LocalWeb.SendMessage(msg)
        End If
    End Sub

    ''' <summary>
    ''' Raised on a worker thread when the gateway took a package. Each message goes into Sent with
    ''' the ids and credit that the gateway's JSON gives it, in the order of the numbers sent, and
    ''' leaves the Outbox if it was resent from there.
    ''' </summary>
    Private Sub OnSendSMSSuccess(ByVal SMSPck As RequestPck)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Deg_SendSuccess(AddressOf OnSendSMSSuccess), New Object() {SMSPck})
            Return
        End If
        ' ResultStr is parsed as JSON. Its "data" array is read by position, so entry i supplies
        ' the message id and credits for the i-th message of the package.
        Dim Result As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(SMSPck.ResultStr)
        For i As Integer = 0 To SMSPck.AllSMSList.Count - 1
            Dim msg As OutGoingSMS = SMSPck.AllSMSList(i)
            msg.Msg_id = Result("data")(i)("msgid").ToString
            msg.BillCredit = Result("data")(i)("credits").ToString
            ' Every message in a package gets the same request id, "reqid".
            msg.Seq_id = Result("reqid").ToString
            AddSMSToSentBox(msg, "Sent")
        Next
        TLblLastSend.Text = Format(Now, "yyyy-MM-dd HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Raised on a worker thread when a package failed. Its messages go into the Outbox with a
    ''' status that holds "fail" and the reason, or into Sent with that status when
    ''' Send_MovefailtoSent is set.
    ''' </summary>
    Private Sub OnSendSMSFailed(ByVal SMSPck As RequestPck)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Deg_SendFailed(AddressOf OnSendSMSFailed), New Object() {SMSPck})
            Return
        End If
        ' The status is capped at 50 characters including the "fail: " prefix, which leaves at
        ' most 44 characters of reason.
        Dim Status As String = Strings.Left("fail: " & SMSPck.ResultStr.Trim, 50)
        For Each msg As OutGoingSMS In SMSPck.AllSMSList
            If PrgOption.Send_MovefailtoSent Then
                AddSMSToSentBox(msg, Status)
                ' AddSMSToSentBox also removes any Outbox row with the same id, so the failed
                ' message appears only in Sent.
                Continue For
            End If
            SyncLock LockOutBox
                ' A message resent from the Outbox already has a row, which is updated in the grid
                ' and the database. Otherwise a new record is saved and a row is appended at the
                ' bottom.
                Dim row As DataGridViewRow = FindOutBoxRow(msg.ID)
                If row IsNot Nothing Then
                    row.Cells("outstatus").Value = Status
                    ChangeOutboxStat_Db(msg.ID, Status)
                Else
                    SaveOutBox_Db(msg.ID, msg.DestNo, msg.Subject, msg.SMSData, Now, Status, msg.SenderId)
                    DGridOutbox.Rows.Add(NewMsgRow(DGridOutbox, msg, Status))
                End If
            End SyncLock
        Next
    End Sub

    ''' <summary>
    ''' The Sent lock and the Outbox lock are taken one after the other, never nested.
    ''' </summary>
    Private Sub AddSMSToSentBox(ByVal msg As OutGoingSMS, ByVal Status As String)
        SyncLock LockSentBox
            SaveSentBox_Db(msg.ID, msg.DestNo, msg.Subject, msg.SMSData, Now, Status, msg.SenderId, msg.Msg_id, msg.BillCredit, msg.Seq_id)
            ' Sent is listed newest first, as FillSentboxFromDb loads it.
            DGridSent.Rows.Insert(0, NewMsgRow(DGridSent, msg, Status))
        End SyncLock
        SyncLock LockOutBox
            Dim OutRow As DataGridViewRow = FindOutBoxRow(msg.ID)
            If OutRow IsNot Nothing Then
                ' The database record is deleted before the row, and removing the row refreshes
                ' the Outbox caption through RowsRemoved.
                DelOutbox_Db(msg.ID)
                DGridOutbox.Rows.Remove(OutRow)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' DGridOutbox and DGridSent share one column order; the recipient cell keeps the number as its
    ''' Tag, as FillOutboxFromDb and FillSentboxFromDb set it.
    ''' </summary>
    Private Function NewMsgRow(ByVal Grid As DataGridView, ByVal msg As OutGoingSMS, ByVal Status As String) As DataGridViewRow
        Dim row As New DataGridViewRow
        ' Cells follow the shared order: id, recipient, subject, message, time, status and sender
        ' id. The time is when the row is built, not when the message was queued.
        row.CreateCells(Grid, msg.ID, IIf(msg.DestName = "", msg.DestNo, msg.DestName), msg.Subject, msg.SMSData, Format(Now, "yyyy-MM-dd HH:mm:ss"), Status, msg.SenderId)
        row.Cells.Item(1).ToolTipText = msg.DestNo
        row.Cells.Item(1).Tag = msg.DestNo
        Return row
    End Function

    Private Function FindOutBoxRow(ByVal ID As String) As DataGridViewRow
        For Each row As DataGridViewRow In DGridOutbox.Rows
            ' Scans every Outbox row's "outid" cell and returns the first match, or Nothing when
            ' the id is not listed.
            If row.Cells("outid").Value = ID Then Return row
        Next
        Return Nothing
    End Function

#End Region

#Region "outbox选择item时 更改右边信息--事件"

    ''' <summary>
    ''' Replaces &lt;name&gt;, &lt;phone&gt; and &lt;memo1&gt; to &lt;memo5&gt;, in any letter case,
    ''' with the contact's fields. A name that is not a contact uses a blank contact, so these tags
    ''' are replaced by empty or unset fields. Any other tag is left as written. "Hi &lt;Name&gt;,
    ''' &lt;x&gt;" for Ann gives "Hi Ann, &lt;x&gt;".
    ''' </summary>
    Private Function ReplaceVar(ByVal Str As String, ByVal Name As String) As String

        Dim cont As Contact
        If LocalDB.AllContacts.Contacts.ContainsKey(Name.ToLower) Then
            cont = LocalDB.AllContacts.Contacts(Name.ToLower)
        Else
            cont = New Contact With {.PhoneNo = ""}
        End If


        Dim s As Integer = Str.IndexOf("<")
        While s >= 0
            Dim nextStart As Integer = Str.IndexOf("<", s + 1)
            Dim tagEnd As Integer = Str.IndexOf(">", s + 1)

            ' If another "<" comes before the closing ">", the start moves to it. So in "a
            ' <<name>" only "<name>" is treated as the tag.
            While nextStart > 0 And nextStart < tagEnd
                s = nextStart
                nextStart = Str.IndexOf("<", s + 1)
                tagEnd = Str.IndexOf(">", s + 1)
            End While

            ' With no ">" after the current "<", no tag can be completed, and the loop ends.
            If tagEnd > 0 Then
                Dim str1 As String
                If s = 0 Then
                    str1 = ""
                Else
                    str1 = Str.Substring(0, s)
                End If

                Dim str2 As String
                If tagEnd = Str.Length - 1 Then
                    str2 = ""
                Else
                    str2 = Str.Substring(tagEnd + 1)
                End If

                Dim strRes As String = ""
                Dim subStr As String = Str.Substring(s, tagEnd - s + 1).ToLower
                If subStr = "<name>" Then
                    strRes = cont.Name
                ElseIf subStr = "<phone>" Then
                    strRes = cont.PhoneNo
                ElseIf subStr = "<memo1>" Then
                    strRes = cont.Memo1
                ElseIf subStr = "<memo2>" Then
                    strRes = cont.Memo2
                ElseIf subStr = "<memo3>" Then
                    strRes = cont.Memo3
                ElseIf subStr = "<memo4>" Then
                    strRes = cont.Memo4
                ElseIf subStr = "<memo5>" Then
                    strRes = cont.Memo5
                Else
                    strRes = Str.Substring(s, tagEnd - s + 1)
                End If

                Str = str1 & strRes & str2
                ' The search resumes after the inserted value, so a "<" inside a contact field is
                ' never read as a tag. For an unknown tag, the inserted value is the tag itself,
                ' so the search skips past it.
                s = Str.IndexOf("<", s + strRes.Length)
            Else
                Exit While
            End If
        End While
        Return Str

    End Function
    Private Sub ChangeUIByOutBoxRow(ByVal Name As String, ByVal subject As String, ByVal Msg As String, ByVal options As String)
        LblFrom.Text = Name
        Lblsubject.Text = subject
        Dim optionStr As String = ""
        ' The length counts characters, and the SMS count comes from encoding the text.
        Lblcharacter.Text = Msg.Length & " character(s) (" & CalSMSCount(Msg, False).ToString & " SMS)"
        Txtdetail.Text = Msg
        Lbloiptions.Text = optionStr
    End Sub
    ''' <summary>
    ''' Encodes the text with placeholder numbers: 7-bit if every character fits the GSM alphabet,
    ''' UCS2 otherwise or when forced. The number of PDUs returned is taken as the SMS count.
    ''' </summary>
    Private Function CalSMSCount(ByVal sms As String, ByVal ForceUCS2 As Boolean) As Integer
        Dim enDecoder As New GSMEnDecoder.SMS
        If Not ForceUCS2 Then If Not GSMEnDecoder.SMS.isGSMString(sms) Then ForceUCS2 = True
        Return enDecoder.PDUEncoding("1234", "1234", sms, Nothing, _
        IIf(ForceUCS2, GSMEnDecoder.SMS.EnumDCS.UCS2, GSMEnDecoder.SMS.EnumDCS.Default7Bit)).Length
    End Function
    Private Sub DGridOutbox_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridOutbox.CellDoubleClick
        If DGridOutbox.SelectedRows.Count > 0 Then
            TBtn_Out_Forwards_Click(sender, e)
        End If
    End Sub

    Private Sub DGridSent_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridSent.CellDoubleClick
        If DGridSent.SelectedRows.Count > 0 Then
            TBtn_Sent_Forward_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' One handler serves three grids. It acts only when the sender grid's tab is selected, so a
    ''' row entered on a hidden tab neither changes the pane nor marks an inbox message read.
    ''' </summary>
    Private Sub DGridOutbox_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridInbox.RowEnter, DGridOutbox.RowEnter, DGridSent.RowEnter
        If Me.InvokeRequired Then
            Dim d As New Deg_SchUpdate_RowEnter(AddressOf DGridOutbox_RowEnter)
            Me.Invoke(d, New Object() {sender, e})
        Else
            Dim dg As DataGridView = sender
            If dg.Name = DGridOutbox.Name And TabControl1.SelectedTab.Name = TabOutbox.Name Then

                Dim row As DataGridViewRow = DGridOutbox.Rows(e.RowIndex)
                ChangeUIByOutBoxRow(row.Cells("outfrom").Value, row.Cells("outsubject").Value, row.Cells("outmessage").Value, row.Cells("outoption").Value)


            ElseIf dg.Name = DGridSent.Name And TabControl1.SelectedTab.Name = TabSentbox.Name Then
                Dim row As DataGridViewRow = DGridSent.Rows(e.RowIndex)
                ChangeUIByOutBoxRow(row.Cells("sentfrom").Value, row.Cells("sentsubject").Value, row.Cells("sentmessage").Value, row.Cells("sentoption").Value)


            ElseIf dg.Name = DGridInbox.Name And TabControl1.SelectedTab.Name = TabInbox.Name Then
                ' Entering an unread row marks it read in the database and the grid. The
                ' new-message count kept in the Inbox node's Tag goes down by one. At zero, the
                ' caption switches to the total number of rows.
                If DGridInbox.Rows(e.RowIndex).Cells("read").Value = "unread" Then
                    ChangeInboxStat_Db(DGridInbox.Rows(e.RowIndex).Cells("inid").Value)
                    DGridInbox.Rows(e.RowIndex).Cells("image").Value = My.Resources.read
                    DGridInbox.Rows(e.RowIndex).Cells("read").Value = "read"

                    If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then

                        Treefolder.Nodes(0).Nodes("inbox").Tag -= 1
                        If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then
                            Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & Treefolder.Nodes(0).Nodes("inbox").Tag.ToString & " new)"
                        Else
                            Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & DGridInbox.RowCount.ToString & ")"
                        End If

                    End If

                End If
                Dim row As DataGridViewRow = DGridInbox.Rows(e.RowIndex)
                ' Inbox rows have no subject or options, so both are passed as empty text.
                ChangeUIByOutBoxRow(row.Cells("infrom").Value, "", row.Cells("inmessage").Value, "")

            End If
        End If
    End Sub


#End Region

#Region "DataGrid--RowHeader加数字 排序--事件"
    ''' <summary>
    ''' Paints the 1-based row number into every folder grid's row header, 10 pixels right of and 5
    ''' pixels below the row's corner, in the header text colour.
    ''' </summary>
    Private Sub DGridInbox_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGridInbox.RowPostPaint, DGridOutbox.RowPostPaint, DGridSent.RowPostPaint, DGridDraft.RowPostPaint, DGridSchedule.RowPostPaint, DGridAutoreply.RowPostPaint
        Dim rowHeaderText As String
        Dim brush As New SolidBrush(CType(sender, DataGridView).RowHeadersDefaultCellStyle.ForeColor)
        Dim i As Integer = 0

        i = e.RowIndex + 1

        rowHeaderText = i.ToString()

        ' Mono's inherited row style carries no font; the grid's own font stands in.
        e.Graphics.DrawString(rowHeaderText, If(e.InheritedRowStyle.Font, CType(sender, DataGridView).Font), brush, CSng(e.RowBounds.Location.X + 10), CSng((e.RowBounds.Location.Y + 5)))
        ' The brush is made for each painted row, so it is disposed here to free the GDI handle.
        brush.Dispose()
    End Sub
#End Region

#Region "标签 改名--事件"
    Private Sub TabOutbox_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles TabOutbox.Layout
        ' The detail caption reads "To:" while the Outbox tab lays out, and "From:" for the Inbox.
        LblFromCaption.Text = "To:"
    End Sub

    Private Sub TabInbox_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles TabInbox.Layout
        LblFromCaption.Text = "From:"
    End Sub

#End Region

#Region "发件箱与已发件箱改变view--事件"

    Private Sub DGridOutbox_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGridOutbox.RowsAdded
        If Me.InvokeRequired Then
            Dim d As New Deg_SchUpdate_RowAdded(AddressOf DGridOutbox_RowsAdded)
            Me.Invoke(d, New Object() {sender, e})
        Else
            ' The Outbox node shows its row count, or just "Outbox" when the grid is empty. The
            ' same rule is applied again when rows are removed.
            Dim Count As Integer = DGridOutbox.Rows.Count
            If Count > 0 Then
                Treefolder.Nodes(0).Nodes("Outbox").Text = "Outbox (" & Count.ToString & ")"
            Else
                Treefolder.Nodes(0).Nodes("Outbox").Text = "Outbox"
            End If
        End If

    End Sub
    Private Sub DGridOutbox_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGridOutbox.RowsRemoved
        Dim Count As Integer = DGridOutbox.Rows.Count
        If Count > 0 Then
            Treefolder.Nodes(0).Nodes("Outbox").Text = "Outbox (" & Count.ToString & ")"
        Else
            Treefolder.Nodes(0).Nodes("Outbox").Text = "Outbox"
        End If
    End Sub


    Private Sub DGridSent_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGridSent.RowsAdded

    End Sub


    Private Sub DGridSent_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGridSent.RowsRemoved

    End Sub

#End Region

#Region "得到手机列表--及添加节点到treenode"
    ''' <summary>
    ''' Rebuilds the phone tree from the checked devices. Each node's Tag holds its port, which is
    ''' how ChangePhoneStatus finds it. Every node starts in the stopped state with no tooltip.
    ''' </summary>
    Public Sub FillPhoneList()
        TreePhones.Nodes.Clear()
        For Each dev As DetectDevice In DetectDevice.DevList.Values
            If dev.Checked Then
                Dim node As New TreeNode
                If dev.Brand <> "" Then
                    node.Text = dev.Brand & " at " & dev.COMPort
                Else
                    node.Text = dev.COMPort
                End If
                node.Tag = dev.COMPort
                TreePhones.Nodes.Add(node)
                ChangePhoneStatus(dev.COMPort, PhoneStatus.Stoped)

            End If
        Next
    End Sub
    Private Sub ChangePhoneStatus(ByVal ComPortName As String, ByVal State As PhoneStatus, Optional ByVal info As String = "")
        ' Every node whose Tag equals the port is updated, and an unknown port changes nothing. An
        ' empty info leaves the existing tooltip in place.
        For i As Integer = 0 To TreePhones.Nodes.Count - 1
            If TreePhones.Nodes(i).Tag.ToString = ComPortName Then
                With TreePhones.Nodes(i)
                    Select Case State
                        Case PhoneStatus.Stoped
                            .ImageKey = "modem_stop.gif"
                            .SelectedImageKey = "modem_stop.gif"
                        Case PhoneStatus.Active
                            .ImageKey = "modem_normal.gif"
                            .SelectedImageKey = "modem_normal.gif"

                        Case PhoneStatus.ErrInfo
                            .ImageKey = "modem_errinfo.gif"
                            .SelectedImageKey = "modem_errinfo.gif"


                    End Select
                    If info <> "" Then .ToolTipText = info

                End With
            End If
        Next

    End Sub
#End Region

#Region "inbox 上的toolbar事件 "
    Private Sub TBtn_In_Forwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_In_Forwards.Click
        If DGridInbox.SelectedRows.Count > 0 Then
            Dim sendTo As String = ""
            ' Forwarding copies only the message text into a new form. The recipient is left
            ' empty, for the user to fill in.
            Dim Detail As String = DGridInbox.SelectedRows(0).Cells("inmessage").Value
            Dim newSmsForm As New FrmNewSMS(sendTo, Detail, "", "")
            newSmsForm.Show()
        End If
    End Sub


    Private Sub TBtn_In_Reply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_In_Reply.Click
        If DGridInbox.SelectedRows.Count > 0 Then
            ' The reply form gets the message and the sender cell, which holds the contact name
            ' or, for an unknown sender, the number.
            Dim newSmsForm As New FrmNewSMS("", DGridInbox.SelectedRows(0).Cells("inmessage").Value, "", DGridInbox.SelectedRows(0).Cells("infrom").Value)
            newSmsForm.Show()
        End If
    End Sub


#End Region


End Class
