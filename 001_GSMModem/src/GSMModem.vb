' Drives a GSM modem over a serial port with AT commands, sending PDU-mode SMS and turning
' unsolicited modem output into events. Each chunk the port delivers in onDataReceived is appended
' to two buffers. _DataBuff is scanned by the background BuildRecData thread for records beginning
' with "+", such as new-message, read, list and caller-ID reports. _CmdResponseBuff is cleared by
' the SendATCmd overloads before each write and then polled for the expected reply. StartRun opens
' the port and attaches that handler, and LockObject makes command exchanges from the caller and
' parser threads run one at a time.
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Public Class GSMModem
    Private _com As SerialPort
    ''' <summary>
    ''' Holds received text until BuildRecData consumes it; only that thread removes text from it.
    ''' </summary>
    Private _DataBuff As StringBuilder = New StringBuilder()
    ''' <summary>
    ''' Holds the reply to the command in progress; cleared before each command is written.
    ''' </summary>
    Private _CmdResponseBuff As StringBuilder = New StringBuilder()
    Public Event SMSReceived(ByVal pduCode As String)
    Public Event NewSMSComing(ByVal index As String)
    Public Event onComingCall(ByVal FromTel As String)
    Public Event COMPortInvalid(ByVal ComportName As String, ByVal errMsg As String)
    ''' <summary>
    ''' Time of the last +CLIP report, used to collapse repeated caller-ID reports of one call into
    ''' one event.
    ''' </summary>
    Dim LastComingCall As DateTime

    Private thd_Build As Thread
    ''' <summary>
    ''' Held for a whole command exchange, including retries, so two commands never interleave on
    ''' the port or on the reply buffer.
    ''' </summary>
    Dim LockObject As New Object
    ''' <summary>
    ''' Set by StopRun; BuildRecData checks it once per 50 ms pass.
    ''' </summary>
    Private _StopRun As Boolean = False
    ''' <summary>
    ''' Refreshed on every receive and throughout each command wait, so callers can tell how
    ''' recently the port was active.
    ''' </summary>
    Public Property LastReadWriteTime As DateTime

    ''' <summary>
    ''' Only configures 8-N-1 framing with no handshake and RTS/DTR raised; the port is not opened
    ''' here. A 500 ms WriteTimeout makes a blocked write throw, which the send methods turn into a
    ''' failed attempt.
    ''' </summary>
    Public Sub New(ByVal PortName As String, ByVal BaudRate As Integer)
        _com = New SerialPort()
        With _com
            .PortName = PortName
            .BaudRate = BaudRate
            .Parity = Ports.Parity.None
            .DataBits = 8
            .StopBits = Ports.StopBits.One
            .Handshake = Ports.Handshake.None
            .RtsEnable = True
            .DtrEnable = True
            .WriteTimeout = 500
        End With
    End Sub
    ''' <summary>
    ''' A threshold of 1 raises DataReceived as soon as any byte arrives. The port is opened before
    ''' the handler is attached and the parser thread started; that thread is a background thread,
    ''' so it does not keep the process alive.
    ''' </summary>
    Public Sub StartRun()
        _com.ReceivedBytesThreshold = 1
        _com.Open()
        AddHandler _com.DataReceived, AddressOf onDataReceived
        thd_Build = New Thread(AddressOf BuildRecData)
        thd_Build.IsBackground = True
        thd_Build.Start()
    End Sub
    ''' <summary>
    ''' The flag is set first so BuildRecData can leave its loop; Join then waits up to 5 seconds
    ''' for it. Any exception during shutdown is swallowed.
    ''' </summary>
    Public Sub StopRun()
        Try
            _StopRun = True
            _com.Close()
            _com.Dispose()
            If thd_Build IsNot Nothing Then
                thd_Build.Join(5000)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the serial port's event thread. The same text goes to both buffers, so one reply can
    ''' be matched by a waiting command and also parsed as a notification.
    ''' </summary>
    Private Sub onDataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim Recdata As String = ""
        Recdata = _com.ReadExisting()
        LastReadWriteTime = Now
        SyncLock _DataBuff
            _DataBuff.Append(Recdata)
        End SyncLock
        SyncLock _CmdResponseBuff
            _CmdResponseBuff.Append(Recdata)
            ' Once the reply buffer passes 3000 characters the oldest 2800 are dropped; for
            ' example 3010 characters shrink to the last 210.
            If _CmdResponseBuff.Length > 3000 Then
                _CmdResponseBuff.Remove(0, 2800)
            End If
        End SyncLock

    End Sub
    ''' <summary>
    ''' Discards everything before the first "+", then dispatches on the six-character prefix. A
    ''' record is removed only once its terminator has arrived; an incomplete one stays and is
    ''' retried after the 50 ms sleep. Exceptions are written to debug output and the loop
    ''' continues.
    ''' </summary>
    Private Sub BuildRecData()
        Dim currIndex As Integer
        Dim StartIndex As Integer
        Dim EndIndex As Integer
        Dim tempstr As String = ""
        While Not _StopRun
            Try
                currIndex = _DataBuff.ToString.IndexOf("+")
                If currIndex >= 0 Then
                    SyncLock _DataBuff
                        _DataBuff.Remove(0, currIndex)
                    End SyncLock
                    ' At least six characters are needed before the prefix can be compared.
                    If _DataBuff.Length > 5 Then
                        If _DataBuff.ToString.Substring(0, 6) = "+CMTI:" Then
                            ' +CMTI reports a newly stored message as +CMTI: "<mem>",<index>. Only
                            ' the text before CRLF is removed; the CRLF stays and is skipped on
                            ' the next pass while searching for "+".
                            currIndex = _DataBuff.ToString.IndexOf(vbCrLf)
                            If currIndex > 0 Then
                                tempstr = _DataBuff.ToString.Substring(0, currIndex)
                                SyncLock _DataBuff
                                    _DataBuff.Remove(0, currIndex)
                                End SyncLock

                                ' Val takes the number after the comma, e.g. +CMTI: "SM",3 gives
                                ' 3. This thread is the parser, so the +CMGR reply to the read
                                ' queues in _DataBuff and is handled by the next branch only after
                                ' SendATCmd returns.
                                Dim i As Integer = Val(tempstr.Split(",")(1))
                                SendATCmd("AT+CMGR=" & i.ToString, "OK", "ERROR", 2)
                                RaiseEvent NewSMSComing(i)
                                Debug.WriteLine("new sms index:" & i)
                            End If
                        ElseIf _DataBuff.ToString.Substring(0, 6) = "+CMGR:" Then
                            ' A +CMGR record ends at the final OK line; everything before it is
                            ' the header line plus the PDU line.
                            currIndex = _DataBuff.ToString.IndexOf("OK" & vbCrLf)
                            If currIndex > 0 Then
                                tempstr = _DataBuff.ToString.Substring(0, currIndex)
                                SyncLock _DataBuff
                                    _DataBuff.Remove(0, currIndex)
                                End SyncLock
                                ' With line feeds removed, splitting on CR leaves the header at
                                ' [0] and the PDU hex at [1], e.g. "+CMGR: 0,,25\r\n<pdu>\r\n\r\n"
                                ' yields "<pdu>".
                                tempstr = tempstr.Replace(vbLf, "")
                                tempstr = tempstr.Split(vbCr)(1)
                                Debug.WriteLine("rec pdu sms:" & tempstr)
                                RaiseEvent SMSReceived(tempstr)

                            End If
                        ElseIf _DataBuff.ToString.Substring(0, 6) = "+CMGD:" Then
                            ' A +CMGD: reply lists stored indexes in parentheses, e.g. "+CMGD:
                            ' (1,2,5),(0-4)"; only the first parenthesised group is used.
                            currIndex = _DataBuff.ToString.IndexOf("OK" & vbCrLf)
                            If currIndex > 0 Then
                                tempstr = _DataBuff.ToString.Substring(0, currIndex)
                                SyncLock _DataBuff
                                    _DataBuff.Remove(0, currIndex)
                                End SyncLock
                                ' Only a plain index list such as "(1,2,5)" is handled; a list
                                ' that contains a "-" range is skipped. Messages that are kept in
                                ' the phone (Rec_DelFromPhone off) were read at their +CMTI already.
                                StartIndex = tempstr.IndexOf("(")
                                EndIndex = tempstr.IndexOf(")")
                                ' StartIndex > 0 holds whenever a "(" exists, because the record
                                ' always starts with the "+CMGD:" prefix.
                                If StartIndex > 0 And EndIndex > 0 And EndIndex > StartIndex And PrgOption.Rec_DelFromPhone Then
                                    Dim tempMsgIndexs As String = tempstr.Substring(StartIndex + 1, EndIndex - StartIndex - 1)
                                    If tempMsgIndexs.IndexOf("-") < 0 Then
                                        ' Each listed index is read, which queues a +CMGR record
                                        ' for later passes, and then deleted with two retries.
                                        Dim tempMsgIndexStrList As String() = tempMsgIndexs.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                                        For i As Integer = 0 To tempMsgIndexStrList.Length - 1
                                            SendATCmd("AT+CMGR=" & tempMsgIndexStrList(i), "OK", "ERROR", 2)
                                            SendATCmd("AT+CMGD=" & tempMsgIndexStrList(i), "OK", "ERROR", 2, , 2)
                                        Next
                                    End If
                                End If
                            End If
                        ElseIf _DataBuff.ToString.Substring(0, 6) = "+CMGL:" Then
                            ' Each +CMGL entry is a header line followed by a PDU line; both line
                            ' ends must have arrived before the entry is taken.
                            currIndex = _DataBuff.ToString.IndexOf(vbCrLf)
                            If currIndex > 0 Then
                                Dim NextIndex As Integer = _DataBuff.ToString.IndexOf(vbCrLf, currIndex + 1)
                                If NextIndex > 0 Then
                                    ' The index is the first comma field with the prefix stripped,
                                    ' e.g. "+CMGL: 4,1,,23" gives 4; it is only logged.
                                    Dim tempSMSIndex As Integer = Val(_DataBuff.ToString.Substring(0, currIndex).Split(",")(0).Replace("+CMGL:", ""))
                                    ' The PDU is the text between the two CRLFs. Removal stops at
                                    ' the second CRLF, so the next entry's "+" is found on the
                                    ' next pass.
                                    tempstr = _DataBuff.ToString.Substring(currIndex + 2, NextIndex - currIndex - 2)
                                    SyncLock _DataBuff
                                        _DataBuff.Remove(0, NextIndex)
                                    End SyncLock
                                    Debug.WriteLine("rec cmgl return,index:" & tempSMSIndex & " :" & tempstr)
                                    RaiseEvent SMSReceived(tempstr)
                                End If
                            End If
                        ElseIf _DataBuff.ToString.Substring(0, 6) = "+CLIP:" Then
                            ' +CLIP reports a caller as +CLIP: "<number>",<type>. Substring(7)
                            ' skips the six-character prefix and the following space, and the
                            ' quotes are removed.
                            currIndex = _DataBuff.ToString.IndexOf(vbCrLf)
                            If currIndex >= 0 Then
                                Dim tempstr1 As String = _DataBuff.ToString.Substring(0, currIndex)
                                SyncLock _DataBuff
                                    _DataBuff.Remove(0, currIndex)
                                End SyncLock
                                Dim tempstrLists As String() = tempstr1.Split(",")
                                If tempstrLists.Length >= 2 Then
                                    Dim fromNumber As String = tempstrLists(0).Substring(7).Replace("""", "")
                                    Debug.WriteLine("rec coming call:" & fromNumber)
                                    Debug.WriteLine((Now.Subtract(LastComingCall)).TotalSeconds)
                                    ' Caller ID repeats on every ring, so the event fires only
                                    ' after more than 6 seconds of silence. LastComingCall is
                                    ' updated on every report, so a call that keeps ringing raises
                                    ' one event.
                                    If Now.Subtract(LastComingCall).TotalSeconds > 6 Then
                                        RaiseEvent onComingCall(fromNumber)
                                    Else
                                        Debug.WriteLine("same coming call")
                                    End If
                                    LastComingCall = Now
                                End If
                            End If
                        Else
                            ' An unrecognised record loses only its "+", so the next pass searches
                            ' onward for the following "+".
                            SyncLock _DataBuff
                                _DataBuff.Remove(0, 1)
                            End SyncLock
                        End If

                    End If
                End If
                Thread.Sleep(50)
            Catch ex As Exception
                Debug.WriteLine("build thread error:" & ex.Message)
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Clears the reply buffer, writes the command with CR, then polls every 50 ms until TrueRep
    ''' appears (True), FalseRep appears (the whole reply is thrown as an exception), or timeout
    ''' seconds pass. Each failure is caught inside the retry loop, so Retrytimes more attempts
    ''' follow; errinfo keeps the last message, and False is returned after Retrytimes+1 attempts.
    ''' TrueRep is compared with the upper-cased reply, but FalseRep with the reply as received.
    ''' </summary>
    Private Function SendATCmd(ByVal cmd As String, Optional ByVal TrueRep As String = vbCrLf & "OK", Optional ByVal FalseRep As String = "ERROR", Optional ByVal timeout As Integer = 2, Optional ByRef errinfo As String = "", Optional ByVal Retrytimes As Integer = 0) As Boolean
        LastReadWriteTime = Now
        SyncLock LockObject
            For index As Integer = 0 To Retrytimes
                Try

                    LastReadWriteTime = Now
                    SyncLock _CmdResponseBuff
                        _CmdResponseBuff.Remove(0, _CmdResponseBuff.Length)
                    End SyncLock
                    _com.Write(cmd & vbCr)
                    Dim tstart As DateTime = Now
                    While Now.Subtract(tstart).TotalSeconds <= timeout
                        LastReadWriteTime = Now
                        SyncLock _CmdResponseBuff
                            If _CmdResponseBuff.ToString.ToUpper.IndexOf(TrueRep) >= 0 Then
                                Return True
                            Else
                                If Not FalseRep = "" Then
                                    Dim tempstr As String = _CmdResponseBuff.ToString
                                    Dim ErrIndex As Integer = tempstr.IndexOf(FalseRep)
                                    If ErrIndex >= 0 Then
                                        Throw New Exception(_CmdResponseBuff.ToString)
                                    End If
                                End If
                            End If
                        End SyncLock

                        Thread.Sleep(50)
                    End While
                    Throw New Exception("GSM MODEM RESPONSE TIMEOUT")
                Catch ex As UnauthorizedAccessException
                    ' An access error is reported through COMPortInvalid, and that attempt counts
                    ' as failed like any other.
                    RaiseEvent COMPortInvalid(_com.PortName, ex.Message)
                Catch ee As Exception
                    errinfo = ee.Message
                End Try
            Next
            Return False
        End SyncLock

    End Function
    ''' <summary>
    ''' One step of a command sequence for the list overload of SendATCmd: text to write, reply that
    ''' means success, reply that means failure, extra attempts and timeout in seconds.
    ''' </summary>
    Public Class CmdCollection
        Public CmdStr As String = ""
        Public ReqOK As String = "OK"           '此回复值为正确返回值
        Public ReqErr As String = "ERROR"       '此回复值表示错误返回值
        Public RetryTimes As Integer = 1        '重试次数
        Public Timeout As Integer = 2
    End Class
    ''' <summary>
    ''' Runs the steps in order under LockObject. A matched success reply jumps to SEND_SUCCEFUL
    ''' with iResend still in range. An error reply is accepted only once a CR follows it, and it
    ''' ends the whole sequence without retrying. Any failure returns False with errinfo set.
    ''' </summary>
    Private Function SendATCmd(ByVal cmdList As List(Of CmdCollection), Optional ByRef errinfo As String = "") As Boolean
        LastReadWriteTime = Now
        SyncLock LockObject
            Try
                For index As Integer = 0 To cmdList.Count - 1
                    Dim currCmd As CmdCollection = cmdList(index)
                    Dim iResend As Integer
                    For iResend = 0 To currCmd.RetryTimes
                        LastReadWriteTime = Now
                        SyncLock _CmdResponseBuff
                            _CmdResponseBuff.Remove(0, _CmdResponseBuff.Length)
                        End SyncLock
                        _com.Write(currCmd.CmdStr & vbCr)
                        Dim tstart As DateTime = Now
                        While Now.Subtract(tstart).TotalSeconds <= currCmd.Timeout
                            SyncLock _CmdResponseBuff
                                If _CmdResponseBuff.ToString.ToUpper.IndexOf(currCmd.ReqOK) >= 0 Then
                                    GoTo SEND_SUCCEFUL
                                Else
                                    If Not currCmd.ReqErr = "" Then
                                        Dim tempstr As String = _CmdResponseBuff.ToString
                                        Dim ErrIndex As Integer = tempstr.IndexOf(currCmd.ReqErr)
                                        If ErrIndex >= 0 Then
                                            If tempstr.Substring(ErrIndex).IndexOf(vbCr) > 0 Then
                                                Throw New Exception(_CmdResponseBuff.ToString)
                                            End If
                                        End If
                                    End If
                                End If
                            End SyncLock

                            Thread.Sleep(50)
                        End While
                    Next
SEND_SUCCEFUL:
                    ' Running out of attempts leaves iResend one past RetryTimes; for example,
                    ' with RetryTimes 0 a timeout leaves iResend at 1.
                    If iResend > currCmd.RetryTimes Then
                        Throw New Exception("Response Timeout")
                    End If
                Next
                Return True
            Catch ex As UnauthorizedAccessException
                RaiseEvent COMPortInvalid(_com.PortName, ex.Message)
                Return False
            Catch ee As Exception
                errinfo = ee.Message
                Return False
            End Try
        End SyncLock
    End Function
    ''' <summary>
    ''' Uses the two-step PDU send. AT+CMGS=&lt;len&gt; must get the "&gt;" prompt within 35 s, then
    ''' the PDU plus Ctrl+Z must get a final OK line within 12 s. Neither step retries, and len is
    ''' sent exactly as given.
    ''' </summary>
    Public Function SendSMS(ByVal len As Integer, ByVal PDUStr As String, ByRef Errinfo As String) As Boolean
        Dim tmpstr As String = ""
        Try
            '发送命令集合
            Dim cmdstrs As New List(Of CmdCollection)
            '发送短信内容
            Dim Eachcmd As New CmdCollection
            With Eachcmd
                .CmdStr = "AT+CMGS=" & len
                .ReqOK = ">"
                .ReqErr = "ERROR"
                .RetryTimes = 0
                .Timeout = 35
            End With
            cmdstrs.Add(Eachcmd)
            Eachcmd = New CmdCollection
            With Eachcmd
                .CmdStr = PDUStr & ChrW(&H1A)       '这里的字符等于ctrl+z
                .RetryTimes = 0
                .ReqOK = vbCrLf & "OK" & vbCrLf
                .ReqErr = "ERROR"
                .Timeout = 12
            End With
            cmdstrs.Add(Eachcmd)

            ' On failure SendATCmd has already filled Errinfo; throwing it routes the text through
            ' the cleanup below.
            If SendATCmd(cmdstrs, Errinfo) = True Then
                Return True
            Else
                Throw New Exception(Errinfo)
            End If
        Catch ee As Exception
            ' The error text is cut down to one modem result line: from the first "+" (for example
            ' a +CMS ERROR line) up to the next CR, then trimmed. Without a "+" it is cut at the
            ' first CR.
            tmpstr = ee.Message
            Dim currInedx As Integer = tmpstr.IndexOf("+")
            If currInedx >= 0 Then
                tmpstr = tmpstr.Substring(currInedx)
            End If
            currInedx = tmpstr.IndexOf(vbCr)
            If currInedx >= 0 Then
                tmpstr = tmpstr.Substring(0, currInedx)
            End If
            Errinfo = tmpstr.Trim()
            Return False
        End Try
    End Function
    Public Function ReadAllMsg() As Boolean
        ' AT+CMGL=4 lists all stored messages. The +CMGL entries reach callers through SMSReceived
        ' via BuildRecData; this returns only whether the final OK came within 10 s.
        Return SendATCmd("AT+CMGL=4", vbCrLf & "OK", "ERROR", 10)
    End Function
    ''' <summary>
    ''' Deletes slots 1, 2 and 3 except the given index, each with a single 1 s try whose result is
    ''' ignored, then deletes the given index with two retries and returns only that result. For
    ''' example, index 2 sends AT+CMGD=1, AT+CMGD=3, then AT+CMGD=2.
    ''' </summary>
    Public Function DelSMSByindex(ByVal index As Integer) As Boolean
        If index <> 1 Then
            SendATCmd("AT+CMGD=1", "OK" & vbCrLf, "ERROR", 1)
        End If
        If index <> 2 Then
            SendATCmd("AT+CMGD=2", "OK" & vbCrLf, "ERROR", 1)
        End If
        If index <> 3 Then
            SendATCmd("AT+CMGD=3", "OK" & vbCrLf, "ERROR", 1)
        End If
        Return SendATCmd("AT+CMGD=" & index.ToString, "OK" & vbCrLf, "ERROR", 2, , 2)
    End Function
    ''' <summary>
    ''' AT+CMGD=? makes the modem answer with +CMGD: and its stored indexes, which BuildRecData then
    ''' reads and deletes. A plain AT afterwards checks that the modem still responds.
    ''' </summary>
    Public Function SendACK() As Boolean
        If Not SendATCmd("AT+CMGD=?", "OK" & vbCrLf, "ERROR", 2) Then Return False
        Return SendATCmd("AT", "OK" & vbCrLf, "ERROR", 1)
    End Function
    ''' <summary>
    ''' AT+CMMS=1 asks the network link to stay open between consecutive message sends.
    ''' </summary>
    Public Function SendCMMS() As Boolean
        Return SendATCmd("AT+CMMS=1", vbCrLf & "OK", "ERROR", 1)
    End Function
    Public Sub Hangup()
        ' With a timeout of 0, at most one check follows the write, and the result is ignored.
        SendATCmd("ATH", vbCrLf & "OK", "ERROR", 0)
    End Sub
    ''' <summary>
    ''' Any failure, including a port that is already open, returns False.
    ''' </summary>
    Public Function OpenPort() As Boolean
        Try
            _com.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub ClosePort()
        If _com.IsOpen Then _com.Close()
    End Sub
    Public Sub ChangeBaud(ByVal BaudRate As Integer)
        _com.BaudRate = BaudRate
    End Sub

    ''' <summary>
    ''' Reads the port directly with ReadExisting rather than relying on the DataReceived handler,
    ''' allowing 1 second per attempt. On success, result gets the text before the final "\r\nOK"
    ''' with all CR and LF removed, e.g. "\r\n+CSQ: 18,99\r\n\r\nOK\r\n" gives "+CSQ: 18,99". If no
    ''' reply comes on any attempt, errinfo gets "Timeout Reading &lt;port&gt;".
    ''' </summary>
    Private Function SendTestATCmd(ByVal cmd As String, ByRef result As String, ByRef errinfo As String, Optional ByVal Retrytimes As Integer = 1) As Boolean
        LastReadWriteTime = Now
        SyncLock LockObject
            Try
                For index As Integer = 0 To Retrytimes
                    _CmdResponseBuff.Remove(0, _CmdResponseBuff.Length)
                    _com.Write(cmd & vbCr)
                    Dim tstart As DateTime = Now
                    While Now.Subtract(tstart).TotalSeconds <= 1
                        _CmdResponseBuff.Append(_com.ReadExisting())
                        If _CmdResponseBuff.ToString.ToUpper().IndexOf(vbCrLf & "OK") >= 0 Then
                            result = _CmdResponseBuff.ToString.Substring(0, _CmdResponseBuff.ToString.ToUpper().IndexOf(vbCrLf & "OK")).Replace(vbCr, "").Replace(vbLf, "")
                            Return True
                        ElseIf _CmdResponseBuff.ToString.ToUpper().IndexOf("ERROR") >= 0 Then
                            ' An ERROR before the last attempt does not end the wait; the rest of
                            ' the second runs out, and then the command is sent again.
                            If index >= Retrytimes Then
                                result = ""
                                errinfo = _CmdResponseBuff.ToString
                                Return False
                            End If
                        End If
                        Thread.Sleep(50)
                    End While
                Next
                Throw New Exception("Timeout Reading " & _com.PortName)
            Catch ee As Exception
                errinfo = ee.Message
                Return False
            End Try
        End SyncLock
    End Function
    ''' <summary>
    ''' ATE0 turns echo off and AT+CMGF=0 selects PDU mode, which the +CMGR and +CMGL parsing and
    ''' SendSMS rely on; both must succeed. AT+CNMI=2,1 asks for +CMTI notices, and its outcome is
    ''' not checked. result holds only the last command's output.
    ''' </summary>
    Public Function InitModem(ByRef result As String, ByRef errInfo As String) As Boolean
        If Not SendTestATCmd("ATE0", result, errInfo, 1) Then Return False
        If Not SendTestATCmd("AT+CMGF=0", result, errInfo, 1) Then Return False
        SendTestATCmd("AT+CNMI=2,1", result, errInfo, 1)
        Return True
    End Function
    ''' <summary>
    ''' result receives the current +CNMI setting, showing whether new-message notices are enabled.
    ''' </summary>
    Public Function GetSMSEnabled(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CNMI?", result, errInfo, 1) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Sends AT+CMMS=1, changing the mode, and returns whatever text came before OK.
    ''' </summary>
    Public Function GetMMSEnabled(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CMMS=1", result, errInfo, 1) Then Return True
        Return False
    End Function
    Public Function GetBrand(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CGMI", result, errInfo, 1) Then Return True
        Return False
    End Function
    Public Function GetModel(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CGMM", result, errInfo, 1) Then Return True
        Return False
    End Function
    Public Function GetIMEI(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CGSN", result, errInfo, 1) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' result keeps the raw reply with its +CSCA: prefix and quotes; no field is extracted.
    ''' </summary>
    Public Function GetSMSC(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CSCA?", result, errInfo, 1) Then Return True
        Return False
    End Function
    Public Function GetBattery(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CBC", result, errInfo, 1) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' result is the unparsed "+CSQ: &lt;rssi&gt;,&lt;ber&gt;" line.
    ''' </summary>
    Public Function GetSignal(ByRef result As String, ByRef errInfo As String) As Boolean
        If SendTestATCmd("AT+CSQ", result, errInfo, 1) Then Return True
        Return False
    End Function

End Class
