' Queues SQL Server writes for the inbox, outbox, sent, draft and schedule tables and flushes them
' in batches, and also runs report queries and edits the autoreply table. Each write method builds
' a parameterized command text and a parameter array, wraps them in a OneSaveItem and appends it
' to a shared list under a lock. Nothing queued reaches the database until Save takes the whole
' list and SaveToDb hands the texts and parameter arrays to the helper's ExecuteNonQuery.
' Autoreply editing uses one adapter and one DataSet kept across calls, so GetAutoReplyDs must
' fill the set before UpdateAutoReply writes changes back. Report and init methods talk to the
' database directly and return at once.
Imports System.Data.SqlClient

Public Class Sql_DataSaver
    Implements DataSaver
    ''' <summary>
    ''' Pending writes in the order they were queued. Adding, the drain in Save and the re-insert in
    ''' SaveToDb all lock on this list object itself.
    ''' </summary>
    Dim SaveInSMSList As New List(Of OneSaveItem)

    ''' <summary>
    ''' Created from the same connection string as the adapter, and exposed as LocalDbHelper. Every
    ''' direct query, the init script and the queued batch go through it.
    ''' </summary>
    Dim _SqlHelper As SQLServer_Helper
    ''' <summary>
    ''' Created here with no arguments and handed out unchanged by AllContacts.
    ''' </summary>
    Dim _Allcontacts As New AllContacts_SQL

    ''' <summary>
    ''' Adapter for the autoreply table. It gets its insert, update and delete commands from the
    ''' command builder made in the constructor.
    ''' </summary>
    Dim _ad As SqlDataAdapter
    ''' <summary>
    ''' Kept for the life of the object, so the set GetAutoReplyDs returns, with any edits the
    ''' caller makes to it, is the one UpdateAutoReply writes back.
    ''' </summary>
    Dim _ds As New DataSet


    ''' <summary>
    ''' ConStr feeds both the helper and the adapter, so queued writes, reports and autoreply edits
    ''' all hit the same database.
    ''' </summary>
    Sub New(ByVal ConStr As String)
        _SqlHelper = New SQLServer_Helper(ConStr)
        _ad = New SqlDataAdapter("select * from autoreply", ConStr)
        ' Building the command builder attaches it to _ad and gives the adapter its insert, update
        ' and delete commands for autoreply, so it is needed even though cb is never read.
        ' Update and delete need a primary key on autoreply.
        Dim cb As New SqlCommandBuilder(_ad)
        ' Fill then gives the table autoreply's primary key, so that a second fill refreshes rows.
        _ad.MissingSchemaAction = MissingSchemaAction.AddWithKey


    End Sub

    Public ReadOnly Property LocalDbHelper As DBHelper Implements DataSaver.LocalDbHelper
        Get
            Return _SqlHelper
        End Get
    End Property
    Public ReadOnly Property AllContacts As InterContacts Implements DataSaver.AllContacts
        Get
            Return _Allcontacts
        End Get
    End Property

    ''' <summary>
    ''' Returns the same DataSet instance on every call, not a fresh copy. The adapter was built
    ''' from a connection string, so Fill opens and closes its own connection.
    ''' </summary>
    Public Function GetAutoReplyDs() As DataSet Implements DataSaver.GetAutoReplyDs
        _ad.Fill(_ds, "autoreply")
        Return _ds
    End Function
    ''' <summary>
    ''' Sends the added, changed and deleted rows of the autoreply table in _ds through the
    ''' builder's commands. The table exists in _ds only after GetAutoReplyDs has run at least once.
    ''' </summary>
    Public Sub UpdateAutoReply() Implements DataSaver.UpdateAutoReply
        _ad.Update(_ds, "autoreply")
    End Sub
    ''' <summary>
    ''' Opens and at once closes a connection from the helper. Any exception, such as a bad
    ''' connection string or an unreachable server, gives False instead of propagating.
    ''' </summary>
    Public Function TestConnect() As Boolean Implements DataSaver.TestConnect
        Dim _con As SqlConnection = LocalDbHelper.GetDbConnection
        Try
            _con.Open()
            _con.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' GO is matched case-sensitively and only when vbNewLine (CR LF) follows it. For example,
    ''' "CREATE TABLE a (x int)" CR LF "GO" CR LF "CREATE TABLE b (y int)" CR LF "GO" CR LF becomes
    ''' two pieces, one per table, and the trailing empty piece is dropped. A final GO with no
    ''' newline after it stays in the text.
    ''' </summary>
    Public Function InitDatabase(ByVal SQLStr As String) As Boolean Implements DataSaver.InitDatabase
        Dim jsqlStr As String = SQLStr.Replace("GO" & vbNewLine, ";")


        ' Every piece between semicolons runs as its own command. A semicolon anywhere in the text
        ' starts a new piece; an empty piece (after a last GO, or between two GOs) is skipped.
        Dim tmpCmds() As String = jsqlStr.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)

        ' One command object and one connection are reused for every piece of the script.
        Dim _cmd As New SqlClient.SqlCommand
        Dim _connect As SqlClient.SqlConnection = LocalDbHelper.GetDbConnection

        _cmd.Connection = _connect

        ' If the connection cannot open, nothing runs and the result is False.
        Try
            _connect.Open()

        Catch ex As Exception
            Return False
        End Try


        ' Pieces run in script order with no transaction around them. At the first failing piece
        ' the method closes the connection and returns False, and the pieces before it stay
        ' applied.
        Try
            For k = 0 To tmpCmds.Length - 1
                _cmd.CommandText = tmpCmds(k)
                _cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            _connect.Close()

            Return False
        End Try

        _connect.Close()

        Return True

    End Function

    ''' <summary>
    ''' Queues an insert into inbox. Only rectime gets an explicit DateTime type; the other
    ''' parameters get their SQL type inferred from the .NET value.
    ''' </summary>
    Public Sub SaveInBox_Db(ByVal ReadStat As String, ByVal EncodingName As String, ByVal FromNo As String, ByVal Msg As String, ByVal RecTime As DateTime, ByVal FromCom As String, ByVal ID As String) Implements DataSaver.SaveInBox_Db

        Try
            Dim cmdStr As String = "insert into inbox (id,readstat,encodingname,fromno,message,rectime,fromcomport) values(@id,@readstat,@encodingname,@fromno,@message,@rectime,@fromcomport)"
            Dim pars(6) As SqlParameter

            pars(0) = New SqlParameter("@id", ID)
            pars(1) = New SqlParameter("@readstat", ReadStat)
            pars(2) = New SqlParameter("@encodingname", EncodingName)
            pars(3) = New SqlParameter("@fromno", FromNo)
            pars(4) = New SqlParameter("@message", Msg)
            pars(5) = New SqlParameter("@rectime", SqlDbType.DateTime)
            pars(5).Value = RecTime
            pars(6) = New SqlParameter("@fromcomport", FromCom)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            ' The lock keeps this add from interleaving with the copy-and-clear in Save or the
            ' re-insert in SaveToDb on another thread.
            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            ' Only building the item can fail here. In that case nothing is queued and the error
            ' is shown to the user, not thrown.
            MsgBox("Save inbox error." & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets readstat to the literal 'read'. The batch runs in queue order, so this update finds a
    ''' row whose insert was queued earlier in the same batch.
    ''' </summary>
    Public Sub ChangeInboxStat_Db(ByVal MsgId As String) Implements DataSaver.ChangeInboxStat_Db


        Try
            Dim cmdStr As String = "update inbox set readstat='read' where id=@id"
            Dim pars(0) As SqlParameter
            pars(0) = New SqlParameter("@id", MsgId)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock


        Catch ex As Exception
            MsgBox("Change inbox status error." & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Queues a delete of the inbox row with this id. If the id matches no row, the delete affects
    ''' nothing.
    ''' </summary>
    Public Sub DelInbox_Db(ByVal MsgId As String) Implements DataSaver.DelInbox_Db

        Try
            Dim cmdStr As String = "delete  from inbox  where id=@id"
            Dim pars(0) As SqlParameter
            pars(0) = New SqlParameter("@id", MsgId)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock

        Catch ex As Exception
            MsgBox("Delete inbox error." & ex.Message)
        End Try


    End Sub

    Public Sub SaveOutBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Status As String, ByVal pOption As String) Implements DataSaver.SaveOutBox_Db
        Dim pars(6) As IDataParameter
        Try
            Dim cmdStr As String = "insert into outbox (id,tono,subject,message,createtime,status,options) values(@id,@to,@subject,@message,@createtime,@status,@options)"

            pars(0) = New SqlParameter("@id", id)
            pars(1) = New SqlParameter("@to", pTo)
            pars(2) = New SqlParameter("@subject", subject)
            pars(3) = New SqlParameter("@message", Msg)
            pars(4) = New SqlParameter("@createtime", SqlDbType.DateTime)
            pars(4).Value = CreateTime
            pars(5) = New SqlParameter("@status", Status)
            pars(6) = New SqlParameter("@options", pOption)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Save outbox error." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The Msg argument becomes the new status value, not message text.
    ''' </summary>
    Public Sub ChangeOutboxStat_Db(ByVal MsgId As String, ByVal Msg As String) Implements DataSaver.ChangeOutboxStat_Db
        Dim pars(1) As SqlParameter
        Dim cmdStr As String = "update outbox set status=@status where id=@id"
        pars(0) = New SqlParameter("@status", Msg)
        pars(1) = New SqlParameter("@id", MsgId)

        Try

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Change outbox error." & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ReDim gives the empty array one slot, index 0, for the id parameter.
    ''' </summary>
    Public Sub DelOutbox_Db(ByVal Id As String) Implements DataSaver.DelOutbox_Db
        Dim cmdStr As String
        Dim pars() As SqlParameter

        Try
            ReDim pars(0)

            cmdStr = "delete  from outbox  where id=@id"
            pars(0) = New SqlParameter("@id", Id)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Delete outboxc error." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Queues an insert of ten columns into sent. status is sent with an explicit NVarChar type and
    ''' size 50, instead of having its type inferred like the other strings.
    ''' </summary>
    Public Sub SaveSentBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, ByVal SendTime As Date, ByVal Status As String, ByVal pOption As String, ByVal Msg_id As String, ByVal BillCredit As String, ByVal Seq_id As String) Implements DataSaver.SaveSentBox_Db
        Dim pars(9) As SqlParameter
        Try
            Dim cmdStr As String = "insert into sent (id,tono,subject,message,sendtime,status,options,msg_id,billcredit,seq_id) values(@id,@to,@subject,@message,@sendtime,@status,@options,@msgid,@billcredit,@seqid)"



            pars(0) = New SqlParameter("@id", id)
            pars(1) = New SqlParameter("@to", pTo)
            pars(2) = New SqlParameter("@subject", subject)
            pars(3) = New SqlParameter("@message", Msg)
            pars(4) = New SqlParameter("@sendtime", SqlDbType.DateTime)
            pars(4).Value = SendTime
            pars(5) = New SqlParameter("@status", SqlDbType.NVarChar, 50)
            pars(5).Value = Status
            pars(6) = New SqlParameter("@options", pOption)
            pars(7) = New SqlParameter("@msgid", Msg_id)
            pars(8) = New SqlParameter("@billcredit", BillCredit)
            pars(9) = New SqlParameter("@seqid", Seq_id)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Save sentbox error." & ex.Message)
        End Try
    End Sub
    Public Sub DelSentBox_Db(ByVal Msgid As String) Implements DataSaver.DelSentBox_Db
        Dim cmdStr As String
        Dim pars(0) As SqlParameter

        Try

            cmdStr = "delete  from sent  where id=@id"

            pars(0) = New SqlParameter("@id", Msgid)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Delete sentbox error." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Queues an insert into draft. The createtime set here is the only place it is written;
    ''' ChangeDraftBox_Db leaves it alone.
    ''' </summary>
    Public Sub SaveDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String) Implements DataSaver.SaveDraftBox_Db
        Dim pars(6) As SqlParameter
        Try
            Dim cmdStr As String = "insert into draft (id,togroup,tocontact,subject,message,createtime,options) values(@id,@togroup,@tocontact,@subject,@message,@createtime,@options)"

            pars(0) = New SqlParameter("@id", id)
            pars(1) = New SqlParameter("@togroup", ToGroup)
            pars(2) = New SqlParameter("@tocontact", ToContact)
            pars(3) = New SqlParameter("@subject", subject)
            pars(4) = New SqlParameter("@message", Msg)
            pars(5) = New SqlParameter("@createtime", SqlDbType.DateTime)
            pars(5).Value = CreateTime
            pars(6) = New SqlParameter("@options", Options)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Save draftbox error." & ex.Message)
        End Try
    End Sub
    Public Sub ChangeDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String) Implements DataSaver.ChangeDraftBox_Db

        Dim cmdStr As String
        Dim pars(5) As SqlParameter
        Try
            cmdStr = "update  draft set togroup=@togroup,tocontact=@tocontact,subject=@subject,message=@message,options=@options where id=@id"

            pars(0) = New SqlParameter("@togroup", ToGroup)
            pars(1) = New SqlParameter("@tocontact", ToContact)
            pars(2) = New SqlParameter("@subject", subject)
            pars(3) = New SqlParameter("@message", Msg)
            pars(4) = New SqlParameter("@options", Options)
            pars(5) = New SqlParameter("@id", id)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock
        Catch ex As Exception
            MsgBox("Change draftbox error." & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Queues a delete of the draft row with this id.
    ''' </summary>
    Public Sub DelDratBox(ByVal MsgId As String) Implements DataSaver.DelDratBox
        Try

            Dim cmdStr As String = "delete  from draft  where id=@id"
            Dim pars(0) As SqlParameter
            pars(0) = New SqlParameter("@id", MsgId)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock

        Catch ex As Exception
            MsgBox("Delete draftbox error." & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues an insert of a schedule row with its status. lastsendtime is not among the columns
    ''' here; the second ChangeSchedule_Db overload sets it.
    ''' </summary>
    Public Sub SaveSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String, ByVal Status As String) Implements DataSaver.SaveSchedule_Db
        Dim pars(9) As SqlParameter
        Try
            Dim cmdStr As String = "insert into schedule (id,togroup,tocontact,subject,message,createtime,options,summary,schoptions,status) values(@id,@togroup,@tocontact,@subject, @message,@createtime,@options,@summary,@schoptions,@status)"

            pars(0) = New SqlParameter("@id", id)
            pars(1) = New SqlParameter("@togroup", ToGroup)
            pars(2) = New SqlParameter("@tocontact", ToContact)
            pars(3) = New SqlParameter("@subject", Subject)
            pars(4) = New SqlParameter("@message", Msg)
            pars(5) = New SqlParameter("@createtime", SqlDbType.DateTime)
            pars(5).Value = CreateTime
            pars(6) = New SqlParameter("@options", Options)
            pars(7) = New SqlParameter("@summary", Summary)
            pars(8) = New SqlParameter("@schoptions", Schoptions)
            pars(9) = New SqlParameter("@status", Status)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock

        Catch ex As Exception
            MsgBox("Save schedulebox error." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the content and schedule options of a schedule row. It does not touch createtime,
    ''' status or lastsendtime.
    ''' </summary>
    Public Sub ChangeSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String) Implements DataSaver.ChangeSchedule_Db
        Dim pars(7) As SqlParameter
        Dim cmdStr As String
        Try


            cmdStr = "update  schedule set togroup=@togroup,tocontact=@tocontact,subject=@subject,message=@message,options=@options,summary=@summary,schoptions=@schoptions where id=@id"

            pars(0) = New SqlParameter("@togroup", ToGroup)
            pars(1) = New SqlParameter("@tocontact", ToContact)
            pars(2) = New SqlParameter("@subject", subject)
            pars(3) = New SqlParameter("@message", Msg)
            pars(4) = New SqlParameter("@options", Options)
            pars(5) = New SqlParameter("@summary", Summary)
            pars(6) = New SqlParameter("@schoptions", Schoptions)
            pars(7) = New SqlParameter("@id", id)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock

        Catch ex As Exception
            MsgBox("Change schedule box error." & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Status picks the statement. With the default "", for example ChangeSchedule_Db("s1", t),
    ''' only lastsendtime is set, using two parameters. With "done" the status is set as well, using
    ''' three parameters. In VB a Nothing string equals "", so Nothing takes the shorter path.
    ''' </summary>
    Public Sub ChangeSchedule_Db(ByVal id As String, ByVal LastTime As Date, Optional ByVal Status As String = "") Implements DataSaver.ChangeSchedule_Db
        Dim cmdStr As String

        Dim tmpItem As OneSaveItem

        Try

            tmpItem = New OneSaveItem

            If Status <> "" Then
                Dim pars(2) As SqlParameter

                cmdStr = "update  schedule set lastsendtime=@lastsendtime,status=@status where id=@id"

                pars(0) = New SqlParameter("@lastsendtime", SqlDbType.DateTime)
                pars(0).Value = LastTime
                pars(1) = New SqlParameter("@status", Status)
                pars(2) = New SqlParameter("@id", id)

                tmpItem.cmdStr = cmdStr
                tmpItem.pars = pars
            Else
                Dim pars(1) As SqlParameter

                cmdStr = "update  schedule set lastsendtime=@lastsendtime where id=@id"

                pars(0) = New SqlParameter("@lastsendtime", SqlDbType.DateTime)
                pars(0).Value = LastTime

                pars(1) = New SqlParameter("@id", id)

                tmpItem.cmdStr = cmdStr
                tmpItem.pars = pars

            End If

            SyncLock (SaveInSMSList)

                SaveInSMSList.Add(tmpItem)

            End SyncLock

        Catch ex As Exception
            MsgBox("Change schedule box error." & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Queues a delete of the schedule row with this id.
    ''' </summary>
    Public Sub DelScheduleBox(ByVal MsgId As String) Implements DataSaver.DelScheduleBox

        Try

            Dim cmdStr As String = "delete  from schedule  where id=@id"
            Dim pars(0) As SqlParameter
            pars(0) = New SqlParameter("@id", MsgId)

            Dim tmpItem As New OneSaveItem
            tmpItem.cmdStr = cmdStr
            tmpItem.pars = pars

            SyncLock (SaveInSMSList)
                SaveInSMSList.Add(tmpItem)
            End SyncLock


        Catch ex As Exception
            MsgBox("Delete schedule error." & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the count without taking the lock, so the value is a snapshot that other threads may
    ''' change right after.
    ''' </summary>
    Public Function GetSaveItemsCount() As Integer Implements DataSaver.GetSaveItemsCount
        Return SaveInSMSList.Count
    End Function

    ''' <summary>
    ''' The count check outside the lock is only a quick exit. Items added between the check and the
    ''' lock are still drained, and items added after the Clear wait for the next Save.
    ''' </summary>
    Public Sub Save() Implements DataSaver.Save
        If SaveInSMSList.Count > 0 Then
            Dim pList As New List(Of OneSaveItem)

            ' Copying and clearing under one lock means each item is drained exactly once. The
            ' database write then runs outside the lock, so queueing methods are not blocked while
            ' it runs.
            SyncLock (SaveInSMSList)
                pList.AddRange(SaveInSMSList.ToArray)
                SaveInSMSList.Clear()
            End SyncLock

            SaveToDb(pList)

        End If
    End Sub


    ''' <summary>
    ''' On failure the batch is already off the queue: Retry in the message box puts it back at the
    ''' head of the queue, in its order, for the next Save; Cancel drops it.
    ''' </summary>
    Private Sub SaveToDb(ByVal pList As List(Of OneSaveItem))
        ' cmds and ps are parallel lists, so command k runs with parameter array k. Each
        ' SqlParameter array goes into the Object() list by array covariance.
        Dim cmds As New List(Of String)
        Dim ps As New List(Of Object())
        Try

            For k = 0 To pList.Count - 1
                cmds.Add(pList.Item(k).cmdStr)
                ps.Add(pList(k).pars)
            Next

            LocalDbHelper.ExecuteNonQuery(cmds, ps)

        Catch ex As Exception
            ' The message box blocks the thread that called Save until the user answers. Items
            ' queued meanwhile end up behind the re-inserted batch.
            If MsgBox("Save Database error." & ex.Message, MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then
                SyncLock (SaveInSMSList)
                    SaveInSMSList.InsertRange(0, pList)
                End SyncLock
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns only the message text of inbox rows whose rectime lies in the range, with both ends
    ''' included.
    ''' </summary>
    Public Function GetKOI(ByVal StartTime As DateTime, ByVal EndTime As DateTime) As System.Data.DataSet Implements DataSaver.GetKOI

        Dim cmdText As String = "select message from inbox where rectime>=@starttime and rectime<=@endtime"
        Dim pars(1) As SqlParameter

        pars(0) = New SqlParameter("@starttime", SqlDbType.DateTime)
        pars(0).Value = StartTime
        pars(1) = New SqlParameter("@endtime", SqlDbType.DateTime)
        pars(1).Value = EndTime


        Return LocalDbHelper.ExecuteDataset(cmdText, pars)

    End Function

    Public Function GetRecMsg(ByVal Starttime As DateTime, ByVal endtime As DateTime) As System.Data.DataSet Implements DataSaver.GetRecMsg
        ' Contacts are matched on the last four characters of the numbers. For example, fromno
        ' +15551234 and phonenumber 0001234 both end in 1234 and match. An inbox row with no match
        ' gets a null conname, and a row matching several contacts appears once per match.
        Dim cmdText As String = "select a.message,a.rectime,b.conname,a.fromno from inbox a left join  contacts b on right(a.fromno,4)=right(b.phonenumber,4)  where a.rectime>=@starttime and a.rectime<=@endtime"
        Dim pars(1) As SqlParameter

        pars(0) = New SqlParameter("@starttime", SqlDbType.DateTime)
        pars(0).Value = Starttime
        pars(1) = New SqlParameter("@endtime", SqlDbType.DateTime)
        pars(1).Value = endtime


        Return LocalDbHelper.ExecuteDataset(cmdText, pars)

    End Function


    ''' <summary>
    ''' Counts sent rows per calendar day, because the cast to date drops the time. Days with no
    ''' rows get no row in the result.
    ''' </summary>
    Public Function GetSentRec(ByVal StartTime As DateTime, ByVal EndTime As DateTime) As System.Data.DataSet Implements DataSaver.GetSentRec
        Dim cmdText As String = "select cast(sendtime as date),count(*) from  sent where sendtime>=@starttime and sendtime<=@endtime group by  cast(sendtime as date)"

        Dim pars(1) As SqlParameter

        pars(0) = New SqlParameter("@starttime", SqlDbType.DateTime)
        pars(0).Value = StartTime
        pars(1) = New SqlParameter("@endtime", SqlDbType.DateTime)
        pars(1).Value = EndTime


        Dim ds As DataSet = LocalDbHelper.ExecuteDataset(cmdText, pars)

        ' Runs the same per-day count over inbox rectime, built with fresh parameter objects
        ' instead of the ones given to the first query.
        cmdText = "select cast(rectime as date),count(*) from  inbox where rectime>=@starttime and rectime<=@endtime group by  cast(rectime as date)"

        pars(0) = New SqlParameter("@starttime", SqlDbType.DateTime)
        pars(0).Value = StartTime
        pars(1) = New SqlParameter("@endtime", SqlDbType.DateTime)
        pars(1).Value = EndTime


        Dim ds2 As DataSet = LocalDbHelper.ExecuteDataset(cmdText, pars)


        Dim dt As DataTable
        ' A DataTable can belong to only one DataSet, so the first table of ds2 is copied before
        ' it joins ds. Naming it "rec" lets callers find the received counts next to the sent
        ' counts in the first table.
        dt = ds2.Tables(0).Copy
        dt.TableName = "rec"

        ds.Tables.Add(dt)

        Return ds


    End Function

    Public Function GetSentMsg(ByVal Starttime As DateTime, ByVal endtime As DateTime) As System.Data.DataSet Implements DataSaver.GetSentMsg
        ' Uses the same last-four-character contact match as GetRecMsg, so unmatched numbers give
        ' a null conname and shared endings duplicate rows. It also returns the delivery fields
        ' stored by SaveSentBox_Db.
        Dim cmdText As String = "select a.message,a.sendtime,b.conname,a.tono,a.status,a.msg_id,a.billcredit,a.seq_id from sent a left join  contacts b on right(a.tono,4)=right(b.phonenumber,4)  where a.sendtime>=@starttime and a.sendtime<=@endtime"
        Dim pars(1) As SqlParameter

        pars(0) = New SqlParameter("@starttime", SqlDbType.DateTime)
        pars(0).Value = Starttime
        pars(1) = New SqlParameter("@endtime", SqlDbType.DateTime)
        pars(1).Value = endtime


        Return LocalDbHelper.ExecuteDataset(cmdText, pars)

    End Function

End Class
