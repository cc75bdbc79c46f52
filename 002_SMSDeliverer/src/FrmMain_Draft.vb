' Keeps the main form's mailbox grids (inbox, outbox, sent, draft and schedule) in step with the
' local database. The Fill*FromDb routines query LocalDb, turn each result row into a
' DataGridViewRow and add them all to the grid in one batch. The draft grid's events refresh the
' preview labels, the folder tree counts and the editor window. The small *_Db wrappers pass their
' arguments unchanged to LocalDb. Savetimer_Elapsed flushes LocalDb's buffered writes, and
' ProcessSchList loops forever over a locked snapshot of ScheduleList, so it needs a thread of its
' own.
Imports SMSDeliverer.Modpublic
Imports SMSDeliverer.Modpublic.Modprivate
Imports SMSDeliverer.HardwareInfor

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    '保存到DraftBox
    Public Sub SaveSMStoDraftBox(ByVal ID As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal optStr As String)

        '检测是否在草稿箱内
        Dim row As DataGridViewRow
        ' Searches the draft grid for the row whose draftid matches ID. If no row matches, nothing
        ' is updated and no new draft is added.
        For Each row In DGridDraft.Rows
            ' The cell value is an Object, so this comparison is late-bound against the String ID.
            If (row.Cells("draftid").Value = ID) Then
                With row
                    .Cells("drafttogroup").Value = ToGroup
                    .Cells("drafttocontact").Value = ToContact
                    .Cells("draftsubject").Value = Subject
                    .Cells("draftmessage").Value = Msg
                    .Cells("draftoption").Value = optStr
                End With
                ' The grid cells are written before the database, so the grid shows the new text
                ' even if the database call fails.
                ChangeDraftBox_Db(ID, ToGroup, ToContact, Subject, Msg, optStr)
                ' Refreshes the preview from the cells just written. Group and contact are joined
                ' with ";", so "Friends" and "Alice" are shown as "Friends;Alice".
                ChangeUIByDraftRow(row.Cells("drafttogroup").Value & ";" & row.Cells("drafttocontact").Value, row.Cells("draftsubject").Value, row.Cells("draftmessage").Value, row.Cells("draftoption").Value)
                ' Draft IDs are treated as unique, so the search stops at the first match.
                Exit Sub
            End If
        Next

    End Sub

    Private Sub DGridDraft_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridDraft.CellDoubleClick
        ' Editing always opens the first selected row. The same check is repeated inside
        ' TBtn_Draft_Edit_Click.
        If DGridDraft.SelectedRows.Count > 0 Then TBtn_Draft_Edit_Click(sender, e)
    End Sub

    Private Sub DGridDraft_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridDraft.RowEnter
        Dim TmpRow As DataGridViewRow
        Dim dg As DataGridView = CType(sender, DataGridView)
        ' RowEnter also fires while the draft tab is hidden. The preview is only refreshed when
        ' this grid raised the event and the Draft tab is the one showing.
        If dg.Name = DGridDraft.Name And TabControl1.SelectedTab.Name = TabDraft.Name Then
            ' e.RowIndex is the row being entered, which may not yet be the current or selected
            ' row.
            TmpRow = DGridDraft.Rows(e.RowIndex)
            ChangeUIByDraftRow(TmpRow.Cells("drafttogroup").Value & ";" & TmpRow.Cells("drafttocontact").Value, TmpRow.Cells("draftsubject").Value, _
                               TmpRow.Cells("draftmessage").Value, TmpRow.Cells("draftoption").Value)
        End If
    End Sub


    '刷新草稿箱
    Private Sub ChangeUIByDraftRow(ByVal Name As String, ByVal subject As String, ByVal Msg As String, ByVal options As String)
        Dim Symbol As String = ""

        LblFrom.Text = Name
        Lblsubject.Text = subject
        ' The length is Msg.Length in characters, and the SMS count comes from CalSMSCount with
        ' False as its second argument. A 5-character message shows "5 character(s) (" followed by
        ' that count and " SMS)".
        Lblcharacter.Text = Msg.Length & " character(s) (" & CalSMSCount(Msg, False).ToString & " SMS)"
        ' A draft's subject slot holds the country index, not a part of Msg.
        Txtdetail.Text = Msg

        ' Symbol is never assigned after its declaration, so the options label is set to an empty
        ' string here.
        Lbloiptions.Text = Symbol
    End Sub

    Private Sub DGridDraft_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGridDraft.RowsAdded
        Dim cnt As Integer
        ' Rows.Count is read after the add, so the new rows are included.
        cnt = DGridDraft.Rows.Count
        If cnt > 0 Then
            ' Nodes.Item(0).Nodes.Item(2) is the third child of the first root node. With 3 drafts
            ' its text becomes "Draft (3)".
            Me.Treefolder.Nodes.Item(0).Nodes.Item(2).Text = "Draft (" & DGridDraft.Rows.Count.ToString & ")"
        Else
            Me.Treefolder.Nodes.Item(0).Nodes.Item(2).Text = "Draft"
        End If
    End Sub

    Private Sub DGridDraft_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGridDraft.RowsRemoved
        Dim cnt As Integer
        ' Rows.Count is read after the removal. When the last draft goes, the count is 0 and the
        ' node text goes back to plain "Draft".
        cnt = DGridDraft.Rows.Count
        If cnt > 0 Then
            Me.Treefolder.Nodes.Item(0).Nodes.Item(2).Text = "Draft (" & DGridDraft.Rows.Count.ToString & ")"
        Else
            Me.Treefolder.Nodes.Item(0).Nodes.Item(2).Text = "Draft"
        End If
    End Sub


    Private Sub TBtn_Draft_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtn_Draft_Edit.Click
        If DGridDraft.SelectedRows.Count > 0 Then

            Dim showNewSms As FrmNewSMS
            Dim row As DataGridViewRow
            ' Only the first selected row is opened, even when several rows are selected.
            row = DGridDraft.SelectedRows.Item(0)

            ' The six draft cells are passed to the editor in the same order SaveSMStoDraftBox
            ' takes them. Show opens the editor without blocking, so the form stays usable while
            ' it is open.
            showNewSms = New FrmNewSMS(row.Cells("draftid").Value, row.Cells("drafttogroup").Value, row.Cells("drafttocontact").Value, row.Cells("draftsubject").Value, row.Cells("draftmessage").Value, row.Cells("draftoption").Value)
            showNewSms.Show()

        End If
    End Sub

    Private Sub TM_Draft_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TM_Draft_Edit.Click
        TBtn_Draft_Edit_Click(sender, e)
    End Sub

    Private Sub TM_Draft_Selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TM_Draft_Selectall.Click
        DGridDraft.SelectAll()
    End Sub

    Private Sub TBtn_Draft_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtn_Draft_Delete.Click
        If DGridDraft.SelectedRows.Count > 0 Then
            ' Nothing is deleted unless the user answers Yes.
            If MessageBox.Show("Delete selected items?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Dim Row As DataGridViewRow
                ' For each selected row, the database record is deleted first, using the row's
                ' draftid, and then the row is removed from the grid. Each removal raises
                ' RowsRemoved, which updates the Draft node count.
                For Each Row In DGridDraft.SelectedRows
                    '从数据库中删除
                    DelDratBox(Row.Cells("draftid").Value)
                    '从现有list中删除
                    DGridDraft.Rows.Remove(Row)
                Next
            End If
        End If
    End Sub

    Private Sub TM_Draft_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TM_Draft_Delete.Click
        TBtn_Draft_Delete_Click(sender, e)
    End Sub

#Region "收件箱"
    Private Sub FillInboxFromDb()
        Dim i As Integer
        Dim ds As DataSet
        Dim dt As DataTable

        ' Fetches at most 2000 messages, newest first. Columns are read by position, so the
        ' Item(n) indexes below depend on this select list's order.
        ds = LocalDb.LocalDbHelper.ExecuteDataset("select top 2000 id,readstat,encodingname,fromno,message,rectime,fromcomport from inbox order by rectime desc", Nothing)
        dt = ds.Tables(0)

        Dim rows As New List(Of DataGridViewRow)
        For i = 0 To dt.Rows.Count - 1
            ' Looks up a contact name for the sender number. An empty result means no contact, and
            ' the raw number is shown instead.
            Dim Name = LocalDb.AllContacts.GetContNamebyPhoneNo(dt.Rows(i).Item(3))
            Dim row As New DataGridViewRow()
            ' The values must follow DGridInbox's column order: read icon, read status, encoding,
            ' sender, message, received time, COM port and id.
            row.CreateCells(DGridInbox, _
                            IIf(dt.Rows(i).Item(1).ToString = "read", My.Resources.read, My.Resources.unread), _
                            dt.Rows(i).Item(1).ToString, _
                            dt.Rows(i).Item(2).ToString, _
                            IIf(Name = "", dt.Rows(i).Item(3).ToString, Name), _
                            dt.Rows(i).Item(4).ToString, _
                            Format(dt.Rows(i).Item(5), "yyyy-MM-dd HH:mm:ss"), _
                            dt.Rows(i).Item(6).ToString, _
                            dt.Rows(i).Item(0).ToString)
            ' The sender cell may show a contact name, so the raw number is kept in its tooltip.
            row.Cells.Item(3).ToolTipText = dt.Rows(i).Item(3).ToString

            rows.Add(row)
            If dt.Rows(i).Item(1).ToString = "unread" Then
                With Treefolder.Nodes(0).Nodes("inbox")
                    ' The inbox node's Tag holds the unread count. It is only incremented here,
                    ' never reset, so it adds to whatever value the node already holds.
                    .Tag += 1
                End With
            End If
        Next
        ' Adding every row in one AddRange call raises RowsAdded once for the batch instead of
        ' once per row.
        If rows.Count > 0 Then DGridInbox.Rows.AddRange(rows.ToArray())
        ' With an unread count of 3, the node reads "Inbox (3 new)". With none unread and 10 rows,
        ' it reads "Inbox (10)". With no rows, the text is left as it was.
        If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then
            Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox" & " (" & Treefolder.Nodes(0).Nodes("inbox").Tag.ToString & " new" & ")"
        Else
            If DGridInbox.Rows.Count > 0 Then Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox" & " (" & DGridInbox.Rows.Count.ToString & ")"
        End If
    End Sub


    '保存接收信息到Db
    Private Sub SaveInBox_Db(ByVal ReadStat As String, ByVal EncodingName As String, ByVal FromNo As String, ByVal Msg As String, ByVal RecTime As Date, ByVal FromCom As String, ByVal ID As String)
        LocalDb.SaveInBox_Db(ReadStat, EncodingName, FromNo, Msg, RecTime, FromCom, ID)
    End Sub

    '改变收件箱已读状态
    Private Sub ChangeInboxStat_Db(ByVal MsgId As String)
        LocalDb.ChangeInboxStat_Db(MsgId)
    End Sub

    '删除收件箱信息Db
    Private Sub DelInbox_Db(ByVal MsgId As String)
        LocalDb.DelInbox_Db(MsgId)
    End Sub

#End Region

#Region "Outbox"

    Private Sub FillOutboxFromDb()
        Dim i As Integer
        Dim ds As DataSet
        Dim dt As DataTable
        ' Unlike the inbox and sent queries, this one has no row limit and lists oldest first.
        ds = LocalDb.LocalDbHelper.ExecuteDataset("select id,tono,subject,message,createtime,status,options from outbox order by createtime", Nothing)
        dt = ds.Tables(0)
        Dim rows As New List(Of DataGridViewRow)
        For i = 0 To dt.Rows.Count - 1
            ' The number is converted to a string before lookup because tono may be non-string or
            ' null.
            Dim Name = LocalDb.AllContacts.GetContNamebyPhoneNo(dt.Rows(i).Item(1).ToString)
            Dim row As New DataGridViewRow()
            row.CreateCells(DGridOutbox, dt.Rows(i).Item(0).ToString, _
                            IIf(Name = "", dt.Rows(i).Item(1).ToString, Name), _
                            dt.Rows(i).Item(2).ToString, _
                            dt.Rows(i).Item(3).ToString, _
                            Format(dt.Rows(i).Item(4), "yyyy-MM-dd HH:mm:ss"), _
                            dt.Rows(i).Item(5).ToString, _
                            dt.Rows(i).Item(6).ToString)
            ' Cell 1 shows a contact name when one is found. The raw number is kept in both the
            ' tooltip and the Tag, so code reading the Tag gets the number, not the name.
            row.Cells.Item(1).ToolTipText = dt.Rows(i).Item(1).ToString
            row.Cells.Item(1).Tag = dt.Rows(i).Item(1).ToString
            rows.Add(row)
        Next
        If rows.Count > 0 Then DGridOutbox.Rows.AddRange(rows.ToArray())
    End Sub

    '保存发件箱信息到本地数据库
    Private Sub SaveOutBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Status As String, ByVal pOption As String)
        LocalDb.SaveOutBox_Db(id, pTo, subject, Msg, CreateTime, Status, pOption)
    End Sub

    '改变发件箱状态
    Private Sub ChangeOutboxStat_Db(ByVal MsgId As String, ByVal Msg As String)
        LocalDb.ChangeOutboxStat_Db(MsgId, Msg)
    End Sub

    '删除发件箱
    Private Sub DelOutbox_Db(ByVal Id As String)
        LocalDb.DelOutbox_Db(Id)
    End Sub

#End Region

#Region "Sent"

    Private Sub FillSentboxFromDb()
        Dim i As Integer
        Dim ds As DataSet
        Dim dt As DataTable
        ' Fetches at most 1000 sent messages, newest first, with the same column layout as the
        ' outbox query.
        ds = LocalDb.LocalDbHelper.ExecuteDataset("select top 1000 id,tono,subject,message,sendtime,status,options from sent order by sendtime desc", Nothing)
        dt = ds.Tables(0)
        Dim rows As New List(Of DataGridViewRow)
        For i = 0 To dt.Rows.Count - 1
            Dim Name = LocalDb.AllContacts.GetContNamebyPhoneNo(dt.Rows(i).Item(1).ToString)
            Dim row As New DataGridViewRow()
            row.CreateCells(DGridSent, dt.Rows(i).Item(0).ToString, _
                            IIf(Name = "", dt.Rows(i).Item(1).ToString, Name), _
                            dt.Rows(i).Item(2).ToString, _
                            dt.Rows(i).Item(3).ToString, _
                            Format(dt.Rows(i).Item(4), "yyyy-MM-dd HH:mm:ss"), _
                            dt.Rows(i).Item(5).ToString, _
                            dt.Rows(i).Item(6).ToString)
            row.Cells.Item(1).ToolTipText = dt.Rows(i).Item(1).ToString
            ' The Tag keeps the raw number, the same as in the outbox grid.
            row.Cells.Item(1).Tag = dt.Rows(i).Item(1).ToString
            rows.Add(row)
        Next
        If rows.Count > 0 Then DGridSent.Rows.AddRange(rows.ToArray())
    End Sub


    '保存已发送内容到数据库
    Private Sub SaveSentBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal SendTime As Date, ByVal Status As String, ByVal pOption As String, ByVal Msg_id As String, ByVal BillCredit As String, ByVal Req_id As String)
        LocalDb.SaveSentBox_Db(id, pTo, subject, Msg, SendTime, Status, pOption, Msg_id, BillCredit, Req_id)
    End Sub


    '从数据库中删除已发送内容
    Private Sub DelSentBox_Db(ByVal Msgid As String)
        LocalDb.DelSentBox_Db(Msgid)
    End Sub

#End Region

#Region "Draft"

    Private Sub FillDraftFromDb()
        Dim i As Integer
        Dim ds As DataSet
        Dim dt As DataTable
        ' Draft rows get no contact lookup. Group and contact are shown as stored, because
        ' SaveSMStoDraftBox and the editor pass these raw values around.
        ds = LocalDb.LocalDbHelper.ExecuteDataset("select id,togroup,tocontact,subject,message,createtime,options from draft order by createtime desc", Nothing)
        dt = ds.Tables(0)
        Dim rows As New List(Of DataGridViewRow)
        For i = 0 To dt.Rows.Count - 1
            Dim row As New DataGridViewRow()
            row.CreateCells(DGridDraft, dt.Rows(i).Item(0).ToString, _
                            dt.Rows(i).Item(1).ToString, _
                            dt.Rows(i).Item(2).ToString, _
                            dt.Rows(i).Item(3).ToString, _
                            dt.Rows(i).Item(4).ToString, _
                            Format(dt.Rows(i).Item(5), "yyyy-MM-dd HH:mm:ss"), _
                            dt.Rows(i).Item(6).ToString)
            rows.Add(row)
        Next
        If rows.Count > 0 Then DGridDraft.Rows.AddRange(rows.ToArray())
    End Sub

    '保存草稿箱内容到数据库
    Private Sub SaveDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String)
        LocalDb.SaveDraftBox_Db(id, ToGroup, ToContact, subject, Msg, CreateTime, Options)
    End Sub

    '改变草稿箱内容
    Private Sub ChangeDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String)
        LocalDb.ChangeDraftBox_Db(id, ToGroup, ToContact, subject, Msg, Options)
    End Sub

    '删除草稿箱内容
    Private Sub DelDratBox(ByVal MsgId As String)
        LocalDb.DelDratBox(MsgId)
    End Sub

#End Region

#Region "Schedule"

    Private Sub FillScheduleFromDb()
        Dim i As Integer
        Dim ds As DataSet
        Dim dt As DataTable
        ' The columns are read by name below, so their order in this select list does not matter
        ' here.
        ds = LocalDb.LocalDbHelper.ExecuteDataset("select id,togroup,tocontact,subject,message,createtime,lastsendtime,options,summary,schoptions,status from schedule order by createtime desc", Nothing)
        dt = ds.Tables(0)
        Dim rows As New List(Of DataGridViewRow)
        ' LastTime is declared outside the loop, so both branches set it for each row. Otherwise a
        ' row with a null lastsendtime would show the previous row's time.
        Dim LastTime As String = ""
        For i = 0 To dt.Rows.Count - 1
            Dim Row As DataGridViewRow = New System.Windows.Forms.DataGridViewRow

            ' A schedule that has never sent has a null lastsendtime and shows an empty cell.
            ' Passing DBNull to Format would not give an empty cell.
            If Not dt.Rows(i).IsNull("lastsendtime") Then
                LastTime = Format(dt.Rows(i)("lastsendtime"), "yyyy-MM-dd HH:mm:ss")
            Else
                LastTime = ""
            End If
            Row.CreateCells(DGridSchedule, _
               dt.Rows(i)("id").ToString, _
               dt.Rows(i)("togroup").ToString, _
               dt.Rows(i)("tocontact").ToString, _
               dt.Rows(i)("subject").ToString, _
               dt.Rows(i)("message").ToString, _
               Format(dt.Rows(i)("createtime"), "yyyy-MM-dd HH:mm:ss"), _
               LastTime, _
               dt.Rows(i)("options").ToString, _
               dt.Rows(i)("summary").ToString, _
               dt.Rows(i)("schoptions").ToString, _
               dt.Rows(i)("status").ToString)
            rows.Add(Row)

            '同时加入列表
            Dim Sch_Item As New ScheduleRecord
            ' The options column is stored as the record's SenderID. The summary, status and times
            ' are shown in the grid but not copied into the record.
            With Sch_Item
                .ID = dt.Rows(i)("id").ToString
                .ToGroup = dt.Rows(i)("togroup").ToString
                .ToCont = dt.Rows(i)("tocontact").ToString
                .Subject = dt.Rows(i)("subject").ToString
                .Msg = dt.Rows(i)("message").ToString
                .SenderID = dt.Rows(i)("options").ToString
                .schOptions = dt.Rows(i)("schoptions").ToString
            End With

            ' ScheduleList is also read by ProcessSchList on another thread, so it is only touched
            ' while holding its lock. Records are keyed by their id.
            SyncLock ScheduleList
                ScheduleList.Add(Sch_Item.ID, Sch_Item)
            End SyncLock


        Next
        ' The grid rows and the ScheduleList entries are built from the same result set, so both
        ' hold the same schedules.
        If rows.Count > 0 Then DGridSchedule.Rows.AddRange(rows.ToArray())
    End Sub

    '保存计划任务到数据库
    Private Sub SaveSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String, ByVal Status As String)
        LocalDb.SaveSchedule_Db(id, ToGroup, ToContact, Subject, Msg, CreateTime, Options, Summary, Schoptions, Status)
    End Sub

    '改变Schedule
    '对应，于newsmsfrom页面里，修改之后保存
    Private Sub ChangeSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String)
        ' This overload rewrites a schedule's content after it is edited in the new-SMS form. The
        ' overload below changes only the last-send time and status.
        LocalDb.ChangeSchedule_Db(id, ToGroup, ToContact, subject, Msg, Options, Summary, Schoptions)
    End Sub

    '改变Schedule lasttime和状态
    Private Sub ChangeSchedule_Db(ByVal id As String, ByVal LastTime As Date, Optional ByVal Status As String = "")
        ' When Status is omitted, "" is passed on to LocalDb.
        LocalDb.ChangeSchedule_Db(id, LastTime, Status)
    End Sub

    Private Sub DelScheduleBox(ByVal MsgId As String)
        LocalDb.DelScheduleBox(MsgId)
    End Sub

#End Region

    '定时器里，将缓冲里的数据写入数据库
    Private Sub Savetimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Savetimer.Elapsed
        ' System.Timers raises Elapsed on a pool thread. Stopping the timer first keeps a slow
        ' save from overlapping the next tick.
        Savetimer.Stop()
        If LocalDb.GetSaveItemsCount() > 0 Then
            ' The flag is raised before saving, so while Save runs it shows that buffered items
            ' exist.
            ExistUnsaveItems = True
        End If
        LocalDb.Save()
        ' The count is checked again after Save. The flag stays True only if items are still
        ' buffered, for example when some could not be written.
        If LocalDb.GetSaveItemsCount() > 0 Then
            ExistUnsaveItems = True
        Else
            ExistUnsaveItems = False
        End If
        ' The timer is restarted after the save, so the next save comes one full interval after
        ' this one finishes.
        Savetimer.Start()
    End Sub

    '处理定时任务
    Private Sub ProcessSchList()
        Dim SchList As New Dictionary(Of String, ScheduleRecord)
        ' The loop has no exit, so this method never returns and must run on a thread dedicated to
        ' it.
        While (True)
            SyncLock ScheduleList
                ' The snapshot is rebuilt on each pass, so schedules added or removed since the
                ' last pass are picked up.
                SchList.Clear()
                ' Copying under the lock lets ProecssOneRecord run without holding ScheduleList.
                ' Other threads can change the list meanwhile without the iteration failing.
                For Each pair As KeyValuePair(Of String, ScheduleRecord) In ScheduleList
                    SchList.Add(pair.Key, pair.Value)
                Next
            End SyncLock

            For Each pair As KeyValuePair(Of String, ScheduleRecord) In SchList
                ProecssOneRecord(pair.Value)
            Next

            ' Waits 500 ms between passes, so each schedule is checked about twice a second plus
            ' the time its processing takes.
            System.Threading.Thread.Sleep(500)
        End While
    End Sub

End Class
