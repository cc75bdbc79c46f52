''' <summary>
''' Declares the persistence contract for message records and reports. The inbox, outbox, sent box,
''' draft box and schedule each get their own save, change and delete members, which take string ids
''' and field values and return nothing. Four queries return a DataSet for a start and end time. A
''' DBHelper and an InterContacts are exposed through read-only properties, so callers reach both
''' through the saver.
''' </summary>
Public Interface DataSaver
    ReadOnly Property LocalDbHelper() As DBHelper
    ReadOnly Property AllContacts() As InterContacts

    Sub Save()
    Function GetSaveItemsCount() As Integer
    Function GetAutoReplyDs() As DataSet
    Sub UpdateAutoReply()
    Function TestConnect() As Boolean
    ''' <summary>
    ''' Takes the SQL command text as a parameter and reports the outcome only as a Boolean, with no
    ''' error detail.
    ''' </summary>
    Function InitDatabase(ByVal SqlCmd As String) As Boolean
    Sub SaveInBox_Db(ByVal ReadStat As String, ByVal EncodingName As String, ByVal FromNo As String, ByVal Msg As String, ByVal RecTime As Date, ByVal FromCom As String, ByVal ID As String)
    Sub ChangeInboxStat_Db(ByVal MsgId As String)
    Sub DelInbox_Db(ByVal MsgId As String)
    Sub SaveOutBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, _
             ByVal CreateTime As Date, ByVal Status As String, ByVal pOption As String)
    ''' <summary>
    ''' Unlike the inbox status change, this also takes the message text alongside the id.
    ''' </summary>
    Sub ChangeOutboxStat_Db(ByVal MsgId As String, ByVal Msg As String)
    Sub DelOutbox_Db(ByVal Id As String)
    ''' <summary>
    ''' Sent records carry every outbox field except CreateTime, which becomes SendTime, plus
    ''' Msg_id, BillCredit and Seq_id, all passed as strings.
    ''' </summary>
    Sub SaveSentBox_Db(ByVal id As String, ByVal pTo As String, ByVal subject As String, ByVal Msg As String, _
              ByVal SendTime As Date, ByVal Status As String, _
              ByVal pOption As String, ByVal Msg_id As String, _
              ByVal BillCredit As String, ByVal Seq_id As String)
    Sub DelSentBox_Db(ByVal Msgid As String)
    Sub SaveDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String)
    Sub ChangeDraftBox_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String)
    Sub DelDratBox(ByVal MsgId As String)
    Sub SaveSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal Subject As String, ByVal Msg As String, ByVal CreateTime As Date, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String, ByVal Status As String)
    Sub ChangeSchedule_Db(ByVal id As String, ByVal ToGroup As String, ByVal ToContact As String, ByVal subject As String, ByVal Msg As String, ByVal Options As String, ByVal Summary As String, ByVal Schoptions As String)
    ''' <summary>
    ''' This overload changes only the timing and status of a schedule, while the overload above
    ''' rewrites its content.
    ''' </summary>
    Sub ChangeSchedule_Db(ByVal id As String, ByVal LastTime As Date, Optional ByVal Status As String = "")
    Sub DelScheduleBox(ByVal MsgId As String)
    ''' <summary>
    ''' All four report queries share the same start and end time signature.
    ''' </summary>
    Function GetKOI(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet
    Function GetRecMsg(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet
    Function GetSentRec(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet
    Function GetSentMsg(ByVal StartTime As Date, ByVal EndTime As Date) As DataSet
End Interface
