Imports Microsoft.Reporting.WinForms

''' <summary>The four report classes over a database holding two days of messages, as FrmReport runs them.</summary>
Public Class ReportsTests
    Implements IDisposable
    ''' <summary>
    ''' Day1 and Day2 are the only two days the constructor's messages fall on, and every report
    ''' range below is built from them.
    ''' </summary>
    Private ReadOnly Day1 As New Date(2024, 3, 1)
    Private ReadOnly Day2 As New Date(2024, 3, 2)
    ''' <summary>
    ''' Done is set by Complete and reset by Report, so one event serves several reports in turn; a
    ''' completion that comes before Report starts waiting still leaves it set and is not missed.
    ''' </summary>
    Private Done As New Threading.ManualResetEvent(False)
    Private Result As ReportDataSource
    Private ResultMsg As String

    ''' <summary>
    ''' Each test gets a fresh copy of the bundled database. The Access selection is set before
    ''' InitLocalDB so that the copy just written is the one opened. Five rows follow: three sent
    ''' (Day1 at 9 h and 22 h, a failed one on Day2 at 8 h) and two received (Day1 at 10 h, Day2 at
    ''' 11 h).
    ''' </summary>
    Public Sub New()
        Global.SMSDeliverer.My.MySettings.Default.DBSelection = "ACCESS"
        IO.File.WriteAllBytes(IO.Path.Combine(FileIO.SpecialDirectories.CurrentUserApplicationData, "db.mdb"), Global.SMSDeliverer.My.Resources.db)
        Modpublic.InitLocalDB()
        LocalDB.SaveSentBox_Db("s1", "5550001", "", "Hello world", Day1.AddHours(9), "Success", "", "m1", "1", "q1")
        LocalDB.SaveSentBox_Db("s2", "5550002", "", "See you", Day1.AddHours(22), "Success", "", "m2", "1", "q2")
        LocalDB.SaveSentBox_Db("s3", "5550003", "", "Later", Day2.AddHours(8), "Failed", "", "m3", "0", "q3")
        LocalDB.SaveInBox_Db("0", "GSM", "5550001", "Hello, hello. World", Day1.AddHours(10), "COM1", "r1")
        LocalDB.SaveInBox_Db("0", "GSM", "5550002", "world peace", Day2.AddHours(11), "COM1", "r2")
        ' The rows are saved once here, so every test's reports start from the same five messages.
        LocalDB.Save()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the shared LocalDB so that no test goes on using the database another test
        ' opened.
        Modpublic.LocalDB = Nothing
    End Sub

    ''' <summary>
    ''' Complete has the shape of each report class's completion event, a data source and a message.
    ''' It stores both before setting Done, so Report reads them only after they are written.
    ''' </summary>
    Private Sub Complete(ByVal Rds As ReportDataSource, ByVal Msg As String)
        Result = Rds
        ResultMsg = Msg
        Done.Set()
    End Sub

    ''' <summary>Waits for the completion event, pumping messages in case a form's context is current.</summary>
    Private Function Report() As DataTable
        ' Waits at most 20 seconds in 20 ms steps. DoEvents lets a completion that is raised
        ' through the message loop get through while the test thread waits.
        Dim Until As Date = Now.AddSeconds(20)
        Do Until Done.WaitOne(20) OrElse Now > Until
            Application.DoEvents()
        Loop
        ' Rearms Done for the next report in the same test, as
        ' CancelWithNoQueryRunningCancelsNothing runs four in a row.
        Done.Reset()
        ' An empty message is the completion's sign of success; any other text fails the test
        ' before the table is read.
        Assert.Equal("", ResultMsg)
        ' Callers narrow the returned DataTable to the typed table of their own report.
        Return CType(Result.Value, DataTable)
    End Function

    ''' <summary>
    ''' Each of the four helpers attaches Complete before starting the query; a completion raised
    ''' with no handler attached would reach nothing, and Report would wait out its full time.
    ''' </summary>
    Private Function RecReport(ByVal StartTime As Date, ByVal EndTime As Date) As DataTable
        Dim Cls As New ClsRec
        AddHandler Cls.CompleteGetRecMsg, AddressOf Complete
        Cls.GetRecMsg(StartTime, EndTime)
        Return Report()
    End Function

    Private Function KOIReport(ByVal StartTime As Date, ByVal EndTime As Date) As DataTable
        Dim Cls As New ClsKOI
        AddHandler Cls.CompleteKOI, AddressOf Complete
        Cls.GetKOI(StartTime, EndTime)
        Return Report()
    End Function

    Private Function SentRecReport(ByVal StartTime As Date, ByVal EndTime As Date) As DataTable
        Dim Cls As New ClsRecSentAnalysis
        AddHandler Cls.CompleteGetSentRecAys, AddressOf Complete
        Cls.GetSentRecAys(StartTime, EndTime)
        Return Report()
    End Function

    Private Function SentReport(ByVal StartTime As Date, ByVal EndTime As Date) As DataTable
        Dim Cls As New ClsSent
        AddHandler Cls.CompleteGetSentMsg, AddressOf Complete
        Cls.GetSentMsg(StartTime, EndTime)
        Return Report()
    End Function

    <Fact>
    Public Sub ReceivedMessagesOfTheRange()
        ' The range ends one second before Day2 begins, so only the received message of Day1 at 10
        ' h is in it; the one of Day2 at 11 h is not.
        Dim Dt As dbDataSet.DT_SentDataTable = RecReport(Day1, Day1.AddDays(1).AddSeconds(-1))
        Assert.Equal(1, Dt.Count)
        Assert.Equal("5550001", Dt(0).PhoneNo)
        Assert.Equal("Hello, hello. World", Dt(0).Message)
        Assert.Equal(Day1.AddHours(10), Dt(0).SendTime)
    End Sub

    <Fact>
    Public Sub KeywordCountsAddUp()
        ' Both received texts are in range. "Hello, hello. World" and "world peace" give hello 2,
        ' world 2 and peace 1, so keywords are expected in lower case and without punctuation.
        Dim Dt As dbDataSet.DT_KOIDataTable = KOIReport(Day1, Day2.AddDays(1))
        ' ToDictionary throws on a repeated key, so this also checks that each keyword has only
        ' one row.
        Dim Counts = Dt.Cast(Of dbDataSet.DT_KOIRow).ToDictionary(Function(r) r.Keywords, Function(r) r.Count)
        Assert.Equal(3, Counts.Count)
        Assert.Equal(2, Counts("hello"))
        Assert.Equal(2, Counts("world"))
        Assert.Equal(1, Counts("peace"))
    End Sub

    <Fact>
    Public Sub SentAndReceivedPerDay()
        ' Day1 has two sent messages and one received, Day2 one sent (the failed one) and one
        ' received. RecCount is compared as a string and SentCount as a number.
        Dim Dt As dbDataSet.DT_SentRecDataTable = SentRecReport(Day1, Day2.AddDays(1))
        ' Sorting by day puts Day1 first whatever order the rows come back in.
        Dim Days = Dt.Cast(Of dbDataSet.DT_SentRecRow).OrderBy(Function(r) r.SentRecTime).ToList
        Assert.Equal(2, Days.Count)
        Assert.Equal(Day1, Days(0).SentRecTime)
        Assert.Equal(2, Days(0).SentCount)
        Assert.Equal("1", Days(0).RecCount)
        Assert.Equal(Day2, Days(1).SentRecTime)
        Assert.Equal(1, Days(1).SentCount)
        Assert.Equal("1", Days(1).RecCount)
    End Sub

    <Fact>
    Public Sub SentMessagesOfTheRange()
        ' Both of Day1's sent messages are in range; the failed one of Day2 at 8 h is not.
        Dim Dt As dbDataSet.DT_SentDataTable = SentReport(Day1, Day1.AddDays(1).AddSeconds(-1))
        Assert.Equal({"5550001", "5550002"}, Dt.Cast(Of dbDataSet.DT_SentRow).Select(Function(r) r.PhoneNo).OrderBy(Function(p) p))
        ' Single also checks that this number occurs only once in the report.
        Dim Row = Dt.Cast(Of dbDataSet.DT_SentRow).Single(Function(r) r.PhoneNo = "5550002")
        Assert.Equal("See you", Row.Message)
        Assert.Equal("Success", Row.Status)
        Assert.Equal("m2", Row.Msg_id)
        Assert.Equal(Day1.AddHours(22), Row.SendTime)
    End Sub

    <Fact>
    Public Sub SentMsgFrmsAdapterFillsEverySentMessage()
        ' The adapter reads every sent row with no range. ClearBeforeFill empties the table before
        ' each fill, so the second Fill returns 3 rather than stacking onto the first three.
        Dim Adapter As New dbDataSetTableAdapters.DT_SentTableAdapter With {.ClearBeforeFill = True}
        Dim Dt As New dbDataSet.DT_SentDataTable
        Adapter.Fill(Dt)
        Assert.Equal(3, Adapter.Fill(Dt))
        Assert.Equal({"5550001", "5550002", "5550003"}, Dt.Cast(Of dbDataSet.DT_SentRow).Select(Function(r) r.PhoneNo).OrderBy(Function(p) p))
    End Sub

    ''' <summary>As FrmReport and SentMsgFrm cancel on closing: before the query has started, and after it has finished.</summary>
    <Fact>
    Public Sub CancelWithNoQueryRunningCancelsNothing()
        ' Each class is cancelled before any query has started and again after its query has
        ' completed; neither cancel may raise a completion, so Done must be unset at the end.
        Dim Rec As New ClsRec, KOI As New ClsKOI, SentRec As New ClsRecSentAnalysis, Sent As New ClsSent
        AddHandler Rec.CompleteGetRecMsg, AddressOf Complete
        AddHandler KOI.CompleteKOI, AddressOf Complete
        AddHandler SentRec.CompleteGetSentRecAys, AddressOf Complete
        AddHandler Sent.CompleteGetSentMsg, AddressOf Complete
        ' CancelRequest has the EventHandler signature so it can be hooked to a closing event;
        ' here it is called directly, with Nothing for both sender and arguments.
        Dim Cancels As EventHandler() = {AddressOf Rec.CancelRequest, AddressOf KOI.CancelRequest, AddressOf SentRec.CancelRequest, AddressOf Sent.CancelRequest}
        For Each Cancel In Cancels
            Cancel(Nothing, Nothing)
        Next
        ' Each query is waited for before the next one starts, and Report resets Done after each,
        ' so the final check sees only what the late cancels do.
        Rec.GetRecMsg(Day1, Day2) : Report()
        KOI.GetKOI(Day1, Day2) : Report()
        SentRec.GetSentRecAys(Day1, Day2) : Report()
        Sent.GetSentMsg(Day1, Day2) : Report()
        For Each Cancel In Cancels
            Cancel(Nothing, Nothing)
        Next
        ' WaitOne(0) returns at once; False means no completion came after Report's last reset.
        Assert.False(Done.WaitOne(0))
    End Sub

    <Fact>
    Public Sub ARangeWithoutMessagesGivesEmptyReports()
        ' A whole year with no messages; each report must still complete with an empty message and
        ' an empty table.
        Dim StartTime As New Date(2023, 1, 1), EndTime As New Date(2023, 12, 31)
        Assert.Empty(RecReport(StartTime, EndTime).Rows)
        Assert.Empty(KOIReport(StartTime, EndTime).Rows)
        Assert.Empty(SentRecReport(StartTime, EndTime).Rows)
        Assert.Empty(SentReport(StartTime, EndTime).Rows)
    End Sub
End Class
