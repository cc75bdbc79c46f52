Imports Microsoft.Reporting.WinForms

''' <summary>
''' Runs one of three date-range queries and shows the result in the report viewer. Each query
''' button calls BeginQuery, stores a new query object in its WithEvents field and starts it with
''' StartTime and EndTime. The object's complete event clears that field and passes the data source
''' and message to ShowReport, which turns the buttons back on. A field that is not Nothing
''' therefore marks a query still running, and FormClosed cancels it.
''' </summary>
Public Class FrmReport
    Private WithEvents ObjRec As ClsRec
    Private WithEvents ObjKOI As ClsKOI
    Private WithEvents ObjSentRec As ClsRecSentAnalysis

    ''' <summary>The range runs from the start day's midnight to the end day's last second.</summary>
    Private ReadOnly Property StartTime As Date
        Get
            Return DTpStart.Value.Date
        End Get
    End Property
    Private ReadOnly Property EndTime As Date
        Get
            ' Value.Date drops the picker's time, so an end day of 5 March gives 5 March 23:59:59
            ' and the whole day is included.
            Return DTpEnd.Value.Date.AddDays(1).AddSeconds(-1)
        End Get
    End Property

    Private Sub BeginQuery()
        MsgLbl.BackColor = Color.Transparent
        MsgLbl.Text = "Querying......"
        PB1.Visible = True
        ' The query buttons stay off until ShowReport, so a second query can't start while one is
        ' running.
        BtnRec.Enabled = False
        BtnKOI.Enabled = False
        BtnSentRec.Enabled = False
    End Sub

    Private Sub BtnRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRec.Click
        BeginQuery()
        ObjRec = New ClsRec
        ObjRec.GetRecMsg(StartTime, EndTime)
    End Sub

    Private Sub BtnKOI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKOI.Click
        BeginQuery()
        ObjKOI = New ClsKOI
        ObjKOI.GetKOI(StartTime, EndTime)
    End Sub

    Private Sub BtnSentRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSentRec.Click
        BeginQuery()
        ObjSentRec = New ClsRecSentAnalysis
        ObjSentRec.GetSentRecAys(StartTime, EndTime)
    End Sub

    Private Sub BtnSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSent.Click
        Dim Frm As New SentMsgFrm
        Frm.DTpStart.Value = StartTime
        Frm.DTpEnd.Value = EndTime
        Frm.Show(Me)
        ' The form is shown with the same range as this window before its Excel button is pressed.
        Frm.BtnExcel.PerformClick()
    End Sub

    Private Sub ObjRec_Complete(ByVal Rds As ReportDataSource, ByVal Msg As String) Handles ObjRec.CompleteGetRecMsg
        ' The field is cleared before ShowReport, so closing the window no longer tries to cancel
        ' a finished query.
        ObjRec = Nothing
        ShowReport(Rds, Msg)
    End Sub

    Private Sub ObjKOI_Complete(ByVal Rds As ReportDataSource, ByVal Msg As String) Handles ObjKOI.CompleteKOI
        ObjKOI = Nothing
        ShowReport(Rds, Msg)
    End Sub

    Private Sub ObjSentRec_Complete(ByVal Rds As ReportDataSource, ByVal Msg As String) Handles ObjSentRec.CompleteGetSentRecAys
        ObjSentRec = Nothing
        ShowReport(Rds, Msg)
    End Sub

    Private Sub ShowReport(ByVal Rds As ReportDataSource, ByVal Msg As String)
        PB1.Visible = False
        BtnRec.Enabled = True
        BtnKOI.Enabled = True
        BtnSentRec.Enabled = True
        MsgLbl.Text = Msg
        ' A non-empty Msg is an error: it is shown in red and the report already on screen is
        ' kept. No error and no data also keep that report.
        If Msg <> "" Then
            MsgLbl.BackColor = Color.Red
            Return
        ElseIf Rds Is Nothing Then
            Return
        End If

        ' Clearing first leaves the new data source as the viewer's only one.
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(Rds)
        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>A query still running is cancelled when the window closes.</summary>
    Private Sub FrmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ObjRec IsNot Nothing Then ObjRec.CancelRequest(Nothing, Nothing)
        If ObjKOI IsNot Nothing Then ObjKOI.CancelRequest(Nothing, Nothing)
        If ObjSentRec IsNot Nothing Then ObjSentRec.CancelRequest(Nothing, Nothing)
    End Sub

    Private Sub PrintBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBtn.Click
        Me.ReportViewer1.PrintDialog()
    End Sub
End Class
