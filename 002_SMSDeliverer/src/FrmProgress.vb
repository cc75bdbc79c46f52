Imports GSMModem

''' <summary>
''' Counts the results of one send: SendSMSToOutBox attaches AddCount to both of
''' RemoteWeb.LocalWeb.ReqWorker's events, so every package of every send comes here, and only
''' this window's own messages are counted.
''' </summary>
Public Class FrmProgress
    Private SMSList As Dictionary(Of String, OutGoingSMS)
    Private SentCount As Integer
    Private FailedCount As Integer

    Public Sub New(ByVal MsgList As Dictionary(Of String, OutGoingSMS))
        InitializeComponent()
        SMSList = MsgList
        ProgressBar1.Maximum = MsgList.Count
        ShowCount()
    End Sub

    ''' <summary>
    ''' Raised on a worker thread. A package counts as sent when the gateway's answer is JSON, the
    ''' rule RequestWorker decides with.
    ''' </summary>
    Public Sub AddCount(ByVal SMSPck As RequestPck)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of RequestPck)(AddressOf AddCount), New Object() {SMSPck})
            Return
        End If
        For Each msg As OutGoingSMS In SMSPck.AllSMSList
            If SMSList.ContainsKey(msg.DestNo) AndAlso SMSList(msg.DestNo) Is msg Then
                If SMSPck.ResultStr.Trim.IndexOf("{") = 0 Then SentCount += 1 Else FailedCount += 1
            End If
        Next
        ShowCount()
    End Sub

    Private Sub ShowCount()
        LblTotal.Text = "Total: " & SMSList.Count
        LblSent.Text = "Sent: " & SentCount
        LblFailed.Text = "Failed: " & FailedCount
        ProgressBar1.Value = SentCount + FailedCount
        If SentCount + FailedCount = SMSList.Count Then Me.Text = "Sending finished"
    End Sub

    Private Sub FrmProgress_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler RemoteWeb.LocalWeb.ReqWorker.SendFailed, AddressOf AddCount
        RemoveHandler RemoteWeb.LocalWeb.ReqWorker.SendSuccess, AddressOf AddCount
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
