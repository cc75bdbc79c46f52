Imports Microsoft.Reporting.WinForms

''' <summary>
''' Shows sent messages in a report viewer. On load it fills from the table adapter, and the query
''' button replaces the report's source with the one ClsSent returns for the chosen date range.
''' </summary>
Public Class SentMsgFrm
    Private WithEvents ClsSentMsg As ClsSent
    
    Private Sub ReportViewer1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportViewer1.Load
        Me.DT_SentTableAdapter.Fill(Me.dbDataSet.DT_Sent)
        ' Registers the data source name that ClsSent reuses for its results.
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dbDataSet_DT_Sent", Me.DT_SentBindingSource))
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Aborts any query still running when the form closes.
    ''' </summary>
    Private Sub SentMsgFrm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ClsSentMsg IsNot Nothing Then
            ClsSentMsg.CancelRequest(Nothing, Nothing)
        End If
    End Sub

    Private Sub SentMsgFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MsgLbl.Text = ""
    End Sub

    Private Sub SentMsgFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        
    End Sub    

    ''' <summary>
    ''' Hides the progress bar and re-enables the button first. A non-empty message is shown in red
    ''' and the current report is kept. Nothing with empty text, from a worker-side cancel, changes
    ''' nothing.
    ''' </summary>
    Private Sub Bind_MSG_Completed(ByVal Rds As ReportDataSource, ByVal Msg As String) _
        Handles ClsSentMsg.CompleteGetSentMsg
        PB1.Visible = False
        BtnExcel.Enabled = True
        If Msg <> "" Then
            Me.MsgLbl.Text = Msg
            Me.MsgLbl.BackColor = Color.Red
            Return
        ElseIf Rds Is Nothing Then
            Return
        End If

        ' Clears the table filled at load, then replaces all data sources so only the new one
        ' stays bound.
        Me.dbDataSet.DT_Sent.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(Rds)

        Me.ReportViewer1.RefreshReport()
    End Sub

    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click
        MsgLbl.BackColor = Color.Transparent
        MsgLbl.Text = "查询中......"
        BtnExcel.Enabled = False
        PB1.Visible = True
        ' Creates a fresh ClsSent for every query, and WithEvents rebinds its completion event.
        ClsSentMsg = New ClsSent
        ClsSentMsg.GetSentMsg(DTpStart.Value, DTpEnd.Value)
    End Sub

    Private Sub PrintBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBtn.Click
        Me.ReportViewer1.PrintDialog()
    End Sub
End Class
