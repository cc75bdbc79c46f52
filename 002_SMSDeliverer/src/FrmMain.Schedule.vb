' Runs stored SMS schedules on the main form by checking each ScheduleRecord against the current
' minute, and keeps that record, its row in DGridSchedule and its database entry in step. The
' first field of schOptions picks a one-time, weekly or monthly schedule. When a record is due,
' SendOneItem queues it to the outbox and ChangeLastTime stamps the run time. Adding, editing and
' deleting take LockScheduleGrid first and then ScheduleList, which is keyed by the schedule ID.
' The file also mails a configured list in the background and declares callback delegates, an enum
' and two small data classes.
Imports GSMModem
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Management
Imports Microsoft.Reporting.WinForms


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Define Variables, properties, delegates and sub like events"

#End Region

#Region "Schedule Controll Code"

    ''' <summary>
    ''' Matches only on the current hour and minute, so a record is sent only if this runs at least
    ''' once during the due minute. LastRunTime stops a second send within that minute: year 1900
    ''' means never run, and ChangeLastTime sets it to Now after a send.
    ''' </summary>
    Private Sub ProecssOneRecord(item As ScheduleRecord)
        '1. Schedule type 0, send once : 0;yyyy-MM-dd HH:mm
        Dim pobjs As String() = item.schOptions.Split(";")
        Dim starttime As DateTime
        Select Case pobjs(0)
            Case "0"
                starttime = pobjs(1)
                ' One-time sends need the exact start minute and a never-run record. For
                ' "0;yyyy-MM-dd 09:30" it fires once at 09:30 on that date; afterwards LastRunTime
                ' is no longer 1900, so it stays silent.
                If item.LastRunTime.Year = 1900 And Now.Year = starttime.Year And Now.Month = starttime.Month And Now.Day = starttime.Day And Now.Hour = starttime.Hour And Now.Minute = starttime.Minute Then
                    SendOneItem(item)
                    Exit Sub
                End If
            Case "1"
                'weekly send : 1;yyyy-MM-dd HH:mm;1111111
                starttime = pobjs(1)
                ' Only the hour and minute of the start time count; its date is ignored. A second
                ' send on the same day is blocked by comparing only the day of month with the last
                ' run.
                If Now.Minute = starttime.Minute And Now.Hour = starttime.Hour And (item.LastRunTime.Year = 1900 Or Now.Day <> item.LastRunTime.Day) Then
                    ' The seven-character mask runs Sunday to Saturday, matching DayOfWeek order.
                    ' "0111110" sends Monday to Friday. A mask shorter than seven characters makes
                    ' Substring throw.
                    If pobjs(2).Substring(0, 1) = "1" And Now.DayOfWeek = DayOfWeek.Sunday Then SendOneItem(item)
                    If pobjs(2).Substring(1, 1) = "1" And Now.DayOfWeek = DayOfWeek.Monday Then SendOneItem(item)
                    If pobjs(2).Substring(2, 1) = "1" And Now.DayOfWeek = DayOfWeek.Tuesday Then SendOneItem(item)
                    If pobjs(2).Substring(3, 1) = "1" And Now.DayOfWeek = DayOfWeek.Wednesday Then SendOneItem(item)
                    If pobjs(2).Substring(4, 1) = "1" And Now.DayOfWeek = DayOfWeek.Thursday Then SendOneItem(item)
                    If pobjs(2).Substring(5, 1) = "1" And Now.DayOfWeek = DayOfWeek.Friday Then SendOneItem(item)
                    If pobjs(2).Substring(6, 1) = "1" And Now.DayOfWeek = DayOfWeek.Saturday Then SendOneItem(item)
                    Exit Sub
                End If
            Case "2"
                'monthly on days send
                'send day monthly :2;yyyy-MM-dd HH:mm;01
                starttime = pobjs(1)
                ' The stored day is zero-based: "00" means the 1st and "30" means the 31st.
                Dim selday As Integer = CInt(pobjs(2)) + 1

                ' Unlike the weekly case, this compares whole dates with the last run.
                If Now.Minute = starttime.Minute And Now.Hour = starttime.Hour And (item.LastRunTime.Year = 1900 Or Now.Date <> item.LastRunTime.Date) Then
                    ' A chosen day beyond the month's length falls back to the month's last day.
                    ' With "30" (the 31st), a 30-day month sends on the 30th and February sends on
                    ' its last day.
                    If selday > DateTime.DaysInMonth(Now.Year, Now.Month) Then
                        If Now.Day = DateTime.DaysInMonth(Now.Year, Now.Month) Then SendOneItem(item)
                        Exit Sub
                    End If
                    If selday = Now.Day Then
                        SendOneItem(item)
                        Exit Sub
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Queues the message first and records the run after, so the run time is stamped only once
    ''' SendSMSToOutBox has returned.
    ''' </summary>
    Private Sub SendOneItem(item As ScheduleRecord)
        Debug.WriteLine("send a schedule record")

        SendSMSToOutBox(item.ToGroup, item.ToCont, item.Subject, item.Msg, item.SenderID)
        ChangeLastTime(item)
    End Sub

    ''' <summary>
    ''' Finds the grid row whose schid equals the record ID. LastRunTime, the last-send cell and the
    ''' database change only when such a row exists. One-time schedules are marked "Finish" in the
    ''' grid and database; the others pass an empty status to ChangeSchedule_Db.
    ''' </summary>
    Private Sub ChangeLastTime(item As ScheduleRecord)
        Dim pobjs As String()
        SyncLock LockScheduleGrid
            For Each row As DataGridViewRow In DGridSchedule.Rows
                pobjs = item.schOptions.Split(";")
                If row.Cells("schid").Value = item.ID Then
                    item.LastRunTime = Now
                    row.Cells("schlastsendtime").Value = Format(Now, "yyyy-MM-dd HH:mm")
                    If pobjs(0) = "0" Then
                        row.Cells("schstatus").Value = "Finish"
                        ChangeSchedule_Db(item.ID, item.LastRunTime, "Finish")
                    Else
                        ChangeSchedule_Db(item.ID, item.LastRunTime, "")
                    End If
                    Exit For
                End If

            Next
        End SyncLock

    End Sub

    ''' <summary>
    ''' Saves to the database with status "Active" before adding the grid row and the in-memory
    ''' record. The new record keeps the 1900 LastRunTime, so it counts as never run.
    ''' </summary>
    Public Sub AddToScheduleGrid(ID As String, ToGroup As String, ToCont As String, Subject As String, Msg As String, Opts As String, Summary As String, schOptions As String)
        Dim Newrow As New DataGridViewRow
        Dim CreateTime As DateTime
        Dim item As ScheduleRecord
        SyncLock LockScheduleGrid
            CreateTime = Now
            SaveSchedule_Db(ID, ToGroup, ToCont, Subject, Msg, CreateTime, Opts, Summary, schOptions, "Active")
            ' The values must follow the grid's column order; the empty string fills the
            ' last-send-time column.
            Newrow.CreateCells(DGridSchedule, ID, ToGroup, ToCont, Subject, Msg, Format(CreateTime, "yyyy-MM-dd HH:mm:ss"), "", Opts, Summary, schOptions, "Active")
            DGridSchedule.Rows.Add(Newrow)
            item = New ScheduleRecord
            With item
                .ID = ID
                .ToGroup = ToGroup
                .ToCont = ToCont
                .Subject = Subject
                .Msg = Msg
                ' The Opts argument is stored as SenderID, which SendOneItem passes on as the
                ' sender.
                .SenderID = Opts
                .schOptions = schOptions
            End With
            SyncLock Me.ScheduleList
                Me.ScheduleList.Add(item.ID, item)
            End SyncLock
        End SyncLock
    End Sub

    ''' <summary>
    ''' Updates the database, then the grid row, then the preview if that row is selected, then the
    ''' in-memory record.
    ''' </summary>
    Public Sub SaveScheduleItem(ID As String, ToGroup As String, ToCont As String, Subject As String, Msg As String, Opts As String, Summary As String, schOptions As String)
        SyncLock LockScheduleGrid
            For Each row As DataGridViewRow In DGridSchedule.Rows
                If ID = row.Cells("schid").Value Then
                    ChangeSchedule_Db(ID, ToGroup, ToCont, Subject, Msg, Opts, Summary, schOptions)
                    With row
                        .Cells("schtogroup").Value = ToGroup
                        .Cells("schtocontact").Value = ToCont
                        .Cells("schsubject").Value = Subject
                        .Cells("schmessage").Value = Msg
                        .Cells("schoption").Value = Opts
                        .Cells("schsummary").Value = Summary
                        .Cells("schsettingstr").Value = schOptions
                    End With
                    If row.Selected Then ChangeUIByScheduleRow(row.Cells("schtogroup").Value & ";" & row.Cells("schtocontact").Value, row.Cells("schsubject").Value, row.Cells("schmessage").Value, row.Cells("schoption").Value)
                    SyncLock ScheduleList
                        Dim item As ScheduleRecord
                        ' Reads the record by ID from ScheduleList, expecting one for every grid
                        ' row.
                        item = ScheduleList(ID)
                        item.ToCont = ToCont
                        item.ToGroup = ToGroup
                        item.Subject = Subject
                        item.Msg = Msg
                        item.SenderID = Opts
                        ' A changed schedule string resets LastRunTime to the never-run value, so
                        ' the new timing can fire even if the old one already ran. This includes a
                        ' one-time schedule that was already sent.
                        If item.schOptions <> schOptions Then
                            item.LastRunTime = New DateTime(1900, 1, 1, 1, 1, 1)
                        End If
                        item.schOptions = schOptions
                    End SyncLock
                    Exit For
                End If

            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Opens the compose window in new-schedule mode without blocking the main form.
    ''' </summary>
    Private Sub TM_ComposeSchedule_Click(sender As Object, e As System.EventArgs) Handles TM_ComposeSchedule.Click
        Dim NewSMSWin As New FrmNewSMS(FrmNewSMS.OperateType.ScheduleBox_New)
        NewSMSWin.Show()
    End Sub

    Private Sub TBtn_Sch_Edit_Click(sender As Object, e As System.EventArgs) Handles TBtn_Sch_Edit.Click
        If Me.DGridSchedule.SelectedRows.Count <= 0 Then
            Exit Sub
        Else
            Dim selrow As DataGridViewRow
            Dim newWin As FrmNewSMS

            selrow = Me.DGridSchedule.SelectedRows(0)
            ' Passes the selected row's cell values to the edit constructor of FrmNewSMS.
            newWin = New FrmNewSMS(selrow.Cells("schid").Value, selrow.Cells("schtogroup").Value, selrow.Cells("schtocontact").Value, selrow.Cells("Schsubject").Value, selrow.Cells("schmessage").Value, selrow.Cells("schoption").Value, selrow.Cells("schsummary").Value, selrow.Cells("schsettingstr").Value)
            newWin.Show()

        End If
    End Sub

    Private Sub DGridSchedule_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridSchedule.CellDoubleClick
        If Me.DGridSchedule.SelectedRows.Count <= 0 Then
            Exit Sub
        End If
        ' Double-click reuses the edit button's handler.
        TBtn_Sch_Edit_Click(sender, e)
    End Sub

    Private Sub DGridSchedule_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGridSchedule.RowEnter
        Dim dg As DataGridView
        dg = CType(sender, DataGridView)
        ' Updates the preview only while the schedule tab is showing.
        If dg.Name = DGridSchedule.Name And Me.TabControl1.SelectedTab.Name = TabSchedule.Name Then
            Dim selrow As DataGridViewRow = DGridSchedule.Rows(e.RowIndex)
            ChangeUIByScheduleRow(selrow.Cells("schtogroup").Value & ";" & selrow.Cells("schtocontact").Value, selrow.Cells("schsubject").Value, selrow.Cells("schmessage").Value, selrow.Cells("schoption").Value)

        End If
    End Sub

    Private Sub DGridSchedule_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGridSchedule.RowsAdded
        ' Shows the row count in the schedule folder node of the tree; with 3 rows it reads
        ' "Schedule (3)", and with none just "Schedule".
        Dim cnt As Integer = DGridSchedule.Rows.Count
        If cnt > 0 Then Treefolder.Nodes(0).Nodes(3).Text = "Schedule (" & DGridSchedule.Rows.Count.ToString & ")" Else Treefolder.Nodes(0).Nodes(3).Text = "Schedule"
    End Sub

    Private Sub DGridSchedule_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGridSchedule.RowsRemoved
        Dim cnt As Integer = DGridSchedule.Rows.Count
        If cnt > 0 Then Treefolder.Nodes(0).Nodes(3).Text = "Schedule (" & DGridSchedule.Rows.Count.ToString & ")" Else Treefolder.Nodes(0).Nodes(3).Text = "Schedule"
    End Sub

    Private Sub ChangeUIByScheduleRow(Name As String, subject As String, Msg As String, options As String)
        ' Callers pass "group;contact". With an empty group the text starts with ";", which is
        ' stripped, so ";123" shows as "123".
        LblFrom.Text = IIf(Name.Substring(0, 1) = ";", Name.Substring(1), Name)
        Lblsubject.Text = subject
        ' Shows the length in characters and the number of SMS parts from CalSMSCount.
        Lblcharacter.Text = Msg.Length & " character(s) (" & CalSMSCount(Msg, False).ToString & " SMS)"
        Txtdetail.Text = Msg
    End Sub

    ''' <summary>
    ''' After confirmation, each selected schedule is removed from the database, from ScheduleList
    ''' and from the grid, all under the grid lock.
    ''' </summary>
    Private Sub TBtn_Sch_Delete_Click(sender As Object, e As System.EventArgs) Handles TBtn_Sch_Delete.Click
        If DGridSchedule.SelectedRows.Count <= 0 Then
            Exit Sub
        End If
        If MessageBox.Show("Delete selected items?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
            Exit Sub
        End If
        SyncLock LockScheduleGrid
            For Each row As DataGridViewRow In DGridSchedule.SelectedRows
                DelScheduleBox(row.Cells("schid").Value)
                SyncLock ScheduleList
                    ScheduleList.Remove(row.Cells("schid").Value)
                End SyncLock

                DGridSchedule.Rows.Remove(row)
            Next
        End SyncLock

    End Sub

    ''' <summary>
    ''' Menu items reuse the toolbar handlers so both paths behave the same.
    ''' </summary>
    Private Sub TM_Sch_Edit_Click(sender As Object, e As System.EventArgs) Handles TM_Sch_Edit.Click
        TBtn_Sch_Edit_Click(sender, e)
    End Sub

    Private Sub TM_Sch_Delete_Click(sender As Object, e As System.EventArgs) Handles TM_Sch_Delete.Click
        TBtn_Sch_Delete_Click(sender, e)
    End Sub

    Private Sub TM_Sch_Selectall_Click(sender As Object, e As System.EventArgs) Handles TM_Sch_Selectall.Click
        DGridSchedule.SelectAll()
    End Sub

    Private Sub TM_Sch_New_Click(sender As Object, e As System.EventArgs) Handles TM_Sch_New.Click
        TM_ComposeSchedule_Click(sender, e)
    End Sub

#End Region

    ''' <summary>
    ''' Mails Subject and Body to PrgOption.Email_Myemaillist with the mail settings, as the test
    ''' mail of FrmEmailSetting does, on a pool thread so the window does not wait; a failure is
    ''' only written to the debug output.
    ''' </summary>
    Public Sub SendEmailToMyList(ByVal Subject As String, ByVal Body As String)
        ' The recipient list is read on the calling thread, before the background task starts.
        Dim RecList As String() = PrgOption.Email_Myemaillist.ToArray
        Task.Run(Sub()
                     Try
                         FrmEmailSetting.SendMail(PrgOption.Email_SMTPserver, PrgOption.Email_Port, PrgOption.Email_FromAddress, PrgOption.Email_SenderName, PrgOption.Email_Auth, PrgOption.Email_Username, PrgOption.Email_Pwd, RecList, Subject, Body)
                     Catch ex As Exception
                         Debug.WriteLine("Send email failed: " & ex.Message)
                     End Try
                 End Sub)
    End Sub

    Public Enum PhoneStatus
        Stoped = 0
        Active = 1
        ErrInfo = 2
    End Enum

    Public Delegate Sub Deg_ReceivedSMS(ByVal FromNO As String, ByVal Msg As String, EncodingName As String, ByVal Comportname As String)
    Public Delegate Sub Deg_SendFailed(ByVal smsPck As RequestPck)
    Public Delegate Sub Deg_SendSuccess(ByVal sms As RequestPck)
    Public Delegate Sub Deg_ComportInvalid(ByVal ComportName As String, ByVal errMsg As String)
    Public Delegate Sub Deg_PhonConStateChange(ByVal ComportName As String, ByVal errMsg As String, ByVal ConStat As Boolean)
    Public Delegate Sub Deg_ComingCall(ByVal FromNo As String, dev As GSMDevice)
    Public Delegate Sub Deg_BanlanceChanged(ByVal Ban As Double)
    Public Delegate Sub Deg_ProcessPars(ByVal pList As String())

    ''' <summary>
    ''' The last two delegates have the same signatures as the grid's RowsAdded and RowEnter
    ''' handlers above.
    ''' </summary>
    Public Delegate Sub Deg_SchUpdate(ByVal msg As OutGoingSMS)
    Public Delegate Sub Deg_SchUpdate_RowAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
    Public Delegate Sub Deg_SchUpdate_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

End Class

''' <summary>
''' Holds one auto-reply rule: an ID, its keywords and the reply text.
''' </summary>
Public Class AutoReplyMeesage
    Public Property ID As String
    Public Property Keywords As String
    Public Property Reply As String
End Class

''' <summary>
''' The in-memory state of one schedule that ProecssOneRecord tests. This file fills SenderID from
''' the options value and never sets Opts.
''' </summary>
Public Class ScheduleRecord
    Public Property ID As String
    Public Property SenderID As String
    Public Property ToGroup As String
    Public Property ToCont As String
    Public Property Subject As String
    Public Property Msg As String
    Public Property Opts As String
    Public Property schOptions As String
    ''' <summary>
    ''' The 1900 default is the never-run marker tested in ProecssOneRecord and set again by
    ''' SaveScheduleItem.
    ''' </summary>
    Public Property LastRunTime As DateTime = New DateTime(1900, 1, 1, 1, 1, 1)
End Class
