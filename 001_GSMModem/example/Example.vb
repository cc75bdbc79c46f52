''' <summary>
''' The GSMModem example: mono GSMModemExample.exe [port] [number [text]]
''' Detects the modem on the port (DetectDevice), starts a GSMDevice on it, sends one SMS to the
''' number if one is given (PushOneSMS), then shows each SMS received, hangs up each call and shows
''' the connection state, until Enter.
''' </summary>
Module Example
    Private WithEvents Dev As GSMDevice
    ''' <summary>
    ''' Holds the last state text that was printed, so a repeated state is not printed again; it
    ''' starts empty, so the first event always prints.
    ''' </summary>
    Private ConState As String = ""

    Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), "/dev/ttyUSB0")
        Console.WriteLine("Serial ports: " & String.Join(", ", DetectDevice.LastComports))
        Dim found As DetectDevice = DetectDevice.DetectComport(port)
        Console.WriteLine("Detected " & port & ": " & found.Status & "; " & found.Brand & " " & found.Model & ", IMEI " & found.IMEI &
                          ", battery " & found.Battery & ", signal " & found.Signal & ", SMSC " & found.SMSC)
        ' Only a "Ready" status goes on; any other status ends the program after the detection
        ' line.
        If found.Status <> "Ready" Then Return
        ' Opens the device at the baud rate that detection found for this port.
        Dev = New GSMDevice(port, found.BaudRate)
        Dim errMsg As String = ""
        ' StartRun returns False and puts the reason in errMsg through the ByRef argument.
        If Not Dev.StartRun(errMsg) Then
            Console.WriteLine("Can not start: " & errMsg)
            Return
        End If
        Console.WriteLine("Started; connected: " & Dev.CurPhoneConStatus)
        If args.Length > 1 Then
            ' An SMS is queued only when a number is given; the text falls back to a greeting when
            ' no third argument is given.
            Dev.PushOneSMS(New OutGoingSMS With {.DestNo = args(1), .SMSData = If(args.Length > 2, args(2), "Hello from the GSMModem example")})
        End If
        Console.WriteLine("Waiting for SMS and calls; Enter stops.")
        Console.ReadLine()
        ' Reached only after Enter; until then, the Handles subs below report the device's events.
        Dev.StopRun()
    End Sub

    Private Sub Dev_ReceivedSMS(ByVal FromNO As String, ByVal Msg As String, ByVal Encode As String, ByVal ComPortName As String) Handles Dev.ReceivedSMS
        Console.WriteLine("SMS from " & FromNO & " (" & Encode & "): " & Msg)
    End Sub

    Private Sub Dev_ComingCall(ByVal FromNo As String, ByVal sender As GSMDevice) Handles Dev.ComingCall
        Console.WriteLine("Call from " & FromNo & "; hanging up")
        ' The hang-up goes through the sender that raised the event.
        sender.HangupComingCall()
    End Sub

    Private Sub Dev_SendSuccess(ByVal sms As OutGoingSMS, ByVal sender As GSMDevice) Handles Dev.SendSuccess
        Console.WriteLine("Sent to " & sms.DestNo)
    End Sub

    Private Sub Dev_SendFailed(ByVal sms As OutGoingSMS, ByVal sender As GSMDevice, ByVal errInfo As String) Handles Dev.SendFailed
        Console.WriteLine("Sending to " & sms.DestNo & " failed: " & errInfo)
    End Sub

    Private Sub Dev_PhoneConStateChanged(ByVal ComportName As String, ByVal errInfo As String, ByVal ConState As Boolean) Handles Dev.PhoneConStateChanged
        Dim state As String = If(ConState, "connected", "disconnected (" & errInfo & ")")
        ' For example, two events with "disconnected (timeout)" print once, while a following
        ' event with a different errInfo prints again.
        If state <> Example.ConState Then Console.WriteLine(ComportName & " " & state)
        Example.ConState = state
    End Sub

    Private Sub Dev_ComportInvalid(ByVal ComportName As String, ByVal errMsg As String) Handles Dev.ComportInvalid
        Console.WriteLine(ComportName & " invalid: " & errMsg)
    End Sub
End Module
