' Persists an SMS program's inbox, outbox, sent, draft and schedule records to an Access database
' through OleDb, and reads them back for reports. Each insert, update and delete method only
' builds a parameterised SQL text and its parameter array, wraps them in a OneSaveItem and appends
' it, under a lock, to a shared pending list. Nothing reaches the database until Save takes a
' snapshot of that list, clears it and passes the whole batch to the helper's ExecuteNonQuery
' through SaveToDb. The Get query methods run at once through the same helper, so they see only
' writes that an earlier Save has already flushed. The autoreply table is handled separately by a
' DataAdapter and a DataSet that live as long as the object: GetAutoReplyDs fills them and
' UpdateAutoReply writes edited rows back.
Imports System.Data.OleDb

Public Class Access_DataSaver
    Implements DataSaver

    ''' <summary>
    ''' Pending writes, kept in the order they were queued. The same list object is the lock taken
    ''' by every enqueuing method, by Save and by the retry path in SaveToDb, so no item can be
    ''' added between Save's copy and its Clear and then be lost.
    ''' </summary>
    Dim SaveInSMSList As New List(Of OneSaveItem)

    ''' <summary>
    ''' Runs the queued batches and the report queries. It is exposed through LocalDbHelper, which
    ''' SaveToDb and the Get methods call.
    ''' </summary>
    Private _AccessHelper As Access_Helper
    Private _Allcontacts As New AllContacts_Access
    ''' <summary>
    ''' The adapter and the DataSet for autoreply live as long as this object, so the rows that
    ''' GetAutoReplyDs fills and a caller edits are the same rows that UpdateAutoReply sends back.
    ''' </summary>
    Private _ad As OleDbDataAdapter
    Private _ds As New DataSet

    ''' <summary>
    ''' One connection string feeds both the helper used for queued SQL and the autoreply adapter,
    ''' so both work against the same database.
    ''' </summary>
    Public Sub New(ByVal ConStr As String)
        _AccessHelper = New Access_Helper(ConStr)
        _ad = New OleDbDataAdapter("select * from autoreply", ConStr)
        ' The builder is only held in a local variable. Because it is attached to _ad, it supplies
        ' the insert, update and delete commands that the Update call in UpdateAutoReply needs,
        ' since the adapter itself was given only a select.
        Dim cb As New OleDbCommandBuilder(_ad)
        ' Fill then gives the table autoreply's primary key, so that a second fill refreshes rows.
        _ad.MissingSchemaAction = MissingSchemaAction.AddWithKey
    End Sub

    ''' <summary>
    ''' Fills into the same DataSet on every call and returns that one instance, so all callers
    ''' share it. With the key added in the constructor, a repeated fill refreshes existing rows
    ''' rather than appending copies.
    ''' </summary>
    Public Function GetAutoReplyDs() As DataSet Implements DataSaver.GetAutoReplyDs
        _ad.Fill(_ds, "autoreply")
        Return _ds
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of the shared autoreply table at once, outside
    ''' the pending queue. GetAutoReplyDs must have run first, because the adapter's Update throws
    ''' when the DataSet has no table named autoreply.
    ''' </summary>
    Public Sub UpdateAutoReply() Implements DataSaver.UpdateAutoReply
        _ad.Update(_ds, "autoreply")
    End Sub

#Region "重载函数"
    ''' <summary>
    ''' Returns the Access helper typed as DBHelper. SaveToDb and every query below run their SQL
    ''' through this property.
    ''' </summary>
    Public ReadOnly Property LocalDbHelper() As DBHelper Implements DataSaver.LocalDbHelper
        Get
            Return _AccessHelper
        End Get
    End Property

    Public ReadOnly Property AllContacts() As InterContacts Implements DataSaver.AllContacts
        Get
            Return _Allcontacts
        End Get
    End Property

    Public Function TestConnect() As Boolean Implements DataSaver.TestConnect
        Return True
    End Function

    Public Function InitDatabase(ByVal SQLStr As String) As Boolean Implements DataSaver.InitDatabase
        Try
            Return True
        Catch ex As Exception
        End Try
    End Function

#Region "SaveInBox"
    ''' <summary>
    ''' Queues an insert of one received message instead of running it. A failure caught here can
    ''' come only from building the parameters; database errors appear later, when Save flushes the
    ''' queue.
    ''' </summary>
    Public Sub SaveInBox_Db(ByVal ReadStat As String, ByVal EncodingName As String, ByVal FromNo As String, ByVal Msg As String, ByVal RecTime As Date, ByVal FromCom As String, ByVal ID As String) Implements DataSaver.SaveInBox_Db
        Dim cmdString As String
        Dim par(6) As OleDbParameter

        Try

            ' OleDb binds parameters by position, not by name, so par must hold them in the same
            ' order as the placeholders: id, readstat, encodingname, fromno, message, rectime,
            ' fromcomport.
            cmdString = "insert into inbox (id,readstat,encodingname,fromno,message,rectime,fromcomport) values(@id,@readstat,@encodingname,@fromno,@message,@rectime,@fromcomport)"

            par(0) = New OleDbParameter("@id", ID)
            par(1) = New OleDbParameter("@readstat", ReadStat)
            par(2) = New OleDbParameter("@encodingname", EncodingName)
            par(3) = New OleDbParameter("@fromno", FromNo)
            par(4) = New OleDbParameter("@message", Msg)

            ' Passing OleDbType.Date selects the name-and-type constructor, so the value is set
            ' afterwards and bound as a date rather than having its type inferred.
            par(5) = New OleDbParameter("@rectime", OleDbType.Date)
            par(5).Value = RecTime

            par(6) = New OleDbParameter("@fromcomport", FromCom)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            ' Added under the lock that Save uses for its snapshot, so this item either joins the
            ' current batch or waits for the next one.
            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Save inbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "ChangeInboxStat"
    ''' <summary>
    ''' Queues setting one inbox row's readstat to the fixed text value whatever its current state.
    ''' An id that matches no row updates nothing.
    ''' </summary>
    Public Sub ChangeInboxStat_Db(ByVal MsgId As String) Implements DataSaver.ChangeInboxStat_Db
        Dim cmdString As String
        Dim par(0) As OleDbParameter

        Try

            cmdString = "update inbox set readstat='read' where id=@id"

            par(0) = New OleDbParameter("@id", MsgId)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Change inbox status error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "DelInbox"
    Public Sub DelInbox_Db(ByVal MsgId As String) Implements DataSaver.DelInbox_Db
        Dim cmdString As String
        Dim par(0) As OleDbParameter

        Try

            ' Access SQL accepts the asterisk in a delete. Only rows whose id equals MsgId are
            ' removed, and an unknown id removes nothing.
            cmdString = "delete * from inbox  where id=@id"

            par(0) = New OleDbParameter("@id", MsgId)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Delete inbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "SaveOutBox"
    ''' <summary>
    ''' Queues a new outbox row. The array is declared as IDataParameter but filled with OleDb
    ''' parameters, and it is stored in the queue like the others.
    ''' </summary>
    Public Sub SaveOutBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Status As String, ByVal pOption As String) Implements DataSaver.SaveOutBox_Db
        Dim cmdString As String
        Dim par(6) As IDataParameter

        Try

            cmdString = "insert into outbox (id,tono,subject,message,createtime,status,options) values(@id,@to,@subject,@message,@createtime,@status,@options)"
            par(0) = New OleDbParameter("@id", id)
            par(1) = New OleDbParameter("@to", pTo)
            par(2) = New OleDbParameter("@subject", subject)
            par(3) = New OleDbParameter("@message", Msg)
            par(4) = New OleDbParameter("@createtime", OleDbType.Date)
            par(4).Value = CreateTime
            par(5) = New OleDbParameter("@status", Status)
            par(6) = New OleDbParameter("@options", pOption)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Save outbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "ChangeOutbox"
    ''' <summary>
    ''' Msg is written into status. The order in par follows the SQL text, status then id; because
    ''' OleDb ignores the parameter names, swapping them would bind the id to status and match the
    ''' wrong row.
    ''' </summary>
    Public Sub ChangeOutboxStat_Db(ByVal MsgId As String, ByVal Msg As String) Implements DataSaver.ChangeOutboxStat_Db
        Dim cmdString As String
        Dim par(1) As OleDbParameter

        cmdString = "update outbox set status=@status where id=@id"

        par(0) = New OleDbParameter("@status", Msg)
        par(1) = New OleDbParameter("@id", MsgId)

        Try

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Change outbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "DelOutbox"
    ''' <summary>
    ''' Queues the removal of one outbox row by id. The declarations sit inside the Try here, which
    ''' does not change what is queued.
    ''' </summary>
    Public Sub DelOutbox_Db(ByVal Id As String) Implements DataSaver.DelOutbox_Db
        Try

            Dim par(0) As OleDbParameter
            Dim cmdString As String

            cmdString = "delete * from outbox  where id=@id"

            par(0) = New OleDbParameter("@id", Id)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Delete outboxc error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "SaveSentBox"
    ''' <summary>
    ''' Queues one sent row with ten values. The parameter order must match the ten placeholders in
    ''' the column list, ending with msg_id, billcredit and seq_id.
    ''' </summary>
    Public Sub SaveSentBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal SendTime As Date, ByVal Status As String, ByVal pOption As String, ByVal Msg_id As String, ByVal BillCredit As String, ByVal SeqId As String) Implements DataSaver.SaveSentBox_Db
        Dim cmdString As String
        Dim par(9) As OleDbParameter

        Try

            cmdString = "insert into sent (id,tono,subject,message,sendtime,status,options,msg_id,billcredit,seq_id) values(@id,@to,@subject,@message,@sendtime,@status,@options,@msgid,@billcredit,@seqid)"

            par(0) = New OleDbParameter("@id", id)
            par(1) = New OleDbParameter("@to", pTo)
            par(2) = New OleDbParameter("@subject", subject)
            par(3) = New OleDbParameter("@message", Msg)

            par(4) = New OleDbParameter("@sendtime", OleDbType.Date)
            par(4).Value = SendTime

            ' Only Status is bound with an explicit fixed-length Char type of size 50; the other
            ' text values have their type inferred from the string.
            par(5) = New OleDbParameter("@status", OleDbType.Char, 50)
            par(5).Value = Status

            par(6) = New OleDbParameter("@options", pOption)
            par(7) = New OleDbParameter("@msgid", Msg_id)
            par(8) = New OleDbParameter("@billcredit", BillCredit)
            par(9) = New OleDbParameter("@seqid", SeqId)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Save sentbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "DelSentBox"
    Public Sub DelSentBox_Db(ByVal Msgid As String) Implements DataSaver.DelSentBox_Db
        Dim cmdString As String
        Dim par(0) As OleDbParameter

        Try

            cmdString = "delete * from sent  where id=@id"

            par(0) = New OleDbParameter("@id", Msgid)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Delete sentbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "SaveDraftBox"
    ''' <summary>
    ''' Queues a new draft with both a group target and a contact target, using seven parameters in
    ''' the same order as the seven placeholders.
    ''' </summary>
    Public Sub SaveDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String) Implements DataSaver.SaveDraftBox_Db
        Dim cmdString As String
        Dim par(6) As OleDbParameter

        Try

            cmdString = "insert into draft (id,togroup,tocontact,subject,message,createtime,options) values(@id,@togroup,@tocontact,@subject,@message,@createtime,@options)"

            par(0) = New OleDbParameter("@id", id)
            par(1) = New OleDbParameter("@togroup", ToGroup)
            par(2) = New OleDbParameter("@tocontact", ToContact)
            par(3) = New OleDbParameter("@subject", subject)
            par(4) = New OleDbParameter("@message", Msg)

            par(5) = New OleDbParameter("@createtime", OleDbType.Date)
            par(5).Value = CreateTime

            par(6) = New OleDbParameter("@options", Options)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Save draftbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "ChangeDraftBox"
    ''' <summary>
    ''' Rewrites every editable draft field but leaves createtime untouched. id comes last because
    ''' it is the last placeholder, in the where clause.
    ''' </summary>
    Public Sub ChangeDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String) Implements DataSaver.ChangeDraftBox_Db
        Dim cmdString As String
        Dim par(5) As OleDbParameter

        Try

            cmdString = "update  draft set togroup=@togroup,tocontact=@tocontact,subject=@subject,message=@message,options=@options where id=@id"

            par(0) = New OleDbParameter("@togroup", ToGroup)
            par(1) = New OleDbParameter("@tocontact", ToContact)
            par(2) = New OleDbParameter("@subject", subject)
            par(3) = New OleDbParameter("@message", Msg)
            par(4) = New OleDbParameter("@options", Options)
            par(5) = New OleDbParameter("@id", id)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Change draftbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "DelDraftBox"
    Public Sub DelDratBox(ByVal MsgId As String) Implements DataSaver.DelDratBox
        Dim cmdString As String
        Dim par(0) As OleDbParameter

        Try

            cmdString = "delete * from draft  where id=@id"

            par(0) = New OleDbParameter("@id", MsgId)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Delete draftbox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "SaveScheduleBox"
    ''' <summary>
    ''' Queues a scheduled message row together with its initial status. lastsendtime is not set
    ''' here; the shorter ChangeSchedule_Db overload writes it later.
    ''' </summary>
    Public Sub SaveSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String, ByVal Status As String) Implements DataSaver.SaveSchedule_Db
        Dim cmdString As String
        Dim par(9) As OleDbParameter

        Try

            cmdString = "insert into schedule (id,togroup,tocontact,subject,message,createtime,options,summary,schoptions,status) values(@id,@togroup,@tocontact,@subject, @message,@createtime,@options,@summary,@schoptions,@status)"

            par(0) = New OleDbParameter("@id", id)
            par(1) = New OleDbParameter("@togroup", ToGroup)
            par(2) = New OleDbParameter("@tocontact", ToContact)
            par(3) = New OleDbParameter("@subject", Subject)
            par(4) = New OleDbParameter("@message", Msg)

            par(5) = New OleDbParameter("@createtime", OleDbType.Date)
            par(5).Value = CreateTime

            par(6) = New OleDbParameter("@options", Options)
            par(7) = New OleDbParameter("@summary", Summary)
            par(8) = New OleDbParameter("@schoptions", Schoptions)
            par(9) = New OleDbParameter("@status", Status)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Save schedulebox error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "ChangeScheduleBox"
    ''' <summary>
    ''' Edits the content and schedule settings of one row. createtime, status and lastsendtime keep
    ''' their stored values.
    ''' </summary>
    Public Sub ChangeSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String) Implements DataSaver.ChangeSchedule_Db
        Dim cmdString As String
        Dim par(7) As OleDbParameter

        Try

            cmdString = "update  schedule set togroup=@togroup,tocontact=@tocontact,subject=@subject,message=@message,options=@options,summary=@summary,schoptions=@schoptions where id=@id"

            par(0) = New OleDbParameter("@togroup", ToGroup)
            par(1) = New OleDbParameter("@tocontact", ToContact)
            par(2) = New OleDbParameter("@subject", subject)
            par(3) = New OleDbParameter("@message", Msg)
            par(4) = New OleDbParameter("@options", Options)
            par(5) = New OleDbParameter("@summary", Summary)
            par(6) = New OleDbParameter("@schoptions", Schoptions)
            par(7) = New OleDbParameter("@id", id)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Change schedule box error." + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Records a send time for one schedule row. An empty Status, the default, updates only
    ''' lastsendtime using two parameters. Any other value also overwrites status, using three
    ''' parameters in the order lastsendtime, status, id.
    ''' </summary>
    Public Sub ChangeSchedule_Db(ByVal id As String, ByVal LastTime As Date, Optional ByVal Status As String = "") Implements DataSaver.ChangeSchedule_Db
        Dim cmdString As String

        Try

            Dim SaveItems As New OneSaveItem

            If Status <> "" Then
                Dim par1(2) As OleDbParameter
                cmdString = "update  schedule set lastsendtime=@lastsendtime,status=@status where id=@id"
                par1(0) = New OleDbParameter("@lastsendtime", OleDbType.Date)
                par1(0).Value = LastTime
                par1(1) = New OleDbParameter("@status", Status)
                par1(2) = New OleDbParameter("@id", id)
                SaveItems.cmdStr = cmdString
                SaveItems.pars = par1
            Else
                Dim par(1) As OleDbParameter
                cmdString = "update  schedule set lastsendtime=@lastsendtime where id=@id"
                par(0) = New OleDbParameter("@lastsendtime", OleDbType.Date)
                par(0).Value = LastTime
                par(1) = New OleDbParameter("@id", id)
                SaveItems.cmdStr = cmdString
                SaveItems.pars = par
            End If


            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Change schedule box error." + ex.Message)
        End Try
    End Sub
#End Region

#Region "DelScheduleBox"
    ''' <summary>
    ''' Queues the removal of one schedule row by id, through the same queue and lock as every other
    ''' write.
    ''' </summary>
    Public Sub DelScheduleBox(ByVal MsgId As String) Implements DataSaver.DelScheduleBox
        Dim cmdString As String
        Dim par(0) As OleDbParameter

        Try

            cmdString = "delete * from schedule  where id=@id"

            par(0) = New OleDbParameter("@id", MsgId)

            Dim SaveItems As New OneSaveItem
            SaveItems.cmdStr = cmdString
            SaveItems.pars = par

            SyncLock SaveInSMSList
                SaveInSMSList.Add(SaveItems)
            End SyncLock

        Catch ex As Exception
            MsgBox("Delete schedule error." + ex.Message)
        End Try
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' 得到需要保存的语句的数目
    ''' </summary>
    Public Function GetSaveItemsCount() As Integer Implements DataSaver.GetSaveItemsCount
        ' Reports how many writes are waiting for the next Save. Items already handed to SaveToDb
        ' are no longer counted, and a batch put back by Retry is counted again.
        Return SaveInSMSList.Count
    End Function
    ''' <summary>
    ''' 保存数据库
    ''' </summary>
    Public Sub Save() Implements DataSaver.Save
        ' An empty queue returns at once, without taking the lock or touching the database.
        If SaveInSMSList.Count > 0 Then
            Dim templist As New List(Of OneSaveItem)
            ' Copying the batch and clearing the queue happen in one locked step. The slow
            ' database write then runs outside the lock, so other methods can keep queuing
            ' meanwhile. For example, five queued items become the five in templist and the queue
            ' drops to zero; a sixth item queued during the write waits for the next Save.
            SyncLock SaveInSMSList
                templist.AddRange(SaveInSMSList.ToArray)
                SaveInSMSList.Clear()
            End SyncLock
            SaveToDb(templist)
        End If

    End Sub

    ''' <summary>
    ''' 保存数据到数据库
    ''' </summary>
    Private Sub SaveToDb(ByVal pList As List(Of OneSaveItem))
        Dim Lst_CmdString As New List(Of String)
        Dim i As Integer
        Dim LstString As New List(Of Object())
        Try
            ' Splits the batch into two parallel lists. Index i in the command list and index i in
            ' the parameter list always belong to the same queued item, and this is how the helper
            ' pairs them.
            For i = 0 To pList.Count - 1
                Lst_CmdString.Add(pList(i).cmdStr)
                LstString.Add(pList(i).pars)
            Next

            ' The batch has already been taken off the queue, so if this call throws, the error
            ' is shown: Retry puts the batch back at the head of the queue, in its order, for the
            ' next Save; Cancel drops it.
            LocalDbHelper.ExecuteNonQuery(Lst_CmdString, LstString)
        Catch ex As Exception
            ' For example, if batch A, B failed while C was queued during the write, the queue
            ' becomes A, B, C and the next Save tries all three together.
            If MsgBox("Save Database error." + ex.Message, MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then
                SyncLock SaveInSMSList
                    SaveInSMSList.InsertRange(0, pList)
                End SyncLock
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Reads only the message text of inbox rows whose rectime falls inside the range, both ends
    ''' included. It runs at once, so rows still waiting in the pending queue are not seen until
    ''' Save has flushed them.
    ''' </summary>
    Public Function GetKOI(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet Implements DataSaver.GetKOI
        Dim cmdString As String
        Dim par(1) As OleDbParameter

        cmdString = "select message from inbox where rectime>=@starttime and rectime<=@endtime"


        par(0) = New OleDbParameter("@starttime", OleDbType.Date)
        par(0).Value = StartTime

        par(1) = New OleDbParameter("@endtime", OleDbType.Date)
        par(1).Value = EndTime


        Return LocalDbHelper.ExecuteDataset(cmdString, par)

    End Function

    Public Function GetRecMsg(ByVal Starttime As Date, ByVal endtime As Date) As DataSet Implements DataSaver.GetRecMsg

        Dim cmdString As String
        Dim par(1) As OleDbParameter

        ' Contacts are matched on the last four characters of the phone numbers. A fromno ending
        ' in 1234 matches every contact whose number also ends in 1234, and each match gives its
        ' own row. A message with no match still appears, with conname empty, because of the left
        ' join.
        cmdString = "select a.message,a.rectime,b.conname,a.fromno from inbox a left join  contacts b on right(a.fromno,4)=right(b.phonenumber,4)  where a.rectime>=@starttime and a.rectime<=@endtime"

        par(0) = New OleDbParameter("@starttime", OleDbType.Date)
        par(0).Value = Starttime

        par(1) = New OleDbParameter("@endtime", OleDbType.Date)
        par(1).Value = endtime

        Return LocalDbHelper.ExecuteDataset(cmdString, par)
    End Function

    Public Function GetSentRec(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet Implements DataSaver.GetSentRec

        Dim ds As DataSet

        Dim cmdString As String
        Dim par(1) As OleDbParameter

        ' Counts sent messages per calendar day. format turns each sendtime into a day string for
        ' grouping, and cdate turns that string back into a date. Two messages sent at 09:00 and
        ' 17:30 on one day form a single row, whose date is that day at midnight and whose count
        ' is 2.
        cmdString = "select cdate(format(sendtime,'yyyy-MM-dd')),count(*) from  sent where sendtime>=@starttime and sendtime<=@endtime group by  format(sendtime,'yyyy-MM-dd')"


        par(0) = New OleDbParameter("@starttime", OleDbType.Date)
        par(0).Value = StartTime

        par(1) = New OleDbParameter("@endtime", OleDbType.Date)
        par(1).Value = EndTime

        ds = LocalDbHelper.ExecuteDataset(cmdString, par)

        Dim ds1 As DataSet
        ' Gives the same per-day count for received messages over the same inclusive range,
        ' grouped on rectime instead of sendtime.
        cmdString = "select cdate(format(rectime,'yyyy-MM-dd')),count(*) from  inbox where rectime>=@starttime and rectime<=@endtime group by  format(rectime,'yyyy-MM-dd')"


        par(0) = New OleDbParameter("@starttime", OleDbType.Date)
        par(0).Value = StartTime

        par(1) = New OleDbParameter("@endtime", OleDbType.Date)
        par(1).Value = EndTime

        ds1 = LocalDbHelper.ExecuteDataset(cmdString, par)


        Dim DT1 As DataTable


        ' The table is copied because a DataTable can belong to only one DataSet, and adding ds1's
        ' own table to ds would throw. The copy is renamed rec so callers can tell it apart from
        ' the sent counts, which remain the first table.
        DT1 = ds1.Tables(0).Copy

        DT1.TableName = "rec"

        ds.Tables.Add(DT1)

        Return ds

    End Function


    Public Function GetSentMsg(ByVal Starttime As Date, ByVal endtime As Date) As DataSet Implements DataSaver.GetSentMsg

        Dim cmdString As String
        Dim par(1) As OleDbParameter

        ' Uses the same inclusive range and last-four-character contact match as GetRecMsg,
        ' applied to tono instead of fromno. Each sent message is returned with the delivery
        ' columns status, msg_id, billcredit and seq_id.
        cmdString = "select a.message,a.sendtime,b.conname,a.tono,a.status,a.msg_id,a.billcredit,a.seq_id from sent a left join  contacts b on right(a.tono,4)=right(b.phonenumber,4)  where a.sendtime>=@starttime and a.sendtime<=@endtime"

        par(0) = New OleDbParameter("@starttime", OleDbType.Date)
        par(0).Value = Starttime

        par(1) = New OleDbParameter("@endtime", OleDbType.Date)
        par(1).Value = endtime

        Return LocalDbHelper.ExecuteDataset(cmdString, par)

    End Function
End Class
