' Stand-in for a GSM modem (a device), for GSMModem, FrmDeviceList and the GSMModem example.
' Run: mono Modem.exe <n>. It opens a pty, makes it raw, links its slave as /dev/ttyUSB<n> and
' answers the AT commands GSMModem sends, in PDU mode. What it is sent (AT+CMGS) is decoded and
' written to standard output with the number, as is each ATH. Commands, one a line on standard
' input:  sms <number> <text>  delivers an SMS (+CMTI, then SMS-DELIVER PDUs at AT+CMGR; a long
' text in concatenated parts, 2 s apart);  call <number>  rings with +CLIP (up to 5 rings, 3 s
' apart, until ATH);  quit  removes the link and ends.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports GSMModem.GSMEnDecoder

''' <summary>
''' Plays the modem's side of the serial line. Serve parses what GSMModem writes, and Answer replies
''' from a small fixed table. Deliver and Ring, started from the console loop, push unsolicited
''' results through Send, which takes the same Store lock.
''' </summary>
Public Module Modem
    Private Declare Function openpty Lib "libc" (ByRef master As Integer, ByRef slave As Integer, ByVal name As IntPtr, ByVal termp As IntPtr, ByVal winp As IntPtr) As Integer
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios() As Byte) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal termios() As Byte)
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal action As Integer, ByVal termios() As Byte) As Integer
    Private Declare Function ttyname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Private Declare Function c_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Private Declare Function c_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr

    Private Const SMSC As String = "+8613800100500"
    Private master As Integer
    Private IMEI As String
    Private ReadOnly Store As New SortedDictionary(Of Integer, String)
    Private Echo As Boolean = True
    Private Caller As String
    Private MsgRef As Integer

    Sub Main(ByVal args() As String)
        Dim n As String = If(args.Length > 0, args(0), "0")
        Dim link As String = "/dev/ttyUSB" & n
        IMEI = "35" & n.PadLeft(13, "0"c)
        Dim slave As Integer
        If openpty(master, slave, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero) <> 0 Then Throw New IOException("openpty failed")
        Dim tio(255) As Byte
        tcgetattr(slave, tio)
        cfmakeraw(tio)
        tcsetattr(slave, 0, tio)
        File.Delete(link)
        If symlink(Marshal.PtrToStringAnsi(ttyname(slave)), link) <> 0 Then Throw New IOException("can not link " & link)
        Console.WriteLine("modem ready on " & link)
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing AndAlso line.Trim <> "quit"
            Dim w() As String = line.Trim.Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
            If w.Length = 3 AndAlso w(0) = "sms" Then
                Deliver(w(1), w(2))
            ElseIf w.Length = 2 AndAlso w(0) = "call" Then
                Dim t2 As New Thread(Sub() Ring(w(1)))
                t2.IsBackground = True
                t2.Start()
            ElseIf w.Length > 0 Then
                Console.WriteLine("commands: sms <number> <text> | call <number> | quit")
            End If
            line = Console.ReadLine()
        End While
        ' Standard input closed: keep serving until the process is stopped.
        If line Is Nothing Then Thread.Sleep(Timeout.Infinite)
        File.Delete(link)
    End Sub

    Private Sub Send(ByVal text As String)
        Dim b() As Byte = Encoding.ASCII.GetBytes(text)
        SyncLock Store
            c_write(master, b, New IntPtr(b.Length))
        End SyncLock
    End Sub

    ''' <summary>
    ''' The SMS-DELIVER that the network makes of an SMS-SUBMIT: first octet 04 (header flag
    ''' kept), no message reference nor validity period, the address as the sender, the time stamp.
    ''' (GSMModem's tests use it too.)
    ''' </summary>
    Public Function SubmitToDeliver(ByVal submit As String) As String
        Dim p As Integer = Convert.ToInt32(submit.Substring(0, 2), 16) * 2 + 2
        Dim fo As Integer = Convert.ToInt32(submit.Substring(p, 2), 16)
        Dim addrLen As Integer = ((Convert.ToInt32(submit.Substring(p + 4, 2), 16) + 1) \ 2) * 2 + 4
        Dim vpLen As Integer = If((fo And &H18) = &H10, 2, If((fo And &H18) = 0, 0, 14))
        ' The time stamp is local time with its zone field always 00, where a network gives its
        ' real offset.
        Dim ts As String = Now.ToString("yyMMddHHmmss") & "00"
        Dim scts As String = String.Concat(Enumerable.Range(0, 7).Select(Function(i) ts(i * 2 + 1) & ts(i * 2)))
        Return submit.Substring(0, p) & ((fo And &H40) Or 4).ToString("X2") & submit.Substring(p + 4, addrLen + 4) & scts & submit.Substring(p + 8 + addrLen + vpLen)
    End Function

    Private Sub Deliver(ByVal from As String, ByVal text As String)
        Dim dcs As SMS.EnumDCS = If(SMS.isGSMString(text), SMS.EnumDCS.GSM, SMS.EnumDCS.UCS2)
        For Each part As String In New SMS().PDUEncoding(SMSC, from, text, Nothing, dcs)
            Dim slot As Integer = 1
            SyncLock Store
                While Store.ContainsKey(slot)
                    slot += 1
                End While
                Store(slot) = SubmitToDeliver(part)
            End SyncLock
            Send(vbCrLf & "+CMTI: ""SM""," & slot & vbCrLf)
            Console.WriteLine("delivered from " & from & " in slot " & slot)
            Thread.Sleep(2000)
        Next
    End Sub

    Private Sub Ring(ByVal from As String)
        Caller = from
        For k As Integer = 1 To 5
            If Caller IsNot from Then Return
            Send(vbCrLf & "RING" & vbCrLf & vbCrLf & "+CLIP: """ & from & """," & If(from.StartsWith("+"), 145, 129) & ",,,,0" & vbCrLf)
            Thread.Sleep(3000)
        Next
        If Caller Is from Then Console.WriteLine("call from " & from & " not answered")
        Caller = Nothing
    End Sub

    ''' <summary>Reads command lines; after AT+CMGS, the PDU up to Ctrl+Z (Esc cancels).</summary>
    Private Sub Serve()
        Dim buf(1023) As Byte
        Dim line As New StringBuilder
        Dim pduLen As Integer = -1
        While True
            Dim n As Integer = c_read(master, buf, New IntPtr(buf.Length)).ToInt32
            If n <= 0 Then
                Thread.Sleep(100)
                Continue While
            End If
            For Each c As Char In Encoding.ASCII.GetString(buf, 0, n)
                If pduLen >= 0 AndAlso (c = ChrW(&H1A) OrElse c = ChrW(&H1B)) Then
                    Send(If(c = ChrW(&H1A), TakeSubmit(pduLen, line.ToString.Trim), vbCrLf & "OK" & vbCrLf))
                    pduLen = -1
                    line.Length = 0
                ElseIf pduLen < 0 AndAlso c = vbCr Then
                    Dim cmd As String = line.ToString.Trim
                    line.Length = 0
                    If Echo Then Send(cmd & vbCr)
                    If cmd.ToUpper.StartsWith("AT+CMGS=") Then
                        pduLen = CInt(Val(cmd.Substring(8)))
                        Send(vbCrLf & "> ")
                    Else
                        Send(Answer(cmd))
                    End If
                Else
                    line.Append(c)
                End If
            Next
        End While
    End Sub

    Private Function Answer(ByVal cmd As String) As String
        Dim u As String = cmd.ToUpper
        Dim reply As String = ""
        If u = "" Then Return ""
        SyncLock Store
            Select Case True
                Case u = "ATE0", u = "ATE1"
                    Echo = (u = "ATE1")
                ' These are accepted and ignored. Only PDU mode is served, so AT+CMGF=1 falls to
                ' ERROR like any unlisted command, where a real modem switches to text mode.
                Case u = "AT", u = "AT+CMGF=0", u.StartsWith("AT+CNMI="), u = "AT+CMMS=1"
                ' This answer is always the same, whatever AT+CNMI= was last given, unlike a
                ' modem, which reports its current setting.
                Case u = "AT+CNMI?"
                    reply = "+CNMI: 2,1,0,0,0"
                Case u = "AT+CGMI"
                    reply = "StandIn"
                Case u = "AT+CGMM"
                    reply = "GSM Modem"
                Case u = "AT+CGSN"
                    reply = IMEI
                ' Battery and signal are fixed values here, whereas a device reports its current
                ' levels.
                Case u = "AT+CBC"
                    reply = "+CBC: 0,85"
                Case u = "AT+CSQ"
                    reply = "+CSQ: 21,99"
                Case u = "AT+CSCA?"
                    reply = "+CSCA: """ & SMSC & """,145"
                Case u = "ATH"
                    If Caller IsNot Nothing Then Console.WriteLine("hung up the call from " & Caller)
                    Caller = Nothing
                Case u = "AT+CMGD=?"
                    reply = "+CMGD: (" & String.Join(",", Store.Keys) & "),(0-4)"
                Case u.StartsWith("AT+CMGD=")
                    Store.Remove(CInt(Val(u.Substring(8))))
                Case u.StartsWith("AT+CMGR=")
                    Dim i As Integer = CInt(Val(u.Substring(8)))
                    If Store.ContainsKey(i) Then reply = "+CMGR: 0,," & TPDULength(Store(i)) & vbCrLf & Store(i)
                Case u = "AT+CMGL=4"
                    reply = String.Join(vbCrLf, Store.Select(Function(m) "+CMGL: " & m.Key & ",0,," & TPDULength(m.Value) & vbCrLf & m.Value))
                Case Else
                    Return vbCrLf & "ERROR" & vbCrLf
            End Select
        End SyncLock
        Return If(reply = "", "", vbCrLf & reply & vbCrLf) & vbCrLf & "OK" & vbCrLf
    End Function

    ''' <summary>The octets of a PDU after its SMSC part, as AT+CMGS, +CMGR and +CMGL count.</summary>
    Private Function TPDULength(ByVal pdu As String) As Integer
        Return pdu.Length \ 2 - Convert.ToInt32(pdu.Substring(0, 2), 16) - 1
    End Function

    ''' <summary>Checks the length that AT+CMGS gave, decodes the SMS-SUBMIT and writes it down.</summary>
    Private Function TakeSubmit(ByVal len As Integer, ByVal pdu As String) As String
        Try
            If pdu.Length Mod 2 = 1 OrElse TPDULength(pdu) <> len Then Throw New FormatException("length")
            Dim got As SMS.SMSPARTS = SMS.PDUDecoding(SubmitToDeliver(pdu))
            Dim part As String = ""
            For Each h As SMS.PDUUDH In got.UDH
                If h.IEI = 0 Then part = " (part " & h.IED(2) & " of " & h.IED(1) & ")"
            Next
            Console.WriteLine("sent to " & got.OA & part & ": " & got.UD)
            MsgRef = (MsgRef + 1) Mod 256
            Return vbCrLf & "+CMGS: " & MsgRef & vbCrLf & vbCrLf & "OK" & vbCrLf
        Catch ex As Exception
            Console.WriteLine("refused a PDU (" & ex.Message & "): " & pdu)
            Return vbCrLf & "+CMS ERROR: 304" & vbCrLf
        End Try
    End Function
End Module
