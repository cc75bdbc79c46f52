Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Threading
Imports System.Web
Imports System.ComponentModel
''' <summary>
''' Carries one packet through the async callbacks: request, response, stream, read buffer and the
''' response text collected so far.
''' </summary>
Public Class RequestState
    Public MsgPck As RequestPck
    Public requestData As StringBuilder
    Private Shared BUFFER_SIZE As Integer = 1024
    ''' <summary>
    ''' A VB array bound is the upper index, so this buffer holds 1025 bytes, while reads request
    ''' 1024.
    ''' </summary>
    Public bufferRead(BUFFER_SIZE) As Byte
    Public request As WebRequest = Nothing
    Public response As WebResponse
    Public responseStream As Stream = Nothing

    Public Sub New()

        requestData = New StringBuilder("")
    End Sub
End Class
''' <summary>
''' One gateway call for messages that share a sender and a text. ResultStr receives the response
''' body or the error message.
''' </summary>
Public Class RequestPck
    Public Property ResultStr As String = ""
    Public AllSMSList As New List(Of GSMModem.OutGoingSMS)
  
    ''' <summary>
    ''' Takes the sender and text from the first message, so the list must not be empty. Every
    ''' destination is then added after "&amp;to=", separated by commas, and the last comma is
    ''' replaced with "&amp;". For example, 111 and 222 with the prefix disabled end in
    ''' "&amp;to=111,222&amp;".
    ''' </summary>
    Public Function GetUrl() As String
        Dim Ret As String
        Ret = My.Settings.GatewayUrl & _
                "?username=" & EncodeQueryValue(RemoteWeb.LocalWeb.UseName) & _
                "&password=" & EncodeQueryValue(RemoteWeb.LocalWeb.Pwd) & _
                "&sender=" & EncodeQueryValue(AllSMSList(0).SenderId) & _
                "&message=" & EncodeQueryValue(AllSMSList(0).SMSData) & _
                "&international=1" & _
                "&reqid=1" & _
                "&format=json" & _
                "&to="
        For i As Integer = 0 To AllSMSList.Count - 1
            ' When enabled, PrgOption.Send_PrefixCode is put in front of each number before
            ' encoding. The separating commas are not encoded.
            Ret = Ret & EncodeQueryValue(IIf(PrgOption.Send_PrefixEnabled, PrgOption.Send_PrefixCode, "") & AllSMSList(i).DestNo) & ","
        Next

        Ret = Ret.Substring(0, Ret.Length - 1) & "&"

        Return Ret

    End Function

    Private Shared Function EncodeQueryValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return ""
        Return Uri.EscapeDataString(value)
    End Function
End Class

''' <summary>
''' Loops forever on a BackgroundWorker, taking the oldest queued packet and starting an async HTTP
''' request for it. ReqCounter limits how many requests are in flight, up to 19. The callbacks raise
''' SendSuccess or SendFailed and then free the slot.
''' </summary>
Public Class RequestWorker
    
    Private Const BUFFER_SIZE As Integer = 1024
    Private Const MAXHTTPREQUEST As Integer = 19

    Public Event SendSuccess(ByVal SMSPck As RequestPck)
    Public Event SendFailed(ByVal SMS As RequestPck)
    Private SmsPckList As New List(Of RequestPck)
    Private pWorker As New BackgroundWorker
    ''' <summary>
    ''' Counts free request slots. It drops after each send is started and rises on every success or
    ''' failure path.
    ''' </summary>
    Private ReqCounter As Integer = MAXHTTPREQUEST

    Public Sub New()
        AddHandler pWorker.DoWork, AddressOf DoWork
        pWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Sleeps 500 ms whenever the queue is empty or no slot is free.
    ''' </summary>
    Private Sub DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        While True
            If SmsPckList.Count > 0 Then
                If ReqCounter > 0 Then
                    Debug.WriteLine("Reqcounter:" & ReqCounter)
                    Dim OnePck As RequestPck = SmsPckList(0)
                    Debug.WriteLine("counter:" & OnePck.AllSMSList.Count.ToString & "-starttime:" & Now.ToString)

                    SyncLock SmsPckList
                        SmsPckList.RemoveAt(0)
                    End SyncLock
                    SendPck(OnePck)
                    ' If SendPck failed, it has already incremented the counter, so this decrement
                    ' leaves the count unchanged.
                    Interlocked.Decrement(ReqCounter)
                Else
                    Thread.Sleep(500)
                End If
            Else
                Thread.Sleep(500)
            End If
        End While
    End Sub
    ''' <summary>
    ''' Starts the request and registers a wait on its handle. If request.Timeout passes first,
    ''' TimeoutCallback aborts the request, and responseCallback then reports the failure from
    ''' EndGetResponse.
    ''' </summary>
    Private Sub SendPck(ByVal Pck As RequestPck)
        Try
            Dim request As WebRequest = WebRequest.Create(Pck.GetUrl)
            Dim state As RequestState
            Dim iResult As IAsyncResult

            ' Create the state object to pass into the async callback 
            state = New RequestState
            state.request = request
            state.MsgPck = Pck

            iResult = request.BeginGetResponse(New AsyncCallback(AddressOf responseCallback), state)
            ' The final True makes the wait fire only once.
            ThreadPool.RegisterWaitForSingleObject(iResult.AsyncWaitHandle, AddressOf TimeoutCallback, request, request.Timeout, True)


        Catch ex As Exception
            ' Gives back the slot that DoWork takes once this method returns.
            Interlocked.Increment(ReqCounter)
            Pck.ResultStr = ex.Message
            RaiseEvent SendFailed(Pck)
            MsgBox("sendpck error!" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub TimeoutCallback(ByVal state As Object, ByVal timedOut As Boolean)
        If timedOut Then CType(state, WebRequest).Abort()
    End Sub
    ''' <summary>
    ''' Ends the response and starts reading the body in 1024-byte chunks through ReadCallBack. Any
    ''' failure frees the slot and raises SendFailed.
    ''' </summary>
    Private Sub responseCallback(ByVal asynchronousResult As IAsyncResult)
        Dim request As WebRequest

        Dim state As RequestState = asynchronousResult.AsyncState

        request = state.request
        Try
            state.response = request.EndGetResponse(asynchronousResult)

            Dim responseStream As IO.Stream = state.response.GetResponseStream
            state.responseStream = responseStream

            responseStream.BeginRead(state.bufferRead, 0, BUFFER_SIZE,
                AddressOf ReadCallBack, state)

        Catch e As Exception
            Debug.WriteLine("Exception raised!")
            Debug.WriteLine("Source : " & e.Source)
            Debug.WriteLine("Message : " & e.Message)
            If state.response IsNot Nothing Then state.response.Close()
            Interlocked.Increment(ReqCounter)
            state.MsgPck.ResultStr = e.Message
            RaiseEvent SendFailed(state.MsgPck)
        End Try
    End Sub

    ''' <summary>
    ''' Appends each chunk and re-issues BeginRead until a read returns 0, then judges the whole
    ''' body. A packet counts as sent only when the trimmed text starts with "{"; for example,
    ''' "ERR…" fails.
    ''' </summary>
    Private Sub ReadCallBack(ByVal asyncResult As IAsyncResult)

        Dim myRequestState As RequestState = asyncResult.AsyncState
        Dim responseStream As IO.Stream
        Dim read As Integer

        Try

            responseStream = myRequestState.responseStream
            read = responseStream.EndRead(asyncResult)
            If read > 0 Then
                myRequestState.requestData.Append(Encoding.Default.GetString _
                     (myRequestState.bufferRead, 0, read))
                responseStream.BeginRead(myRequestState.bufferRead, 0, BUFFER_SIZE,
                    AddressOf ReadCallBack, myRequestState)
                ' Returning here means the slot is freed only once, at the end of the stream.
                Return
            Else

                Dim receive As String = myRequestState.requestData.ToString()
                myRequestState.MsgPck.ResultStr = receive
                If receive.Trim.IndexOf("{") <> 0 Then
                    RaiseEvent SendFailed(myRequestState.MsgPck)
                Else
                    RaiseEvent SendSuccess(myRequestState.MsgPck)
                End If
                responseStream.Close()
                myRequestState.response.Close()

                Interlocked.Increment(ReqCounter)
                Debug.WriteLine("end:" & Now.ToString)
            End If
        Catch e As Exception
            Debug.WriteLine("Exception raised!")
            Debug.WriteLine("Source :{0} ", e.Source)
            Debug.WriteLine("Message :{0} ", e.Message)
            myRequestState.response.Close()
            myRequestState.MsgPck.ResultStr = e.Message
            RaiseEvent SendFailed(myRequestState.MsgPck)

            Interlocked.Increment(ReqCounter)
        End Try

    End Sub

    ''' <summary>
    ''' An empty list returns early. Packets are added under the same lock DoWork uses when removing
    ''' them.
    ''' </summary>
    Public Sub PushPck(ByVal PckList As List(Of RequestPck))
        If PckList.Count = 0 Then Return
        SyncLock SmsPckList
            SmsPckList.AddRange(PckList)
        End SyncLock
    End Sub
End Class
