Imports System.Net
Imports System.IO
Imports System.Web
Imports System.Security.Cryptography
Imports System.Text
Imports System.Timers
Imports System.ComponentModel
''' <summary>
''' Queues outgoing SMS and groups them into request packets every half second for RequestWorker. It
''' also polls the gateway for credit. The shared LocalWeb instance supplies the credentials that
''' RequestPck.GetUrl reads.
''' </summary>
Public Class RemoteWeb
    Public Shared LocalWeb As New RemoteWeb
    ''' <summary>
    ''' Packet size cap: BuildPck closes a packet once it holds 20 messages.
    ''' </summary>
    Private Const MaxSMSofPck As Integer = 20
    Public Property UseName As String = ""
    Public Property Pwd As String = ""

    Public Event BalanceChange(ByVal Banalce As Double)
    Public ReqWorker As New RequestWorker
    Private WithEvents Ack As New Timers.Timer(500)
    ''' <summary>
    ''' Keyed by destination, sender and text, so an identical message queued twice before a drain
    ''' is kept only once.
    ''' </summary>
    Private SMSList As New Dictionary(Of Tuple(Of String, String, String), GSMModem.OutGoingSMS)
    Public Sub New()
        AddHandler Ack.Elapsed, AddressOf Ack_Elapse
        Ack.Start()
    End Sub
    ''' <summary>
    ''' The timer is stopped during the drain and restarted in Finally, so ticks cannot overlap.
    ''' Exceptions are swallowed so the timer keeps running.
    ''' </summary>
    Private Sub Ack_Elapse(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            Ack.Stop()
            If SMSList.Count > 0 Then
                ReqWorker.PushPck(BuildPck)
            End If
        Catch ex As Exception

        Finally
            Ack.Start()
        End Try
    End Sub
    ''' <summary>
    ''' Snapshots and empties the queue under its lock, then splits the messages into packets. A
    ''' packet closes at 20 messages, when the next message differs in sender or text, or at the
    ''' last message. For example, 25 messages with one sender and one text give packets of 20 and
    ''' 5, while A, A, B gives [A, A] and [B].
    ''' </summary>
    Private Function BuildPck() As List(Of RequestPck)
        Dim CurSmsList As New List(Of GSMModem.OutGoingSMS)
        Dim CurPckList As New List(Of RequestPck)
        SyncLock SMSList
            CurSmsList.AddRange(SMSList.Values)
            SMSList.Clear()
        End SyncLock
        Dim NewPck As New RequestPck
        For i As Integer = 0 To CurSmsList.Count - 1
            With NewPck
                .AllSMSList.Add(CurSmsList(i))
            End With


            ' A count above 19 means the packet now holds 20 messages.
            If NewPck.AllSMSList.Count > MaxSMSofPck - 1 Then
                CurPckList.Add(NewPck)
                NewPck = New RequestPck
                Continue For
            End If

            If i + 1 < CurSmsList.Count Then
                If Not (CurSmsList(i).SenderId = CurSmsList(i + 1).SenderId _
                    And CurSmsList(i).SMSData = CurSmsList(i + 1).SMSData) Then
                    CurPckList.Add(NewPck)
                    NewPck = New RequestPck
                    Continue For
                End If
            End If
            If i = CurSmsList.Count - 1 Then
                CurPckList.Add(NewPck)
            End If
        Next

        Return CurPckList
    End Function
    Public Sub GetBalance()
        Dim pWorker As New BackgroundWorker
        With pWorker
            AddHandler .DoWork, AddressOf DoQueryBalance
            .RunWorkerAsync()
        End With
    End Sub

    ''' <summary>
    ''' Loops with no exit, checking credit every 3 seconds on the worker thread. BalanceChange is
    ''' raised on that background thread, and only when a value was found.
    ''' </summary>
    Private Sub DoQueryBalance(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim ResponStr As String, Ret As String, RequestStr As String
        While True
            RequestStr = My.Settings.GatewayUrl & _
                "?method=credit_check" & _
                "&username=" & EncodeQueryValue(LocalWeb.UseName) & _
                "&password=" & EncodeQueryValue(LocalWeb.Pwd) & _
                "&format=text "
            ResponStr = SendRequest(RequestStr)
            Ret = FindBalancebyStr(ResponStr)
            If Ret <> "" Then
                ' Rounds the balance to two decimals, for example "12.5" becomes "12.50" and then
                ' 12.5.
                RaiseEvent BalanceChange(Val(Format(Val(Ret), "0.00")))
            End If
            Threading.Thread.Sleep(3000)
        End While
    End Sub
    ''' <summary>
    ''' Returns the text between the marker "credit";d: (11 characters) and the next semicolon. For
    ''' example, …"credit";d:15.5;… gives "15.5". It returns "" if either delimiter is missing.
    ''' </summary>
    Private Function FindBalancebyStr(ByVal Str As String) As String
        Dim Index1 As Integer = Str.IndexOf("""credit"";d:")
        If Index1 < 0 Then Return ""
        Dim Index2 As Integer = Str.IndexOf(";", Index1 + 11)
        If Index2 < 0 Then Return ""
        Return Str.Substring(Index1 + 11, Index2 - (Index1 + 11))
    End Function

    ''' <summary>
    ''' Any response containing "Error" counts as failure, and that includes the "Error" prefix that
    ''' SendRequest adds on exceptions.
    ''' </summary>
    Public Function SendAuthVerify() As Boolean
        Dim ResponStr As String, RequestStr As String
        RequestStr = My.Settings.GatewayUrl & _
               "?method=credit_check" & _
               "&username=" & EncodeQueryValue(LocalWeb.UseName) & _
               "&password=" & EncodeQueryValue(LocalWeb.Pwd) & _
               "&"
        ResponStr = SendRequest(RequestStr)
        If ResponStr.IndexOf("Error") >= 0 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Nothing or empty becomes ""; any other value is percent-encoded for a query string.
    ''' </summary>
    Private Shared Function EncodeQueryValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return ""
        Return Uri.EscapeDataString(value)
    End Function

    ''' <summary>
    ''' Never throws. A failure comes back as "Error" plus the exception message, so callers must
    ''' inspect the text. The timeout is 20 seconds, and the body is decoded with the system default
    ''' encoding.
    ''' </summary>
    Public Function SendRequest(ByVal url As String) As String
        Try
            Dim myRequest As Net.WebRequest = System.Net.WebRequest.Create(url)
            myRequest.Timeout = 20000
            Dim content As String = ""
            Using myResponse As HttpWebResponse = myRequest.GetResponse
                Using sr As New IO.StreamReader(myResponse.GetResponseStream, System.Text.Encoding.Default)
                    content = sr.ReadToEnd
                End Using
            End Using
            Return content
        Catch ex As Exception
            Return "Error" & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Uses the same lock as BuildPck. A duplicate key is ignored rather than replaced.
    ''' </summary>
    Public Sub SendMessage(ByVal pMsg As GSMModem.OutGoingSMS)

        SyncLock SMSList
            If SMSList.ContainsKey(Tuple.Create(pMsg.DestNo, pMsg.SenderId, pMsg.SMSData)) = False Then
                SMSList.Add(Tuple.Create(pMsg.DestNo, pMsg.SenderId, pMsg.SMSData), pMsg)
            End If
        End SyncLock
    End Sub

End Class
