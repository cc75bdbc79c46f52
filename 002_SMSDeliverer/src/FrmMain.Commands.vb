' Handles the main form's commands for the Inbox, Outbox, Sent and Draft grids, the folder menus
' and panels, and the auto-reply rule table. Toolbar buttons do the work, and most context and
' main menu items just call the matching button handler. Grid deletions and resends run under the
' folder's lock object, and each deletion removes the database record before the grid row. The
' count of unread inbox messages lives in the Tag of the tree's "inbox" node and drives that
' node's caption. Auto-reply rules are edited in a bound grid, checked by RowChanged, and saved by
' rebuilding the keyword dictionary from the grid before the database is updated.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Management

Imports GSMModem
Imports System.IO
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Security

Imports GSMEnDecoder
Imports SMSDeliverer.Modpublic.Message

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "EventHandler"
    ''' <summary>
    ''' The inbox node's Tag is the unread count, which is raised in DGridInbox_RowsAdded and
    ''' lowered here only when an "unread" row is removed while the count is above zero.
    ''' </summary>
    Private Sub TBtn_In_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_In_Delete.Click
        If DGridInbox.SelectedRows.Count > 0 Then
            If MessageBox.Show("Delete selected items?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                SyncLock LockInBox
                    For Each row As DataGridViewRow In DGridInbox.SelectedRows
                        If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then
                            If row.Cells("read").Value = "unread" Then
                                ' When the count drops to zero, the caption falls back to the
                                ' total. RowCount is read before the row is removed below, so
                                ' subtracting one leaves out the row being deleted.
                                Treefolder.Nodes(0).Nodes("inbox").Tag -= 1
                                If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then
                                    Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & Treefolder.Nodes(0).Nodes("inbox").Tag.ToString & " new)"
                                Else
                                    Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & (DGridInbox.RowCount - 1).ToString & ")"
                                End If
                            End If
                        Else
                            ' With no unread messages left, the caption shows the total and drops
                            ' the number once that total would be zero.
                            If DGridInbox.RowCount > 1 Then
                                Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & (DGridInbox.RowCount - 1).ToString & ")"
                            Else
                                Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox"
                            End If
                        End If
                        ' The id is read and the record deleted before the row leaves the grid,
                        ' because the row's cells are read here.
                        DelInbox_Db(row.Cells("inid").Value)
                        DGridInbox.Rows.Remove(row)
                    Next
                End SyncLock
            End If
        End If
    End Sub
    Private Sub TM_In_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_In_Forward.Click
        Call TBtn_In_Forwards_Click(sender, e)
    End Sub
    Private Sub TM_In_Reply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_In_Reply.Click
        Call TBtn_In_Reply_Click(sender, e)
    End Sub
    Private Sub TM_In_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_In_Delete.Click
        Call TBtn_In_Delete_Click(sender, e)
    End Sub
    Private Sub TM_In_SelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_In_SelAll.Click
        DGridInbox.SelectAll()
    End Sub

    ''' <summary>
    ''' Only the first selected row is forwarded. Its subject and text prefill a new compose window,
    ''' and both recipient arguments are empty.
    ''' </summary>
    Private Sub TBtn_Out_Forwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Out_Forwards.Click
        If DGridOutbox.SelectedRows.Count > 0 Then
            Dim subject, message As String
            subject = DGridOutbox.SelectedRows(0).Cells("outsubject").Value
            message = DGridOutbox.SelectedRows(0).Cells("outmessage").Value
            Dim newsms As New FrmNewSMS(subject, message, "", "")
            newsms.Show()
        End If
    End Sub
    Private Sub TBtn_Out_Resent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Out_Resent.Click
        SyncLock LockOutBox
            If DGridOutbox.SelectedRows.Count > 0 Then
                For Each row As DataGridViewRow In DGridOutbox.SelectedRows
                    ' Only rows whose status contains "fail" are reset to blank and sent again
                    ' under their own id. Rows with any other status are left untouched.
                    If row.Cells("outstatus").Value.ToString.IndexOf("fail") >= 0 Then
                        ' Clearing the status before queueing means a second press does not queue
                        ' the row again until a later failure sets "fail" once more.
                        row.Cells("outstatus").Value = ""
                        Dim smsout As New OutGoingSMS
                        With smsout
                            ' The outbox id is reused, so the resend replaces this entry rather
                            ' than adding another. The number comes from the Tag of the "outfrom"
                            ' cell, and the name is looked up again from it.
                            .ID = row.Cells("outid").Value
                            .DestName = LocalDB.AllContacts.GetContNamebyPhoneNo(row.Cells("outfrom").Tag)
                            .DestNo = row.Cells("outfrom").Tag
                            .Subject = row.Cells("outsubject").Value
                            .SenderId = row.Cells("outoption").Value
                            .SMSData = row.Cells("outmessage").Value
                        End With
                        AddOutSMSToOutBox(smsout)
                    End If
                Next
            End If
        End SyncLock
    End Sub
    Private Sub TBtn_Out_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Out_Delete.Click
        If DGridOutbox.SelectedRows.Count > 0 Then
            If MessageBox.Show("Delete selected items?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                SyncLock LockOutBox
                    For Each row As DataGridViewRow In DGridOutbox.SelectedRows
                        DelOutbox_Db(row.Cells("outid").Value)
                        DGridOutbox.Rows.Remove(row)
                    Next
                End SyncLock
            End If
        End If
    End Sub
    Private Sub TM_Out_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Out_Forward.Click
        Call TBtn_Out_Forwards_Click(sender, e)
    End Sub
    Private Sub TM_Out_Resend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Out_Resend.Click
        Call TBtn_Out_Resent_Click(sender, e)
    End Sub
    Private Sub TM_Out_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Out_Delete.Click
        Call TBtn_Out_Delete_Click(sender, e)
    End Sub
    Private Sub TM_Out_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Out_SelectAll.Click
        DGridOutbox.SelectAll()
    End Sub

    ''' <summary>
    ''' Only the first selected sent message is forwarded, and only its text is passed on.
    ''' </summary>
    Private Sub TBtn_Sent_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Sent_Forward.Click
        If DGridSent.SelectedRows.Count > 0 Then
            Dim newsms As New FrmNewSMS(DGridSent.SelectedRows(0).Cells("sentmessage").Value, "", False)
            newsms.Show()
        End If
    End Sub
    Private Sub TBtn_Sent_Resent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Sent_Resent.Click
        If DGridSent.SelectedRows.Count > 0 Then
            SyncLock LockSentBox
                Try
                    ' Each selected row is queued as a new outgoing message with no ID or subject
                    ' set. If one row throws, the loop stops at that row, the exception is
                    ' discarded, and rows already queued stay queued.
                    For Each row As DataGridViewRow In DGridSent.SelectedRows
                        Dim smsout As New OutGoingSMS
                        With smsout
                            ' The "sentfrom" cell shows the name, and its Tag holds the number.
                            .DestName = LocalDB.AllContacts.GetContNamebyPhoneNo(row.Cells("sentfrom").Tag)
                            .DestNo = row.Cells("sentfrom").Tag
                            .SenderId = row.Cells("SentOption").Value
                            .SMSData = row.Cells("sentmessage").Value
                        End With
                        AddOutSMSToOutBox(smsout)
                    Next
                Catch ex As Exception

                End Try
            End SyncLock
        End If
    End Sub
    Private Sub TBtn_Sent_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_Sent_Delete.Click
        If DGridSent.SelectedRows.Count > 0 Then
            If MessageBox.Show("Delete selected items?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                SyncLock LockSentBox
                    For Each row As DataGridViewRow In DGridSent.SelectedRows
                        ' The database record is deleted before the row is removed. The id column
                        ' is read under the name "sendid".
                        DelSentBox_Db(row.Cells("sendid").Value)
                        DGridSent.Rows.Remove(row)
                    Next
                End SyncLock
            End If
        End If
    End Sub
    Private Sub TM_Sent_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Sent_Forward.Click
        Call TBtn_Sent_Forward_Click(sender, e)
    End Sub
    Private Sub TM_Sent_Resend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Sent_Resend.Click
        Call TBtn_Sent_Resent_Click(sender, e)
    End Sub
    Private Sub TM_Sent_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Sent_Delete.Click
        Call TBtn_Sent_Delete_Click(sender, e)
    End Sub
    Private Sub TM_Sent_Selectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Sent_Selectall.Click
        DGridSent.SelectAll()
    End Sub

    ''' <summary>
    ''' Raises the unread count in the inbox node's Tag for an unread row at e.RowIndex, and shows
    ''' it in the caption while it is above zero. When the count is zero the caption is left as it
    ''' was.
    ''' </summary>
    Private Sub DGridInbox_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        ' Only the row at e.RowIndex is checked. For example, an unread row added when Tag is 2
        ' makes Tag 3 and the caption "Inbox (3 new)".
        If DGridInbox.Rows(e.RowIndex).Cells("read").Value = "unread" Then
            Treefolder.Nodes(0).Nodes("inbox").Tag += 1
        End If
        If Treefolder.Nodes(0).Nodes("inbox").Tag > 0 Then
            Treefolder.Nodes(0).Nodes("inbox").Text = "Inbox (" & Treefolder.Nodes(0).Nodes("inbox").Tag.ToString & " new)"
        End If
    End Sub

    Private Sub TBtn_AutoRelyEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtn_AutoRelyEnable.Click
        ' The button's Checked state is the enabled flag, so its caption and image name the
        ' opposite action, the one the next click will take.
        If TBtn_AutoRelyEnable.Checked = True Then
            TBtn_AutoRelyEnable.Text = "Disable"
            TBtn_AutoRelyEnable.Image = My.Resources.disable
            My.Settings.Chk_RP_Enabled = True
        Else
            TBtn_AutoRelyEnable.Text = "Enable"
            TBtn_AutoRelyEnable.Image = My.Resources.enable
            My.Settings.Chk_RP_Enabled = False
        End If
        ' The setting is saved first, and then copied into PrgOption so that auto-reply picks up
        ' the change without a restart.
        My.Settings.Save()
        PrgOption.RP_AutoEnable = My.Settings.Chk_RP_Enabled
    End Sub
    Private Sub TbtnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbtnReport.Click
        FrmReport.Show()
    End Sub
    Private Sub TBtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtnExit.Click
        Me.Close()
    End Sub
    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Closing the folder panel lets the contacts panel fill the left side. The left container
    ''' stays visible only while one of the two panel menu items is still checked.
    ''' </summary>
    Private Sub BtnCloseFloder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCloseFloder.Click
        PelFolder.Visible = False
        LocalFolderToolStripMenuItem.Checked = False
        PelContacts.Dock = DockStyle.Fill
        If LocalFolderToolStripMenuItem.Checked = False And SelectedPhonesToolStripMenuItem.Checked = False Then
            PelLeft.Visible = False
        Else
            PelLeft.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Hiding the contacts panel leaves the folder panel as it is. The left container hides once
    ''' both menu items are unchecked.
    ''' </summary>
    Private Sub BtnCloseContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCloseContacts.Click
        PelContacts.Visible = False
        SelectedPhonesToolStripMenuItem.Checked = False
        If LocalFolderToolStripMenuItem.Checked = False And SelectedPhonesToolStripMenuItem.Checked = False Then
            PelLeft.Visible = False
        Else
            PelLeft.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' While the folder panel is shown, contacts are docked at the bottom beneath it. Otherwise
    ''' they fill the left container.
    ''' </summary>
    Private Sub LocalFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalFolderToolStripMenuItem.Click
        If LocalFolderToolStripMenuItem.Checked = True Then
            PelContacts.Dock = DockStyle.Bottom
        Else
            PelContacts.Dock = DockStyle.Fill
        End If
        PelFolder.Visible = LocalFolderToolStripMenuItem.Checked
        If LocalFolderToolStripMenuItem.Checked = False And SelectedPhonesToolStripMenuItem.Checked = False Then
            PelLeft.Visible = False
        Else
            PelLeft.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The menu item's Checked state drives the contacts panel directly. The same visibility rule
    ''' for the left container is kept in all four panel handlers.
    ''' </summary>
    Private Sub SelectedPhonesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedPhonesToolStripMenuItem.Click
        PelContacts.Visible = SelectedPhonesToolStripMenuItem.Checked
        If LocalFolderToolStripMenuItem.Checked = False And SelectedPhonesToolStripMenuItem.Checked = False Then
            PelLeft.Visible = False
        Else
            PelLeft.Visible = True
        End If
    End Sub
    Private Sub ImportContactsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportContactsToolStripMenuItem.Click
        Dim Importwizard As New FrmContImportWizard
        Importwizard.Show()
    End Sub
    Private Sub ExportContactsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportContactsToolStripMenuItem.Click
        Dim ExportWizard As New FrmContExportWizard
        ExportWizard.Show()
    End Sub
    Private Sub ComposeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComposeToolStripMenuItem.Click
        Call TBtncompose_ButtonClick(sender, e)
    End Sub
    Private Sub ComposeScheduleSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComposeScheduleSMSToolStripMenuItem.Click
        Call TM_ComposeSchedule_Click(sender, e)
    End Sub
    ''' <summary>
    ''' One handler serves all folder menu items and tells them apart by name. The node indexes 0 to
    ''' 4 must match the order of folders under the first tree node; the Outbox node comes last.
    ''' </summary>
    Private Sub TM_Inbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Inbox.Click, TM_Outbox.Click, TM_Sent.Click, TM_Draft.Click, TM_Schedule.Click, TM_AutoReply.Click
        Dim TS As ToolStripMenuItem
        ' Only the menu items listed in Handles reach this handler, so the cast to
        ' ToolStripMenuItem holds for each of them.
        TS = sender
        Select Case TS.Name
            Case TM_Inbox.Name
                TabControl1.SelectedTab = TabInbox
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes(0)
            Case TM_Outbox.Name
                TabControl1.SelectedTab = TabOutbox
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes("Outbox")
            Case TM_Sent.Name

                TabControl1.SelectedTab = TabSentbox
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes(1)
            Case TM_Draft.Name

                TabControl1.SelectedTab = TabDraft
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes(2)
            Case TM_Schedule.Name

                TabControl1.SelectedTab = TabSchedule
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes(3)
            Case TM_AutoReply.Name

                TabControl1.SelectedTab = TabAutoReply
                Treefolder.SelectedNode = Treefolder.Nodes(0).Nodes(4)
        End Select
        Treefolder.Focus()
    End Sub
    Private Sub TM_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Start.Click
        Call TBtnStart_Click(sender, e)
    End Sub
    Private Sub TM_Phone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Phone.Click
        Call TBtnPhoneInfo_Click(sender, e)
    End Sub
    Private Sub TM_Options_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM_Options.Click
        Call TBtnOption_Click(sender, e)
    End Sub
    Private Sub OnLineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnLineHelpToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://fennefen.net/desktop_help.php")
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Call TBtnExit_Click(sender, e)
    End Sub
    Private Sub CommandLineManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLineManualToolStripMenuItem.Click
        ' The manual is written from the embedded resource only when no file exists, so an
        ' existing copy is kept. It is then opened with the shell's default program for .txt
        ' files.
        If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smsdeliverer command line manual.txt") = False Then
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smsdeliverer command line manual.txt", My.Resources.smsdeliverer_commandline_manual, False)
        End If
        System.Diagnostics.Process.Start(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smsdeliverer command line manual.txt")
    End Sub
    Private Sub ToolTxtARSendID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTxtARSendID.TextChanged
        ' The setting is saved on every keystroke, so the stored sender ID always matches the text
        ' box.
        My.Settings.AutoReplySenderID = ToolTxtARSendID.Text
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Gives the new row a fresh GUID id and empty keywords and reply as the columns' defaults; the
    ''' BindingSource then adds it through the view's AddNew (Mono's adds a row handed back in
    ''' e.NewObject to the view once more, and the view refuses it). The empty fields are then
    ''' flagged by RowChanged until filled.
    ''' </summary>
    Private Sub AutoreplyBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles AutoreplyBindingSource.AddingNew
        ' Validate commits any pending cell edit before the new row is created, so RowChanged sees
        ' the finished previous row first.
        Me.Validate()
        Dim AutoRlyTable As DataTable = CType(AutoreplyBindingSource.List, DataView).Table
        ' A new GUID is set as the default on each call, so every added row gets its own id.
        ' Without this, all new rows would share one id.
        AutoRlyTable.Columns("id").DefaultValue = Guid.NewGuid.ToString
        AutoRlyTable.Columns("keywords").DefaultValue = ""
        AutoRlyTable.Columns("reply").DefaultValue = ""
        AutoreplyBindingSource.MoveLast()
    End Sub
    Private Sub BindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorSaveItem.Click
        ' The grid edit and then the binding source edit are ended, so the current row's values
        ' reach the table and RowChanged sets its error text before the check below.
        Me.Invalidate()
        DGridAutoreply.EndEdit()
        AutoreplyBindingSource.EndEdit()
        Dim error_exist As Boolean = False
        Try
            ' Any row with error text stops the save. The thrown exception is reported by the same
            ' MsgBox as a database failure.
            For i As Integer = 0 To DGridAutoreply.Rows.Count - 1
                If DGridAutoreply.Rows(i).ErrorText <> "" Then
                    error_exist = True
                    Exit For
                End If
            Next
            If error_exist = True Then
                Throw New Exception("Please fix error!")
            End If
            ' The in-memory keyword dictionary is rebuilt from the grid before the table is
            ' written, so a failed database update still leaves the new rules active in memory.
            UpdateRutoReplyList()
            LocalDB.UpdateAutoReply()
            MessageBox.Show("Save success!", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the rules ordered by keywords into AutoReplyList without clearing it first. Each
    ''' rule's keywords are split on ';', and each lowercased word becomes a key pointing to that
    ''' rule.
    ''' </summary>
    Private Sub FillAutoReplyList()
        Dim sql As String = "select id,keywords,reply from autoreply order by keywords"
        Dim dr As IDataReader
        ' A failed query is shown, and the form loads on without the rules.
        Try
            dr = LocalDB.LocalDbHelper.ExecuteReader(sql, Nothing)
        Catch ex As Exception
            MsgBox("Load auto reply error." & ex.Message)
            Return
        End Try
        While dr.Read
            Dim id As String = dr.GetString(0)
            Dim keywords As String = dr.GetString(1)
            Dim reply As String = dr.GetString(2)
            ' For example, keywords "Hi;;Hello" yield the keys "hi" and "hello". Empty pieces are
            ' dropped. Each key gets its own AutoReplyMeesage carrying the full, unsplit keyword
            ' string.
            Dim words As String() = keywords.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim auto As AutoReplyMeesage
            For i As Integer = 0 To words.Length - 1
                auto = New AutoReplyMeesage
                With auto
                    .ID = id
                    .Keywords = keywords
                    .Reply = reply
                End With
                ' When a word occurs in more than one rule, the rule read last wins. With the
                ' query's ordering, that is the rule whose keywords sort later.
                If Not AutoReplyList.ContainsKey(words(i).ToLower) Then
                    AutoReplyList.Add(words(i).ToLower, auto)
                Else
                    AutoReplyList(words(i).ToLower) = auto
                End If
            Next
        End While
        ' The reader is closed only after the loop runs to the end, so an exception inside the
        ' loop leaves it open.
        dr.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds AutoReplyList from the grid with the same split, lowercase and last-wins rules as
    ''' FillAutoReplyList. Looping to the binding source's count leaves out any extra trailing grid
    ''' row.
    ''' </summary>
    Private Sub UpdateRutoReplyList()
        AutoReplyList.Clear()
        For i As Integer = 0 To AutoreplyBindingSource.Count - 1
            Dim id As String = DGridAutoreply.Rows(i).Cells("ID").Value
            Dim keywords As String = DGridAutoreply.Rows(i).Cells("keywords").Value
            Dim reply As String = DGridAutoreply.Rows(i).Cells("reply").Value
            Dim words As String() = keywords.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim auto As AutoReplyMeesage
            For j As Integer = 0 To words.Length - 1
                auto = New AutoReplyMeesage
                With auto
                    .ID = id
                    .Keywords = keywords
                    .Reply = reply
                End With
                If Not AutoReplyList.ContainsKey(words(j).ToLower) Then
                    AutoReplyList.Add(words(j).ToLower, auto)
                Else
                    AutoReplyList(words(j).ToLower) = auto
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads the Auto Reply grid's rows again from the view, keeping their error texts.
    ''' </summary>
    Private Sub ResetAutoreplyRows()
        ' Error texts are kept by row index, because ResetBindings rebuilds the grid rows and
        ' drops them. This relies on the rows keeping their order through the reset.
        Dim Errors As New List(Of String)
        For i As Integer = 0 To AutoreplyBindingSource.Count - 1
            Errors.Add(DGridAutoreply.Rows(i).ErrorText)
        Next
        AutoreplyBindingSource.ResetBindings(False)
        For i As Integer = 0 To Errors.Count - 1
            DGridAutoreply.Rows(i).ErrorText = Errors(i)
        Next
    End Sub
    Private Sub RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ' The view tells of a new row twice, when it is added and when it is committed; Mono's grid
        ' adds a second, empty row at its end for the second. Only the view's rows are read here;
        ' the grid's are read again from the view once it has finished moving its current cell.
        If DGridAutoreply.Rows.Count > AutoreplyBindingSource.Count Then BeginInvoke(New MethodInvoker(AddressOf ResetAutoreplyRows))
        ' Rows that are not yet in the table are skipped. Validation runs once a row is committed.
        If e.Row.RowState = Data.DataRowState.Detached Then
            Exit Sub
        End If
        ' Column 1 is keywords and column 2 is reply. The error is put on the grid's current row,
        ' which is taken to be the row being edited.
        If e.Row(1).ToString = "" Then
            DGridAutoreply.CurrentRow.ErrorText = "Can not be empty"
            Exit Sub
        End If
        If e.Row(2).ToString = "" Then
            DGridAutoreply.CurrentRow.ErrorText = "Can not be empty"
            Exit Sub
        End If

        ' Duplicates are found by comparing whole keyword strings, ignoring case, so "a;b" and
        ' "b;a" do not count as duplicates of each other.
        Dim Keywords As String = e.Row(1).ToString.ToLower
        Dim count As Integer = 0
        ' The first match keeps a clear error, and each later match is flagged. Example: with rows
        ' "a;b", "A;B", "c" and an edited row "a;b", row 0 is cleared, row 1 is flagged, and row 2
        ' is cleared. Every row that is not flagged has its error text cleared here, including an
        ' empty-field error set earlier on another row.
        For i As Integer = 0 To AutoreplyBindingSource.Count - 1
            If Keywords = DGridAutoreply.Rows(i).Cells(1).Value.ToString.ToLower Then
                count += 1
                If count > 1 Then
                    DGridAutoreply.Rows(i).ErrorText = "Dulplicate keywords"
                    Continue For
                End If
            End If
            DGridAutoreply.Rows(i).ErrorText = ""
        Next

    End Sub
#End Region
    ''' <summary>
    ''' Removes the first draft whose id matches, deleting its record before the row. Exit For ends
    ''' the loop right after the removal, and an unknown ID changes nothing.
    ''' </summary>
    Public Sub RemoveDraftRow(ByVal ID As String)
        For Each row As DataGridViewRow In DGridDraft.Rows
            If row.Cells("draftid").Value = ID Then
                DelDratBox(row.Cells("draftid").Value)
                DGridDraft.Rows.Remove(row)
                Exit For
            End If
        Next
    End Sub
    Public Sub AddOutSMSToDraftBox(ByVal ID As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal optStr As String)
        Dim row As New DataGridViewRow
        ' One timestamp is used for both the database record and the grid's display text, so the
        ' two agree to the second.
        Dim currentdatetime As DateTime = Now
        SaveDraftBox_Db(ID, ToGroup, ToContact, Subject, Msg, currentdatetime, optStr)
        ' The cell values are given in the same order as DGridDraft's columns: id, group, contact,
        ' subject, message, time, option. For example, the time is shown as "yyyy-MM-dd HH:mm:ss".
        row.CreateCells(DGridDraft, ID, ToGroup, ToContact, Subject, Msg, Format(currentdatetime, "yyyy-MM-dd HH:mm:ss"), optStr)
        DGridDraft.Rows.Add(row)
    End Sub

End Class
