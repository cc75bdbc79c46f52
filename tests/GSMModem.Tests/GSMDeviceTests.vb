Imports System.Diagnostics
Imports System.Threading

Public Class GSMDeviceTests
    ''' <summary>
    ''' The same number 110 is passed to Modem.exe at 571, and the IMEI asserted at 579 ends in 110,
    ''' so the port, the start argument and the expected IMEI move together.
    ''' </summary>
    Private Const Port As String = "/dev/ttyUSB110"

    Private Shared Sub Add(ByVal seen As List(Of String), ByVal line As String)
        SyncLock seen
            seen.Add(line)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Polls every 100 ms for up to 20 seconds, taking the lock because lines arrive on the
    ''' process-output and device-event threads. On timeout the failure message lists everything
    ''' seen so far.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal seen As List(Of String), ByVal text As String)
        Dim until As DateTime = Now.AddSeconds(20)
        While Now < until
            SyncLock seen
                If seen.Any(Function(l) l.Contains(text)) Then Return
            End SyncLock
            Thread.Sleep(100)
        End While
        Assert.Fail("not seen: " & text & vbLf & String.Join(vbLf, seen))
    End Sub

    ''' <summary>
    ''' DetectDevice and GSMDevice through the serial-port stand-in against the modem stand-in:
    ''' detect, batch mode (AT+CMMS=1) on a running modem, send (a message with no text fails and
    ''' the next one is still sent), receive a long SMS, hang up a call, see the connection drop
    ''' though a state handler failed once.
    ''' </summary>
    <Fact>
    Public Sub RunsAgainstTheModemStandIn()
        Dim modem As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modem.exe") & """ 110") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim modemSaw As New List(Of String), devSaw As New List(Of String)
        ' At end of stream OutputDataReceived gives Nothing as Data. Appending "" turns it into an
        ' empty string, so the Contains call in WaitFor never meets a null.
        AddHandler modem.OutputDataReceived, Sub(s, e) Add(modemSaw, e.Data & "")
        modem.BeginOutputReadLine()
        Dim dev As GSMDevice = Nothing
        Try
            WaitFor(modemSaw, "modem ready")
            ' Detection only starts once the modem process has printed "modem ready"; probing
            ' before that would find nothing on the port.
            Dim found As DetectDevice = DetectDevice.DetectComport(Port)
            Assert.Equal({"Ready", "StandIn", "350000000000110", "85", "21", "+8613800100500"}, {found.Status, found.Brand, found.IMEI, found.Battery.ToString, found.Signal.ToString, found.SMSC})

            Dim running As New GSMModem(Port, found.BaudRate)
            running.StartRun()
            ' A separate GSMModem is started, asked for AT+CMMS=1 and stopped before the GSMDevice
            ' opens the same port.
            Assert.True(running.SendCMMS())
            running.StopRun()

            dev = New GSMDevice(Port, found.BaudRate)
            AddHandler dev.ReceivedSMS, Sub(fromNo, msg, encode, comPort) Add(devSaw, fromNo & ": " & msg)
            AddHandler dev.ComingCall, Sub(fromNo, d) d.HangupComingCall()
            AddHandler dev.PhoneConStateChanged, Sub(comPort, errInfo, state) Add(devSaw, "state " & state)
            ' This second state handler throws on its first call only. The test still expects
            ' "state False" from the first handler at 621, so one failing handler must not stop
            ' later state reports.
            Dim threw As Boolean = False
            AddHandler dev.PhoneConStateChanged, Sub(comPort, errInfo, state)
                                                     If threw Then Return
                                                     threw = True
                                                     Throw New InvalidOperationException("a state handler failed")
                                                 End Sub
            AddHandler dev.SendFailed, Sub(sms, d, errInfo) Add(devSaw, "failed " & sms.DestNo)
            Dim errMsg As String = ""
            Assert.True(dev.StartRun(errMsg), errMsg)

            ' The first message has no SMSData and must raise SendFailed. The second must still
            ' reach the modem, with '+', '&' and '%' arriving unchanged.
            dev.PushOneSMS(New OutGoingSMS With {.DestNo = "+8613912345670"})
            dev.PushOneSMS(New OutGoingSMS With {.DestNo = "+8613912345678", .SMSData = "1+1=2 & 5% off"})
            WaitFor(devSaw, "failed +8613912345670")
            WaitFor(modemSaw, "sent to +8613912345678: 1+1=2 & 5% off")

            Dim text As String = String.Join(" ", Enumerable.Repeat("A long message.", 12))
            modem.StandardInput.WriteLine("sms +8613800000001 " & text)
            WaitFor(devSaw, "+8613800000001: " & text)

            ' Kept in the phone, a message is read once; the connection probe then lists it.
            PrgOption.Rec_DelFromPhone = False
            modem.StandardInput.WriteLine("sms +8613800000002 Keep me")
            WaitFor(devSaw, "+8613800000002: Keep me")
            ' The seven-second wait gives the device time to probe the connection again while the
            ' message is still kept in the phone. Assert.Single then shows that it was raised as
            ' received only once.
            Thread.Sleep(7000)
            ' The option is restored before the assertion, so a failing assertion does not leave
            ' it False for later code.
            PrgOption.Rec_DelFromPhone = True
            Assert.Single(devSaw.FindAll(Function(l) l.Contains("Keep me")))

            modem.StandardInput.WriteLine("call +8613800000003")
            WaitFor(modemSaw, "hung up the call from +8613800000003")

            modem.StandardInput.WriteLine("quit")
            WaitFor(devSaw, "state False")
        Finally
            ' Runs even after a failed assertion: the device releases the port, and a modem that
            ' ignores "quit" for 3 seconds is killed.
            If dev IsNot Nothing Then dev.StopRun()
            If Not modem.HasExited Then
                modem.StandardInput.WriteLine("quit")
                If Not modem.WaitForExit(3000) Then modem.Kill()
            End If
        End Try
    End Sub
End Class
