Imports System.IO
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' The savers as FrmMain calls them, through Modpublic.InitLocalDB on a fresh database: the Access
''' stand-in on the blank db.mdb that MyApplication_Startup writes, and the SQL Server stand-in after
''' InitDatabase with Database\smsdb.sql. Each test reads back through the folders' own queries.
''' </summary>
Public MustInherit Class DatabaseTests
    Implements IDisposable
    ''' <summary>
    ''' Has whole seconds and no milliseconds, so the ItemArray comparisons check that a stored time
    ''' comes back equal to the second.
    ''' </summary>
    Protected Shared ReadOnly T0 As New Date(2024, 5, 1, 9, 30, 15)

    ''' <summary>
    ''' Sets My.Settings for the saver and makes its blank database.
    ''' </summary>
    Protected MustOverride Sub UseNewDatabase()

    ''' <summary>
    ''' xUnit creates a new instance for every test, so every test gets a blank database.
    ''' UseNewDatabase must set My.Settings before InitLocalDB reads them. SqlDatabaseTests' own
    ''' constructor runs after this one, so LocalDB already exists when it calls InitDatabase.
    ''' </summary>
    Public Sub New()
        UseNewDatabase()
        Modpublic.InitLocalDB()
    End Sub

    ''' <summary>
    ''' Resets the shared settings to Access with no server address, so a test class run later does
    ''' not inherit the SQL selection.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Modpublic.LocalDB = Nothing
        Global.SMSDeliverer.My.MySettings.Default.DBSelection = "ACCESS"
        Global.SMSDeliverer.My.MySettings.Default.SQLAddr = ""
    End Sub

    Private Function Rows(ByVal Sql As String) As DataRowCollection
        Return LocalDB.LocalDbHelper.ExecuteDataset(Sql, Nothing).Tables(0).Rows
    End Function

    ''' <summary>
    ''' Runs Save as the save timer does, on a thread of its own, answering its message box with
    ''' Answer (closed from a timer, as in StartupTests).
    ''' </summary>
    Private Sub SaveAnswering(ByVal Answer As DialogResult)
        ' WinForms needs an STA thread for the dialog. The timer is created on that same thread,
        ' so it ticks inside the dialog's modal loop. Every 300 ms it sets DialogResult on each
        ' open form, which ends a modally shown form with Answer. The 20-second Join fails the
        ' test if Save never returns.
        Dim ui As New Threading.Thread(Sub()
                                           Dim closer As New Timer With {.Interval = 300}
                                           AddHandler closer.Tick, Sub()
                                                                       For Each open As Form In Application.OpenForms.Cast(Of Form).ToList
                                                                           open.DialogResult = Answer
                                                                       Next
                                                                   End Sub
                                           closer.Start()
                                           LocalDB.Save()
                                           closer.Stop()
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(20000))
    End Sub

    <Fact>
    Public Sub InboxAndOutbox_SaveChangeDelete_ReadBackAfterSave()
        LocalDB.SaveInBox_Db("unread", "GSM", "0712345678", "hello", T0, "COM1", "in1")
        LocalDB.SaveInBox_Db("unread", "UCS2", "0712000000", "bye", T0.AddHours(1), "COM1", "in2")
        LocalDB.ChangeInboxStat_Db("in1")
        LocalDB.DelInbox_Db("in2")
        LocalDB.SaveOutBox_Db("o1", "0711", "", "out", T0, "", "opt")
        LocalDB.SaveOutBox_Db("o2", "0722", "", "out2", T0, "", "opt")
        LocalDB.ChangeOutboxStat_Db("o1", "fail: no credit")
        LocalDB.DelOutbox_Db("o2")
        ' Each of the eight Save/Change/Del calls above adds one queued item, and nothing reaches
        ' the tables until Save, as the empty query at 765 shows.
        Assert.Equal(8, LocalDB.GetSaveItemsCount())
        Assert.Equal(0, Rows("select top 2000 id,readstat,encodingname,fromno,message,rectime,fromcomport from inbox order by rectime desc").Count)
        LocalDB.Save()
        Assert.Equal(0, LocalDB.GetSaveItemsCount())

        Dim r As DataRowCollection = Rows("select top 2000 id,readstat,encodingname,fromno,message,rectime,fromcomport from inbox order by rectime desc")
        Assert.Equal(1, r.Count)
        ' in1 comes back with "read" from ChangeInboxStat_Db, and in2 is gone, so changes and
        ' deletes queued after an insert are applied after it.
        Assert.Equal(New Object() {"in1", "read", "GSM", "0712345678", "hello", T0, "COM1"}, r(0).ItemArray)
        r = Rows("select id,tono,subject,message,createtime,status,options from outbox order by createtime")
        Assert.Equal(1, r.Count)
        Assert.Equal("fail: no credit", r(0)("status"))
    End Sub

    <Fact>
    Public Sub SentDraftAndSchedule_SaveChangeDelete_ReadBackAfterSave()
        LocalDB.SaveSentBox_Db("s1", "0711", "", "a", T0, "ok", "opt", "m1", "1", "q1")
        ' The status is 60 characters long, yet 797 expects 50, so an over-long status is
        ' shortened somewhere along the save path rather than refused.
        LocalDB.SaveSentBox_Db("s2", "0722", "", "b", T0.AddMinutes(1), New String("x"c, 60), "opt", "m2", "1", "q2")
        LocalDB.DelSentBox_Db("s1")
        LocalDB.SaveDraftBox_Db("d1", "grp", "0711", "", "draft", T0, "opt")
        LocalDB.SaveDraftBox_Db("d2", "", "", "", "gone", T0, "")
        LocalDB.ChangeDraftBox_Db("d1", "grp2", "0733", "", "edited", "opt2")
        LocalDB.DelDratBox("d2")
        ' The three ChangeSchedule_Db overloads are exercised here: a full edit, then lastsendtime
        ' only, then lastsendtime with status. In the readback at 804, c1 keeps its createtime T0
        ' and its empty status.
        LocalDB.SaveSchedule_Db("c1", "grp", "", "", "weekly", T0, "id1", "Every Monday", "W|1", "")
        LocalDB.SaveSchedule_Db("c2", "", "0711", "", "once", T0.AddDays(1), "id1", "Once", "O", "")
        LocalDB.SaveSchedule_Db("c3", "", "", "", "gone", T0, "", "", "", "")
        LocalDB.ChangeSchedule_Db("c1", "grp", "", "", "weekly!", "id2", "Every Tuesday", "W|2")
        LocalDB.ChangeSchedule_Db("c1", T0.AddDays(2))
        LocalDB.ChangeSchedule_Db("c2", T0.AddDays(3), "sent")
        LocalDB.DelScheduleBox("c3")
        LocalDB.Save()

        Dim r As DataRowCollection = Rows("select top 1000 id,tono,subject,message,sendtime,status,options from sent order by sendtime desc")
        Assert.Equal(1, r.Count)
        Assert.Equal(50, r(0)("status").ToString.Length)
        r = Rows("select id,togroup,tocontact,subject,message,createtime,options from draft order by createtime desc")
        Assert.Equal(New Object() {"d1", "grp2", "0733", "", "edited", T0, "opt2"}, r(0).ItemArray)
        Assert.Equal(1, r.Count)
        r = Rows("select id,togroup,tocontact,subject,message,createtime,lastsendtime,options,summary,schoptions,status from schedule order by createtime desc")
        Assert.Equal(2, r.Count)
        ' Rows are sorted by createtime descending, so c2 (T0 + 1 day) comes before c1 (T0).
        Assert.Equal(New Object() {"c2", "", "0711", "", "once", T0.AddDays(1), T0.AddDays(3), "id1", "Once", "O", "sent"}, r(0).ItemArray)
        Assert.Equal(New Object() {"c1", "grp", "", "", "weekly!", T0, T0.AddDays(2), "id2", "Every Tuesday", "W|2", ""}, r(1).ItemArray)
    End Sub

    <Fact>
    Public Sub Reports_TakeOnlyTheDateRange_AndMatchContactsByLastFourDigits()
        Dim err As String = ""
        Assert.True(LocalDB.AllContacts.AddContact(New Contact With {.ContractID = "k1", .Name = "Ann", .PhoneNo = "0041791234567"}, err))
        ' Ann's number, this sender and the sent number at 814 all end in 4567, while 0799999999
        ' does not. The test name says contacts are matched on the last four digits.
        LocalDB.SaveInBox_Db("unread", "GSM", "+41791234567", "price", T0, "COM1", "i1")
        LocalDB.SaveInBox_Db("unread", "GSM", "0799999999", "cost", T0.AddDays(1), "COM1", "i2")
        LocalDB.SaveInBox_Db("unread", "GSM", "0799999999", "late", T0.AddDays(9), "COM1", "i3")
        LocalDB.SaveSentBox_Db("s1", "791234567", "", "to ann", T0, "ok", "", "m1", "2", "q1")
        LocalDB.SaveSentBox_Db("s2", "0700000000", "", "x", T0.AddHours(2), "ok", "", "m2", "1", "q2")
        LocalDB.Save()
        ' The range runs from Day0 to Day2. i1 and i2 (T0 and T0 + 1 day) fall inside it, while i3
        ' at T0 + 9 days falls outside.
        Dim Day0 As Date = T0.Date, Day2 As Date = T0.Date.AddDays(2)

        Assert.Equal(New Object() {"price", "cost"}, From r As DataRow In LocalDB.GetKOI(Day0, Day2).Tables(0).Rows Select r(0))
        Dim rec As DataTable = LocalDB.GetRecMsg(Day0, Day2).Tables(0)
        Assert.Equal(2, rec.Rows.Count)
        Assert.Equal("Ann", rec.Select("fromno='+41791234567'")(0)("conname"))
        Assert.True(rec.Select("fromno='0799999999'")(0).IsNull("conname"))
        Dim sent As DataTable = LocalDB.GetSentMsg(Day0, Day2).Tables(0)
        Assert.Equal(2, sent.Rows.Count)
        Assert.Equal("Ann", sent.Select("tono='791234567'")(0)("conname"))
        Assert.Equal("m1", sent.Select("tono='791234567'")(0)("msg_id"))

        Dim ds As DataSet = LocalDB.GetSentRec(Day0, Day2)
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' s1 and s2 (T0 and T0 + 2 hours) both fall on Day0, so one day row is expected, with 2 in
        ' its second column.
        Assert.Equal(Day0, CDate(ds.Tables(0).Rows(0)(0)))
        Assert.Equal(2, CInt(ds.Tables(0).Rows(0)(1)))
        ' The "rec" table holds the days of the received messages in range: Day0 for i1 and Day0 +
        ' 1 for i2.
        Assert.Equal(New Date() {Day0, Day0.AddDays(1)}, From r As DataRow In ds.Tables("rec").Rows Order By CDate(r(0)) Select CDate(r(0)))
        Assert.Equal(0, LocalDB.GetSentRec(Day0.AddDays(20), Day0.AddDays(30)).Tables("rec").Rows.Count)
    End Sub

    <Fact>
    Public Sub AutoReply_GridEditsGoBackThroughTheAdapter()
        Dim t As DataTable = LocalDB.GetAutoReplyDs().Tables("autoreply")
        ' Rows are added to the adapter's own table. UpdateAutoReply writes the inserts first,
        ' then the edit and the delete, and InitLocalDB at 847 reloads everything from the
        ' database to prove the changes were stored.
        t.Rows.Add("r1", "price;cost", "10 CHF")
        t.Rows.Add("r2", "hours", "9-5")
        LocalDB.UpdateAutoReply()
        t.Rows(0)("reply") = "12 CHF"
        t.Rows(1).Delete()
        LocalDB.UpdateAutoReply()

        Modpublic.InitLocalDB()
        Assert.Equal(New Object() {"r1", "price;cost", "12 CHF"}, LocalDB.GetAutoReplyDs().Tables("autoreply").Rows(0).ItemArray)
        Assert.Equal(1, LocalDB.GetAutoReplyDs().Tables("autoreply").Rows.Count)
        Dim dr As IDataReader = LocalDB.LocalDbHelper.ExecuteReader("select id,keywords,reply from autoreply order by keywords", Nothing)
        Assert.True(dr.Read)
        Assert.Equal("12 CHF", dr.GetString(2))
        Assert.False(dr.Read)
        dr.Close()
    End Sub

    <Fact>
    Public Sub Contacts_GroupsAndMembers_RefuseSameName_AndLoadBack()
        Dim c As InterContacts = LocalDB.AllContacts, err As String = ""
        Dim Ann As New Contact With {.ContractID = "k1", .Name = "Ann", .PhoneNo = "0711", .Memo1 = "m1"}
        Assert.True(c.AddContact(Ann, err))
        ' The name check ignores case, so "ann" is refused as a duplicate of "Ann". The error text
        ' is compared exactly as the code produces it.
        Assert.False(c.AddContact(New Contact With {.ContractID = "k9", .Name = "ann", .PhoneNo = "0799"}, err))
        Assert.Equal("Already exits same contact!", err)
        Dim More As New SortedList(Of String, Contact)
        More.Add("bob", New Contact With {.ContractID = "k2", .Name = "Bob", .PhoneNo = "0722000000"})
        More.Add("cy", New Contact With {.ContractID = "k3", .Name = "Cy", .PhoneNo = "0733"})
        Assert.True(c.AddContact(More, err))
        Assert.True(c.EditContact(Ann, New Contact With {.ContractID = "k1", .Name = "Anna", .PhoneNo = "0712345678", .Memo1 = "m1"}, err))
        Assert.True(c.DeleteContact("k3", "Cy", err))

        Dim Friends As New Group With {.GroupId = "g1", .GroupName = "Friends", .Memo = "f"}
        Assert.True(c.AddGroup(Friends, New List(Of String) From {"k1", "k2"}, New List(Of String), err))
        Assert.False(c.AddGroup(New Group With {.GroupId = "g9", .GroupName = "FRIENDS"}, New List(Of String), New List(Of String), err))
        Assert.Equal("Already exists same group name", err)
        Assert.True(c.AddGroup(New Group With {.GroupId = "g2", .GroupName = "Old"}, New List(Of String), New List(Of String), err))
        ' The last list holds k2, and afterwards g1 contains only k1 (888), so members named in
        ' that list are taken out of the group.
        Assert.True(c.EditGroup(Friends, New Group With {.GroupId = "g1", .GroupName = "Pals", .Memo = "p"}, New List(Of String), New List(Of String) From {"k2"}, err))
        Assert.True(c.DeleteGroup("g2", "Old", err))
        ' FrmSpecConForEmail's choice of a group for mail.
        LocalDB.LocalDbHelper.ExecuteNonQuery(New List(Of String) From {"update groups set sendemail=true where groupid='g1'"}, New List(Of Object()) From {Nothing})

        Modpublic.InitLocalDB()
        c = LocalDB.AllContacts
        c.LoadFromDB()
        ' Contact keys are lower-cased names. The stored phone has lost its leading 0, and it is
        ' still found from "+41712345678".
        Assert.Equal(New String() {"anna", "bob"}, c.Contacts.Keys.ToArray)
        Assert.Equal("712345678", c.Contacts("anna").PhoneNo)
        Assert.Equal(New String() {"pals"}, c.Groups.Keys.ToArray)
        Assert.Equal("p", c.Groups("pals").Memo)
        Assert.Equal(New String() {"k1"}, c.GrpCons("g1").ToArray)
        ' Anna is in g1, which was marked for mail at 879. Bob was taken out of g1, so he is not.
        Assert.True(c.GetSendEmail(c.Contacts("anna")))
        Assert.False(c.GetSendEmail(c.Contacts("bob")))
        Assert.Equal("Anna", c.GetContNamebyPhoneNo("+41712345678"))
    End Sub

    <Fact>
    Public Sub Batch_RollsBackWhole_WhenOneStatementFails()
        Dim h As DBHelper = LocalDB.LocalDbHelper
        ' The second statement fails, and 898 expects the first insert to be gone too, so a
        ' statement list runs as one unit. 899 expects the failing column's name in the error
        ' message.
        Assert.ThrowsAny(Of Exception)(Sub() h.ExecuteNonQuery(New List(Of String) From {"insert into groupcontact (groupid,conid) values('g','k')", "insert into nosuchtable values(1)"}, New List(Of Object()) From {Nothing, Nothing}))
        Assert.Equal(0, Rows("select groupid,conid from groupcontact").Count)
        Assert.Contains("nosuchcolumn", Assert.ThrowsAny(Of Exception)(Function() h.ExecuteReader("select nosuchcolumn from autoreply", Nothing)).Message)
    End Sub

    ''' <summary>
    ''' A batch the database refuses (its table is away) stays queued, in order, for the next Save
    ''' when the message is answered Retry, and is given up on Cancel.
    ''' </summary>
    <Fact>
    Public Sub Save_KeepsARefusedBatchForTheNextSave_UnlessCancelled()
        Dim h As DBHelper = LocalDB.LocalDbHelper
        LocalDB.SaveInBox_Db("unread", "GSM", "0712345678", "hello", T0, "COM1", "in1")
        LocalDB.ChangeInboxStat_Db("in1")
        ' Renaming the table makes both queued inbox statements fail. Answering Retry keeps both
        ' in order, and after the rename back the change still finds the inserted row.
        h.ExecuteNonQuery("alter table inbox rename to inbox_away", Nothing)
        SaveAnswering(DialogResult.Retry)
        Assert.Equal(2, LocalDB.GetSaveItemsCount())
        h.ExecuteNonQuery("alter table inbox_away rename to inbox", Nothing)
        LocalDB.Save()
        Assert.Equal(0, LocalDB.GetSaveItemsCount())
        Assert.Equal("read", Rows("select readstat from inbox where id='in1'")(0)(0))

        LocalDB.DelInbox_Db("in1")
        h.ExecuteNonQuery("alter table inbox rename to inbox_away", Nothing)
        ' The same failure answered Cancel drops the queued delete, leaving an empty queue.
        SaveAnswering(DialogResult.Cancel)
        Assert.Equal(0, LocalDB.GetSaveItemsCount())
    End Sub
End Class

Public Class AccessDatabaseTests
    Inherits DatabaseTests

    Protected Overrides Sub UseNewDatabase()
        Global.SMSDeliverer.My.MySettings.Default.DBSelection = "ACCESS"
        ' Overwrites any earlier db.mdb with the blank resource before InitLocalDB opens it.
        File.WriteAllBytes(Path.Combine(SpecialDirectories.CurrentUserApplicationData, "db.mdb"), Global.SMSDeliverer.My.Resources.db)
    End Sub
End Class

Public Class SqlDatabaseTests
    Inherits DatabaseTests

    Protected Overrides Sub UseNewDatabase()
        Environment.SetEnvironmentVariable("SMSDELIVERER_SQLDATA", Path.Combine(SpecialDirectories.CurrentUserApplicationData, Guid.NewGuid.ToString))
        Global.SMSDeliverer.My.MySettings.Default.DBSelection = "SQL"
        Global.SMSDeliverer.My.MySettings.Default.SQLAddr = ".\SQLEXPRESS"
    End Sub

    Public Sub New()
        ' Creates the schema from the script. It runs after the base constructor has built
        ' LocalDB.
        Assert.True(LocalDB.InitDatabase(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "smsdb.sql"))))
    End Sub

    <Fact>
    Public Sub TestConnect_AnswersTrueForThisMachineOnly()
        Assert.True(LocalDB.TestConnect())
        Global.SMSDeliverer.My.MySettings.Default.SQLAddr = "sqlserver.example.com"
        ' InitLocalDB is run again so the new address is used. A name other than this machine's
        ' fails to connect.
        Modpublic.InitLocalDB()
        Assert.False(LocalDB.TestConnect())
    End Sub

    ''' <summary>
    ''' A script whose last GO is followed by a newline, or with two GOs in a row, runs whole.
    ''' </summary>
    <Fact>
    Public Sub InitDatabase_TakesAScriptEndingInGo()
        ' The script holds two GOs in a row and ends in a GO followed by a newline. 962 expects
        ' extra2, which comes after the doubled GO, to exist.
        Assert.True(LocalDB.InitDatabase("create table extra1 (x int)" & vbNewLine & "GO" & vbNewLine & "GO" & vbNewLine & "create table extra2 (y int)" & vbNewLine & "GO" & vbNewLine))
        Assert.Equal(0, LocalDB.LocalDbHelper.ExecuteDataset("select y from extra2", Nothing).Tables(0).Rows.Count)
    End Sub
End Class
