' Wraps a GSMModem on one serial port: it queues outgoing SMS for a background sender thread,
' rebuilds multi-part incoming messages, and polls the link with a keepalive timer. StartRun
' creates the modem, attaches its events, then starts the timer and the sender thread. StopRun
' sets StopSend, which both the sender loop and the timer restart check, then releases the modem.
' Callers of PushOneSMS and the sender thread share OutSendList, and every access to it is made
' under a lock on the list itself.
Imports System.Threading
Imports System.Timers
Public Class GSMDevice
    Dim _modem As GSMModem

    Public OutSendList As New List(Of OutGoingSMS)
    ''' <summary>
    ''' Fires 3 s after each start; the handler stops it first and restarts it in Finally, so ticks
    ''' never overlap.
    ''' </summary>
    Private WithEvents ACKtimer As New Timers.Timer(3000)


    Public Event ReceivedSMS(ByVal FromNO As String, ByVal Msg As String, ByVal Encode As String, ByVal ComPortName As String)
    Public Event PhoneConStateChanged(ByVal ComportName As String, ByVal errInfo As String, ByVal ConState As Boolean)
    Public Event ComingCall(ByVal FromNo As String, ByVal dev As GSMDevice)
    Public Event SendFailed(ByVal sms As OutGoingSMS, ByVal Dev As GSMDevice, ByVal errInfo As String)
    Public Event SendSuccess(ByVal sms As OutGoingSMS, ByVal Dev As GSMDevice)
    Public Event ComportInvalid(ByVal ComportName As String, ByVal errMsg As String)
    Public Event RequestSMS(ByVal Dev As GSMDevice)

    ''' <summary>
    ''' Keyed by sender address; each inner list maps a part sequence number to its text and keeps
    ''' parts in ascending order.
    ''' </summary>
    Private LongSms As New SortedDictionary(Of String, SortedList(Of Integer, String))
    Dim StopSend As Boolean = False
    Private thd_SendSms As Thread
    ''' <summary>
    ''' Starts True so the first failed keepalive raises a disconnect event; stays False until a
    ''' probe succeeds.
    ''' </summary>
    Public Property CurPhoneConStatus As Boolean = True

    Public Property COMPort As String
    Public Property BaudRate As Integer
    Public Sub New(ByVal pCOMPort As String, ByVal pBaudRate As Integer)
        COMPort = pCOMPort
        BaudRate = pBaudRate
    End Sub

    Public Sub PushOneSMS(ByVal SMS As OutGoingSMS)
        SyncLock OutSendList
            OutSendList.Add(SMS)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Handlers are attached before the modem starts so events raised during its startup reach this
    ''' class; any exception returns False with its message in ErrMsg.
    ''' </summary>
    Public Function StartRun(ByRef ErrMsg As String) As Boolean
        Try
            _modem = New GSMModem(COMPort, BaudRate)
            AddHandler _modem.SMSReceived, AddressOf onReceivedSMS
            AddHandler _modem.onComingCall, AddressOf NewComingCall
            AddHandler _modem.NewSMSComing, AddressOf NewSMSComing
            AddHandler _modem.COMPortInvalid, AddressOf onComportInvalid
            _modem.StartRun()

            Me.ACKtimer.Start()

            thd_SendSms = New Thread(AddressOf StartSend)
            thd_SendSms.IsBackground = True
            thd_SendSms.Start()

            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Needs a prior successful StartRun, since it uses _modem and thd_SendSms; waits at most 5 s
    ''' for the sender thread to finish.
    ''' </summary>
    Public Sub StopRun()
        StopSend = True
        _modem.StopRun()
        _modem = Nothing
        thd_SendSms.Join(5000)
    End Sub

    ''' <summary>
    ''' Single consumer of OutSendList: takes the head item, retries it, optionally throttles, and
    ''' when the queue is empty raises RequestSMS and polls every 5 ms.
    ''' </summary>
    Private Sub StartSend()
        Dim count1 As Integer = 0
        Dim mCount As Integer = 0
        RaiseEvent RequestSMS(Me)
        While StopSend = False
            SyncLock OutSendList
                mCount = OutSendList.Count
            End SyncLock
            If mCount > 0 Then
                Dim sms As OutGoingSMS
                SyncLock OutSendList
                    sms = OutSendList(0)
                    OutSendList.RemoveAt(0)
                End SyncLock

                Dim totalTry As Integer = PrgOption.Send_RetryTimes
                Dim _errInfo As String = ""
                Dim i As Integer
                ' Makes totalTry+1 attempts; with Send_RetryTimes = 2, i runs 0, 1, 2. A success
                ' exits with i <= totalTry, while exhausting the loop leaves i = totalTry+1, which
                ' the test below reports as a failure. count1 counts every attempt.
                For i = 0 To totalTry
                    Try
                        If SendONESMS(sms, _errInfo) Then
                            RaiseEvent SendSuccess(sms, Me)
                            count1 += 1
                            Exit For
                        Else
                            count1 += 1
                        End If
                    Catch ex As Exception
                        _errInfo = ex.Message
                        count1 += 1
                    End Try

                Next
                If (i > totalTry) Then RaiseEvent SendFailed(sms, Me, _errInfo)

                ' With Send_Discon_Count = 10 and Send_Discon_Sleeptime = 5, the thread pauses 5 s
                ' after every 10 attempts.
                If PrgOption.Send_Discontinuous = True Then
                    'between count1 time stop sleep second
                    If (count1 >= PrgOption.Send_Discon_Count) Then
                        Threading.Thread.Sleep(PrgOption.Send_Discon_Sleeptime * 1000)
                        count1 = 0
                    End If
                End If
            Else
                RaiseEvent RequestSMS(Me)
                Threading.Thread.Sleep(5)
            End If
        End While
    End Sub

    ''' <summary>
    ''' Uses UCS2 coding when the text is not in the GSM alphabet, and the flash variant when
    ''' requested. PDUEncoding returns one PDU per part; sending stops at the first failed part,
    ''' after the earlier parts have already gone out.
    ''' </summary>
    Public Function SendONESMS(ByVal sms As OutGoingSMS, Optional ByRef errInfo As String = "") As Boolean
        Dim SmsEnDe As New GSMEnDecoder.SMS
        SmsEnDe.mSCA = PrgOption.Send_SMSC
        Dim mDCS As GSMEnDecoder.SMS.EnumDCS
        If GSMEnDecoder.SMS.isGSMString(sms.SMSData) = False Then
            If sms.SendOptions.FlashMsg Then mDCS = GSMEnDecoder.SMS.EnumDCS.UCS2_Flash Else mDCS = GSMEnDecoder.SMS.EnumDCS.UCS2
        Else
            If sms.SendOptions.FlashMsg Then mDCS = GSMEnDecoder.SMS.EnumDCS.GSM_Flash Else mDCS = GSMEnDecoder.SMS.EnumDCS.GSM
        End If

        Dim udh(-1) As GSMEnDecoder.SMS.PDUUDH
        If sms.SendOptions.DestPort > 0 Then
            udh = BuildUDHByDestPort(sms.SendOptions.DestPort)
        End If

        Dim PDUInfo() As String = SmsEnDe.PDUEncoding(PrgOption.Send_SMSC, sms.DestNo, sms.SMSData, udh, mDCS)
        ' In batch mode SendCMMS is issued once before any part is sent.
        If PrgOption.Send_BatchMode Then _modem.SendCMMS()
        Dim smslen As Integer
        For n As Integer = 0 To PDUInfo.Length - 1
            smslen = GSMEnDecoder.SMS.SCAEncoding(PrgOption.Send_SMSC).Length
            ' Octet count excluding the SMSC prefix: hex characters minus the encoded SCA length,
            ' halved; a 60-character PDU with a 16-character SCA gives (60-16)/2 = 22.
            smslen = (PDUInfo(n).Length - smslen) / 2
            If (_modem.SendSMS(smslen, PDUInfo(n), errInfo) = False) Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' IEI 5 is 16-bit application port addressing. IED holds four bytes, and the destination port
    ''' fills the first two in big-endian order after the reversal on a little-endian machine; the
    ''' last two stay zero, so port 0x1234 gives 12 34 00 00.
    ''' </summary>
    Private Function BuildUDHByDestPort(ByVal DestPort As UInt16) As GSMEnDecoder.SMS.PDUUDH()
        Dim udh(0) As GSMEnDecoder.SMS.PDUUDH
        udh(0).IEI = 5
        ReDim Preserve udh(0).IED(3)
        Dim Tmp() As Byte = BitConverter.GetBytes(DestPort)
        Array.Reverse(Tmp)
        Array.Copy(Tmp, udh(0).IED, Tmp.Length)
        Return udh
    End Function

    ''' <summary>
    ''' IEI 0 is concatenation with IED(1) = total parts and IED(2) = sequence number. Parts are
    ''' grouped by sender address only; the reference byte IED(0) is not used.
    ''' </summary>
    Public Sub onReceivedSMS(ByVal pduCode As String)
        Dim info As GSMEnDecoder.SMS.SMSPARTS = GSMEnDecoder.SMS.PDUDecoding(pduCode)
        Dim msg As String = ""
        If info.UDHI Then
            For n As Integer = 0 To info.UDH.Length - 1
                If info.UDH(n).IEI = 0 AndAlso info.UDH(n).IED IsNot Nothing AndAlso info.UDH(n).IED.Length >= 3 Then
                    If LongSms.ContainsKey(info.OA) Then

                        ' A repeated sequence number from the same sender makes the buffered parts
                        ' be emitted as one message before the new part is stored.
                        If (LongSms(info.OA).ContainsKey(info.UDH(n).IED(2))) Then
                            msg = BuildLongRecSMS(LongSms(info.OA))
                            Debug.WriteLine("DECODE long  SMS: FROM:" & info.OA & "->" & msg)
                            RaiseEvent ReceivedSMS(info.OA, msg, [Enum].GetName(GetType(GSMEnDecoder.SMS.EnumDCS), info.DCS), COMPort)
                            LongSms(info.OA).Remove(info.UDH(n).IED(2))
                        End If
                        LongSms(info.OA).Add(info.UDH(n).IED(2), info.UD.ToString)
                        'check if all info had create , if yes post event 
                        If (LongSms(info.OA).Count = info.UDH(n).IED(1)) Then
                            msg = BuildLongRecSMS(LongSms(info.OA))
                            Debug.WriteLine("DECODE long  SMS: FROM:" & info.OA & "->" & msg)
                            RaiseEvent ReceivedSMS(info.OA, msg, [Enum].GetName(GetType(GSMEnDecoder.SMS.EnumDCS), info.DCS), COMPort)
                            LongSms.Remove(info.OA)
                        End If
                    Else
                        ' The first part from a sender only creates the buffer; no completeness
                        ' check is made here.
                        Dim t As New SortedList(Of Integer, String)
                        t.Add(info.UDH(n).IED(2), info.UD.ToString)
                        LongSms.Add(info.OA, t)
                    End If
                End If
            Next
        Else
            Debug.WriteLine("DECODE SMS: FROM:" & info.OA & "->" & info.UD.ToString)
            RaiseEvent ReceivedSMS(info.OA, info.UD.ToString, [Enum].GetName(GetType(GSMEnDecoder.SMS.EnumDCS), info.DCS), COMPort)
        End If
    End Sub

    ''' <summary>
    ''' SortedList.Values are in ascending key order, so parts join in sequence order whatever order
    ''' they arrived in.
    ''' </summary>
    Private Function BuildLongRecSMS(ByVal info As SortedList(Of Integer, String)) As String
        Dim mysms As String = ""
        For n As Integer = 0 To info.Count - 1
            mysms &= info.Values(n)
        Next
        Return mysms
    End Function

    ''' <summary>
    ''' Deletes the stored message at the modem-supplied index only when Rec_DelFromPhone is set.
    ''' </summary>
    Public Sub NewSMSComing(ByVal index As String)
        If PrgOption.Rec_DelFromPhone Then _modem.DelSMSByindex(index)
    End Sub

    Private Sub NewComingCall(ByVal FromTel As String)
        RaiseEvent ComingCall(FromTel, Me)
    End Sub

    Private Sub onComportInvalid(ByVal ComportName As String, ByVal errMsg As String)
        RaiseEvent ComportInvalid(ComportName, errMsg)
    End Sub

    Public Sub HangupComingCall()
        _modem.Hangup()
    End Sub

    ''' <summary>
    ''' Probes only after more than 3 s without modem traffic. A failure raises the disconnect event
    ''' once per transition, while each successful probe raises the connected event. Exceptions are
    ''' swallowed, including those after StopRun clears _modem, and the timer is restarted only
    ''' while StopSend is False.
    ''' </summary>
    Private Sub ACKtimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ACKtimer.Elapsed
        Try
            ACKtimer.Stop()
            If Now.Subtract(_modem.LastReadWriteTime).TotalSeconds > 3 Then
                If _modem.SendACK() = False Then
                    If CurPhoneConStatus Then
                        RaiseEvent PhoneConStateChanged(COMPort, "No response", False)
                        CurPhoneConStatus = False
                    End If
                Else
                    CurPhoneConStatus = True
                    RaiseEvent PhoneConStateChanged(COMPort, "", True)
                End If
            End If
        Catch ex As Exception

        Finally
            If StopSend = False Then ACKtimer.Start()
        End Try

    End Sub
End Class
