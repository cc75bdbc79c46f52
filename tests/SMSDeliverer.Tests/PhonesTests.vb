Imports System.IO
Imports System.Threading

''' <summary>
''' Phones: FrmMain loaded on a fresh database, its handlers called as GSMDevice raises them (from
''' another thread); the auto replies are caught where they leave for the gateway.
''' </summary>
Public Class PhonesTests
    Implements IDisposable

    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "phones-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Frm As FrmMain
    Private ReadOnly AtGateway As New List(Of OutGoingSMS)

    Public Sub New()
        Directory.CreateDirectory(Dir)
        File.WriteAllBytes(Path.Combine(Dir, "db.mdb"), Global.SMSDeliverer.My.Resources.Resources.db)
        LocalDB = New Access_DataSaver("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Dir, "db.mdb"))
        Dim pars() As Object = {LocalDB.LocalDbHelper.CreateParmeter("@id", "r1"), LocalDB.LocalDbHelper.CreateParmeter("@keywords", "price;cost"), LocalDB.LocalDbHelper.CreateParmeter("@reply", "Ten dollars")}
        LocalDB.LocalDbHelper.ExecuteNonQuery("insert into autoreply (id,keywords,reply) values (@id,@keywords,@reply)", pars)
        Frm = New FrmMain
        Frm.Show()
        Dim cont As New Contact With {.Name = "Ann", .PhoneNo = "15550000001", .SendEmail = True}
        LocalDB.AllContacts.AddContact(cont, "")
        Frm.ToolTxtARSendID.Text = "Shop"
        PrgOption.RP_AutoEnable = True
        PrgOption.RP_KeysCanAnywhere = False
        PrgOption.RP_IgnoreInternational = True
        PrgOption.RP_LocalcountryCode = "001"
        PrgOption.RP_MustFromcontacts = False
        PrgOption.RP_BlackListEnabled = False
        PrgOption.RP_KeyfileEnabled = False
        PrgOption.RP_LogEnabled = False
        PrgOption.Rec_ExportEnabled = False
        AddHandler RemoteWeb.LocalWeb.ReqWorker.SendFailed, AddressOf Caught
        AddHandler RemoteWeb.LocalWeb.ReqWorker.SendSuccess, AddressOf Caught
    End Sub

    ''' <summary>
    ''' FrmMain_Load attaches the form to the shared gateway worker for good: let go of this one, so
    ''' that a disposed form does not stand in the way of the next test's.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each name As String In {"SendFailedEvent", "SendSuccessEvent"}
            Dim field = GetType(RequestWorker).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim handlers As [Delegate] = field.GetValue(RemoteWeb.LocalWeb.ReqWorker)
            For Each d As [Delegate] In If(handlers Is Nothing, New [Delegate]() {}, handlers.GetInvocationList)
                If d.Target Is Frm OrElse d.Target Is Me Then handlers = [Delegate].Remove(handlers, d)
            Next
            field.SetValue(RemoteWeb.LocalWeb.ReqWorker, handlers)
        Next
        Frm.Dispose()
    End Sub

    Private Sub Caught(ByVal pck As RequestPck)
        SyncLock AtGateway
            AtGateway.AddRange(pck.AllSMSList)
        End SyncLock
    End Sub

    ''' <summary>Raises the handler on a worker thread, as GSMDevice does, and pumps the UI until it has run.</summary>
    Private Sub Raise(ByVal raiseIt As Action, ByVal done As Func(Of Boolean))
        Dim t As New Thread(Sub() raiseIt())
        t.Start()
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Pumps the UI until the replies to these numbers reached the gateway, then a second more.</summary>
    Private Function RepliesTo(ByVal ParamArray numbers() As String) As Dictionary(Of String, OutGoingSMS)
        Dim got As New Dictionary(Of String, OutGoingSMS)
        Dim until As Date = Now.AddSeconds(20)
        Dim quiet As Date = Date.MaxValue
        While Now < until AndAlso Now < quiet
            Application.DoEvents()
            Thread.Sleep(20)
            SyncLock AtGateway
                For Each sms As OutGoingSMS In AtGateway
                    got(sms.DestNo) = sms
                Next
            End SyncLock
            If quiet = Date.MaxValue AndAlso numbers.All(Function(n) got.ContainsKey(n)) Then quiet = Now.AddSeconds(1)
        End While
        Return got
    End Function

    Private Sub Receive(ByVal FromNo As String, ByVal Msg As String)
        Dim rows As Integer = Frm.DGridInbox.Rows.Count
        Raise(Sub() Frm.OnReceivedSMS(FromNo, Msg, "GSM", "/dev/ttyUSB7"), Function() Frm.DGridInbox.Rows.Count > rows)
    End Sub

    <Fact>
    Public Sub ReceivedSMSGoesIntoTheInboxAsUnread()
        PrgOption.RP_AutoEnable = False
        PrgOption.Rec_ExportEnabled = True
        PrgOption.Rec_ExportFilePath = Path.Combine(Dir, "rev_log.csv")
        PrgOption.Rec_ExportFileEncoding = 6
        ' Another folder on screen: with the Inbox shown, the row that becomes current is read at once.
        Frm.TabControl1.SelectedTab = Frm.TabSentbox
        Receive("+15550000001", "Hello, you")

        Dim row As DataGridViewRow = Frm.DGridInbox.Rows(0)
        Assert.Equal("unread", row.Cells("read").Value)
        Assert.Equal("Ann", row.Cells("infrom").Value)
        Assert.Equal("+15550000001", row.Cells("infrom").ToolTipText)
        Assert.Equal("Hello, you", row.Cells("inmessage").Value)
        Assert.Equal("Inbox (1 new)", Frm.Treefolder.Nodes(0).Nodes("inbox").Text)
        Assert.Equal(row.Cells("indate").Value, Frm.TLblLastRec.Text)
        Assert.EndsWith(",+15550000001,""Hello, you""" & vbCrLf, File.ReadAllText(Path.Combine(Dir, "rev_log.csv"), System.Text.Encoding.UTF8))

        LocalDB.Save()
        Dim saved As DataTable = LocalDB.LocalDbHelper.ExecuteDataset("select readstat,encodingname,fromno,message,fromcomport from inbox where id=@id", _
            New Object() {LocalDB.LocalDbHelper.CreateParmeter("@id", row.Cells("inid").Value)}).Tables(0)
        Assert.Equal(New Object() {"unread", "GSM", "+15550000001", "Hello, you", "/dev/ttyUSB7"}, saved.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub AutoReplyRules()
        File.WriteAllLines(Path.Combine(Dir, "keys.txt"), {"hours;open,From 9 to 5, Monday to Friday"})
        File.WriteAllLines(Path.Combine(Dir, "black.txt"), {"5550000009"})
        PrgOption.RP_KeyfileEnabled = True
        PrgOption.RP_KeyfilePath = Path.Combine(Dir, "keys.txt")
        PrgOption.RP_BlackListEnabled = True
        PrgOption.RP_BlackListFilePath = Path.Combine(Dir, "black.txt")
        Receive("5550000002", " PRICE ")                 ' the whole text: replied
        Receive("5550000003", "what is the price")       ' a keyword inside, not anywhere: none
        Receive("5550000004", "open")                    ' the keyword file's rule
        Receive("5550000009", "price")                   ' blacklisted: none
        Receive("+445550000005", "price")                ' another country: none
        Receive("+15550000006", "price")                 ' this country: replied
        Dim got = RepliesTo("5550000002", "5550000004", "+15550000006")
        Assert.Equal({"+15550000006", "5550000002", "5550000004"}, got.Keys.OrderBy(Function(k) k).ToArray)
        Assert.Equal("Ten dollars", got("5550000002").SMSData)
        Assert.Equal("Shop", got("5550000002").SenderId)
        Assert.Equal("From 9 to 5, Monday to Friday", got("5550000004").SMSData)

        AtGateway.Clear()
        PrgOption.RP_KeysCanAnywhere = True
        PrgOption.RP_MustFromcontacts = True
        Receive("5550000007", "what does it cost")       ' anywhere, but not a contact: none
        Receive("15550000001", "what does it cost")      ' anywhere, from Ann: replied
        Assert.Equal({"15550000001"}, RepliesTo("15550000001").Keys.ToArray)
    End Sub

    ''' <summary>
    ''' The Auto Reply grid's Add: moving to another row commits a new row, as does a second Add.
    ''' </summary>
    <Fact>
    Public Sub AutoReplyGridAddsNewRows()
        Frm.TabControl1.SelectedTab = Frm.TabAutoReply
        Frm.AutoreplyBindingSource.AddNew()
        For Each Cell As String() In {New String() {"keywords", "hours"}, New String() {"reply", "Nine to five"}}
            Frm.DGridAutoreply.CurrentCell = Frm.DGridAutoreply.Rows(1).Cells(Cell(0))
            Frm.DGridAutoreply.BeginEdit(True)
            Frm.DGridAutoreply.EditingControl.Text = Cell(1)
        Next
        Frm.DGridAutoreply.CurrentCell = Frm.DGridAutoreply.Rows(0).Cells("keywords")
        Application.DoEvents()
        Assert.Equal(0, Frm.DGridAutoreply.CurrentRow.Index)
        Assert.Equal("hours", Frm.DGridAutoreply.Rows(1).Cells("keywords").Value)
        Frm.AutoreplyBindingSource.AddNew()
        Frm.AutoreplyBindingSource.AddNew()
        Application.DoEvents()
        Assert.Equal(4, Frm.DGridAutoreply.Rows.Count)
        Assert.False(Frm.DGridAutoreply.Columns("id").Visible)
        Dim ids As New List(Of String)
        For Each row As DataGridViewRow In Frm.DGridAutoreply.Rows
            ids.Add(row.Cells("id").Value)
        Next
        Assert.Equal(4, ids.Distinct.Count)
        Assert.Equal({"", ""}, {Frm.DGridAutoreply.Rows(3).Cells("keywords").Value, Frm.DGridAutoreply.Rows(3).Cells("reply").Value})
    End Sub

    <Fact>
    Public Sub IncomingCallIsHungUpAndAnsweredBySMS()
        ' The GSMDevice runs on a plain file in place of the modem's tty, which keeps what it is sent.
        Dim port As String = Path.Combine(Dir, "ttyUSB8")
        File.WriteAllText(port, "")
        Dim dev As New GSMDevice(port, 115200)
        Assert.True(dev.StartRun(""))
        PrgOption.CA_HangupEnabled = True
        PrgOption.CA_AutoRelyEnabled = True
        PrgOption.CA_AutoReplyMsg = "Busy, write please"
        Try
            Raise(Sub() Frm.OnComingCall("5550000010", dev), Function() File.ReadAllText(port).Contains("ATH" & vbCr))
            Assert.Contains("ATH" & vbCr, File.ReadAllText(port))
            Assert.Equal("Busy, write please", RepliesTo("5550000010")("5550000010").SMSData)
        Finally
            dev.StopRun()
        End Try
    End Sub
End Class
