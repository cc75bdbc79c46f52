Imports System.IO

''' <summary>
''' Sending through the gateway stand-in (stubs/Gateway), started here on a port of its own, with
''' one main window for all the tests: its Load ties it to RemoteWeb.LocalWeb for the whole run.
''' </summary>
Public Class SendingTests
    Implements IDisposable

    ''' <summary>
    ''' Shared so the window is built once and reused by every test in the class; the constructor
    ''' runs for each test but creates the window only the first time.
    ''' </summary>
    Private Shared Window As FrmMain
    ''' <summary>
    ''' Each test starts its own gateway process through StartGateway, and Dispose ends it.
    ''' </summary>
    Private Gateway As Process
    ''' <summary>
    ''' A new temp file for each test, handed to the gateway; the tests read back from it the
    ''' requests the gateway received.
    ''' </summary>
    Private ReadOnly LogPath As String = Path.GetTempFileName

    Public Sub New()
        If Window Is Nothing Then
            ' A single copy of the bundled database, opened through the Jet OLE DB provider,
            ' serves all the tests, since the window is made only once.
            Dim DbPath As String = Path.GetTempFileName
            File.WriteAllBytes(DbPath, SMSDeliverer.My.Resources.db)
            Modpublic.LocalDB = New Access_DataSaver("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbPath & ";Persist Security Info=True")
            ' Port 21450 is the one StartGateway passes to the gateway, and this account is the
            ' one the gateway is started with.
            SMSDeliverer.My.MySettings.Default("GatewayUrl") = "http://127.0.0.1:21450/index.php"
            RemoteWeb.LocalWeb.UseName = "demo"
            RemoteWeb.LocalWeb.Pwd = "secret"
            Window = New FrmMain
            Window.Show()
        End If
        ' Tests change these options, so each test starts with both of them off.
        PrgOption.Send_PrefixEnabled = False
        PrgOption.Send_MovefailtoSent = False
    End Sub

    ''' <summary>
    ''' Credit is the gateway's balance for this test. A gateway that is still running is killed and
    ''' waited for first, so the port is free for the new one.
    ''' </summary>
    Private Sub StartGateway(ByVal Credit As Integer)
        If Gateway IsNot Nothing Then Gateway.Kill() : Gateway.WaitForExit()
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "Gateway", "bin", "Debug", "net48", "Gateway.exe")
        ' The arguments are port, user name, password, credit and log path. Standard output is
        ' redirected so the next line can read it.
        Gateway = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ 21450 demo secret " & Credit & " """ & LogPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the gateway writes its first line, so the test goes on only once the
        ' process has started.
        Gateway.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Polls every 50 ms for up to 20 seconds, pumping messages so the window's handlers can run.
    ''' It also returns on timeout, and the asserts that follow then fail.
    ''' </summary>
    Private Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Until As DateTime = Now.AddSeconds(20)
        While Not Done() And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Gateway IsNot Nothing Then Gateway.Kill() : Gateway.WaitForExit()
        PrgOption.Send_PrefixEnabled = False
    End Sub

    <Fact>
    Public Sub LoginIsCheckedByTheGateway()
        StartGateway(5)
        ' The gateway refuses the wrong password. The right one is put back because the shared
        ' account serves the tests after this one.
        RemoteWeb.LocalWeb.Pwd = "wrong"
        Assert.False(RemoteWeb.LocalWeb.SendAuthVerify())
        RemoteWeb.LocalWeb.Pwd = "secret"
        Assert.True(RemoteWeb.LocalWeb.SendAuthVerify())
    End Sub

    <Fact>
    Public Sub ContactsAndNumbersReachTheGatewayAndLandInSent()
        StartGateway(10)
        Dim Ann As New Contact With {.Name = "Ann", .PhoneNo = "0712345678"}
        ' Adding the contact lets its name in the recipient list resolve to its number.
        LocalDB.AllContacts.AddContact(Ann, "")
        PrgOption.Send_PrefixEnabled = True
        PrgOption.Send_PrefixCode = "00"
        ' Counts are taken relative to the rows already in the shared window.
        Dim SentBefore As Integer = Window.DGridSent.Rows.Count
        ' Country 0 is India, 91: a leading zero goes, a number that starts with 91 is kept.
        Window.SendSMSToOutBox("", "Ann;0799999999;91788888888", "0", "Hi <name> <phone>", "me")
        ' With country 0 and prefix 00, the contact's 0712345678 loses its zero, gains 91 and then
        ' the prefix, giving 0091712345678, while its <phone> placeholder becomes 712345678.
        WaitFor(Function() Window.DGridSent.Rows.Count = SentBefore + 3)

        Dim Log As String = File.ReadAllText(LogPath)
        Assert.Contains("to=0091712345678" & vbTab & "sender=me" & vbTab & "message=Hi Ann 712345678", Log)
        Assert.Contains("to=0091799999999" & vbTab & "sender=me", Log)
        Assert.Contains("to=0091788888888" & vbTab & "sender=me", Log)
        Assert.Equal(SentBefore + 3, Window.DGridSent.Rows.Count)
        ' The Sent grid shows the contact's name and keeps the stored number, without the 00
        ' prefix, in the cell's Tag.
        Assert.Equal("91712345678", Window.DGridSent.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("sentfrom").Value = "Ann").Cells("sentfrom").Tag)
        ' Saved first, so the SQL query that follows finds the new rows.
        LocalDB.Save()
        Dim Sent As DataTable = LocalDB.LocalDbHelper.ExecuteDataset("select msg_id,seq_id,billcredit from sent where tono='91788888888'", Nothing).Tables(0)
        ' The gateway's message id is stored as two digit groups joined by a hyphen, and one
        ' credit is billed for this text.
        Assert.Matches("^\d+-\d+$", Sent.Rows(0)("msg_id").ToString)
        Assert.Equal("1", Sent.Rows(0)("billcredit").ToString)

        ' No country (a reply to a number that is no contact): the number goes as it stands.
        PrgOption.Send_PrefixEnabled = False
        ' With no country and the prefix off, both the + number and the one with a leading zero go
        ' out unchanged.
        Window.SendSMSToOutBox("", "+8613800000001;013800000005", "", "Re", "me")
        WaitFor(Function() Window.DGridSent.Rows.Count = SentBefore + 5)
        Assert.Contains("to=+8613800000001" & vbTab & "sender=me" & vbTab & "message=Re", File.ReadAllText(LogPath))
        Assert.Contains("to=013800000005" & vbTab & "sender=me" & vbTab & "message=Re", File.ReadAllText(LogPath))
    End Sub

    <Fact>
    Public Sub TwoTextsToOneNumberAtOnceBothReachTheGateway()
        StartGateway(10)
        Dim SentBefore As Integer = Window.DGridSent.Rows.Count
        Window.SendSMSToOutBox("", "0733333333", "0", "First", "me")
        ' Two texts to the same number, sent back to back; with the prefix off, 0733333333 becomes
        ' 91733333333 for both.
        Window.SendSMSToOutBox("", "0733333333", "0", "Second", "me")
        WaitFor(Function() Window.DGridSent.Rows.Count = SentBefore + 2)
        Assert.Contains("to=91733333333" & vbTab & "sender=me" & vbTab & "message=First", File.ReadAllText(LogPath))
        Assert.Contains("to=91733333333" & vbTab & "sender=me" & vbTab & "message=Second", File.ReadAllText(LogPath))
    End Sub

    <Fact>
    Public Sub TooLittleCreditGoesToOutboxAndResendSendsIt()
        ' A credit of 1 is too little for two recipients. Both land in the Outbox with a failed
        ' status, and the text never reaches the log.
        StartGateway(1)
        Dim SentBefore As Integer = Window.DGridSent.Rows.Count
        ' The text holds %, &, +, #, ~, ^ and =, so the check at the end shows how the request
        ' escapes it.
        Window.SendSMSToOutBox("", "0711111111;0722222222", "0", "50% & more+ #1 ~^ m5=c5", "me")
        WaitFor(Function() Window.DGridOutbox.Rows.Count = 2)
        Assert.Equal(2, Window.DGridOutbox.Rows.Count)
        Assert.Contains("fail", Window.DGridOutbox.Rows(0).Cells("outstatus").Value.ToString)
        Assert.DoesNotContain("message=50%", File.ReadAllText(LogPath))
        Assert.Equal("50% & more+ #1 ~^ m5=c5", Window.DGridOutbox.Rows(0).Cells("outmessage").Value)

        ' The gateway is restarted with enough credit on the same log file; selecting every Outbox
        ' row makes the button resend both.
        StartGateway(5)
        Window.DGridOutbox.SelectAll()
        Window.TBtn_Out_Resent.PerformClick()
        WaitFor(Function() Window.DGridOutbox.Rows.Count = 0)
        Assert.Equal(0, Window.DGridOutbox.Rows.Count)
        Assert.Equal(SentBefore + 2, Window.DGridSent.Rows.Count)
        ' The text is escaped once, in the request, also after the resend from the Outbox.
        Assert.Contains("to=91722222222" & vbTab & "sender=me" & vbTab & "message=50% & more+ #1 ~^ m5=c5", File.ReadAllText(LogPath))
    End Sub

    ''' <summary>
    ''' An entry of a number file that is only quotes is skipped, and a file that can't be read is
    ''' pointed out.
    ''' </summary>
    <Fact>
    Public Sub NumberFileSendsEachNumberOrSaysWhyNot()
        StartGateway(10)
        Dim NumberFile As String = Path.GetTempFileName
        ' The first line is an entry of two quote characters followed by a number, comma
        ' separated; the second line is a number. Two sends are expected.
        File.WriteAllText(NumberFile, """"",0733333333" & vbLf & "0744444444")
        Window.SendSMSToOutBox(NumberFile, "", "0", "From file", "me")
        WaitFor(Function() File.ReadAllText(LogPath).Contains("to=91744444444"))
        Assert.Contains("to=91733333333" & vbTab & "sender=me" & vbTab & "message=From file", File.ReadAllText(LogPath))
        Assert.Contains("to=91744444444" & vbTab & "sender=me" & vbTab & "message=From file", File.ReadAllText(LogPath))

        ' Once the file is deleted, the same call can't read it and must show a message, which
        ' SaysSomething closes.
        File.Delete(NumberFile)
        Assert.True(StartupTests.SaysSomething(Sub() Window.SendSMSToOutBox(NumberFile, "", "0", "From file", "me")))
    End Sub

    ''' <summary>
    ''' The schedules of the window's own schedule thread: an edited one goes out with its new
    ''' sender, and a monthly one that sent on this day in another month sends again. Each is set to
    ''' the current minute, not too near its end.
    ''' </summary>
    <Fact>
    Public Sub SchedulesSendWithTheEditedSenderAndEachMonth()
        StartGateway(10)
        ' Waiting until before second 45 leaves at least 15 seconds of the current minute for the
        ' schedule thread to pick up the item.
        WaitFor(Function() Now.Second < 45)
        ' The item is added under a past time with sender "old", then saved under the same name
        ' with sender "new" and the current minute; the log must show the new sender.
        Window.AddToScheduleGrid("edited", "", "0731111111;", "0", "Edited", "old", "", "0;2000-01-01 00:00")
        Window.SaveScheduleItem("edited", "", "0731111111;", "0", "Edited", "new", "", "0;" & Format(Now, "yyyy-MM-dd HH:mm"))
        WaitFor(Function() File.ReadAllText(LogPath).Contains("message=Edited"))
        Assert.Contains("to=91731111111" & vbTab & "sender=new" & vbTab & "message=Edited", File.ReadAllText(LogPath))

        WaitFor(Function() Now.Second < 45)
        ' Added with a time an hour ahead, the item can't send yet. It is then taken from the
        ' window's private ScheduleList so its fields can be changed in place.
        Window.AddToScheduleGrid("monthly", "", "0732222222;", "0", "Monthly", "me", "", "2;2000-01-01 " & Format(Now.AddHours(1), "HH:mm") & ";00")
        Dim Item As ScheduleRecord = CType(GetType(FrmMain).GetField("ScheduleList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), Dictionary(Of String, ScheduleRecord))("monthly")
        ' The last run is put on this day and time of December last year, and the options are then
        ' set to the current minute and today's day less one.
        Item.LastRunTime = New DateTime(Now.Year - 1, 12, Now.Day, Now.Hour, Now.Minute, 0)
        Item.schOptions = "2;2000-01-01 " & Format(Now, "HH:mm") & ";" & Format(Now.Day - 1, "00")
        WaitFor(Function() File.ReadAllText(LogPath).Contains("message=Monthly"))
        Assert.Contains("to=91732222222" & vbTab & "sender=me" & vbTab & "message=Monthly", File.ReadAllText(LogPath))
    End Sub
End Class
