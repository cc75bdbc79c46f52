Imports System.Threading
Imports Microsoft.Reporting.WinForms
''' <summary>
''' Runs the sent-message query on a BackgroundWorker and reports the outcome through
''' CompleteGetSentMsg. Each query needs its own instance, because GetSentMsg reuses the single
''' worker and RunWorkerAsync throws while that worker is still busy.
''' </summary>
Public Class ClsSent

    Private _pWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Holds the thread that runs Work_GetSentMsg. It is set when the query starts and cleared in
    ''' its Finally block, so CancelRequest aborts only while a query is running.
    ''' </summary>
    Private _WorkerThread As Thread
    ''' <summary>
    ''' Rds is Nothing on cancel or error. Msg is empty both on success and when the worker reports
    ''' itself cancelled.
    ''' </summary>
    Public Event CompleteGetSentMsg(ByVal Rds As ReportDataSource, ByVal Msg As String)
    Public Sub New()
        _pWorker = New System.ComponentModel.BackgroundWorker
        AddHandler _pWorker.DoWork, AddressOf Work_GetSentMsg
        AddHandler _pWorker.RunWorkerCompleted, AddressOf Work_GetSengMsg_Completed
    End Sub
    ''' <summary>
    ''' Uses event-handler parameters so it can be wired straight to a control event. It raises the
    ''' completion event itself, with a cancel message.
    ''' </summary>
    Public Sub CancelRequest(ByVal sender As Object, ByVal e As System.EventArgs)
        If _WorkerThread IsNot Nothing Then
            _WorkerThread.Abort()
            RaiseEvent CompleteGetSentMsg(Nothing, "Operate canceled!")
        End If
    End Sub
    ''' <summary>
    ''' The two dates are packed into one Object array because DoWork takes a single argument;
    ''' Work_GetSentMsg unpacks them in the same order.
    ''' </summary>
    Public Sub GetSentMsg(ByVal StartTime As Date, ByVal EndTime As Date)
        With _pWorker
            .RunWorkerAsync(New Object() {StartTime, EndTime})
        End With
    End Sub

    Private Sub Work_GetSentMsg(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        _WorkerThread = Thread.CurrentThread
        Dim Arrays As Object() = e.Argument
        Dim StartTime As Date = Arrays(0)
        Dim EndTime As Date = Arrays(1)
        Try
            ' An exception thrown here reaches the completed handler as e.Error. The DataSet that
            ' comes back is copied by BuildDs from its first table.
            e.Result = LocalDB.GetSentMsg(StartTime, EndTime)
        Finally
            _WorkerThread = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Runs after DoWork ends and picks one of three outcomes: cancelled, failed, or a built report
    ''' source.
    ''' </summary>
    Private Sub Work_GetSengMsg_Completed(ByVal sender As Object, _
                                          ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim NewDs As dbDataSet
        Dim ds As DataSet
        Dim Rds As ReportDataSource
        If e.Cancelled Then
            RaiseEvent CompleteGetSentMsg(Nothing, "")
        ElseIf Not e.Error Is Nothing Then
            RaiseEvent CompleteGetSentMsg(Nothing, e.Error.Message)
        Else
            ds = e.Result
            NewDs = BuildDs(ds)
            ' The data source name matches the one SentMsgFrm registers, so the report keeps
            ' binding to it when the source is swapped.
            Rds = New ReportDataSource("dbDataSet_DT_Sent", NewDs.DT_Sent)
            RaiseEvent CompleteGetSentMsg(Rds, "")
        End If

    End Sub

    ''' <summary>
    ''' Copies every row of the first table into a new typed DT_Sent table, mapping the lower-case
    ''' query columns to typed columns. Only conname is checked for null, and it becomes an empty
    ''' string.
    ''' </summary>
    Private Function BuildDs(ByVal ds As DataSet) As dbDataSet
        Dim CurNew As New dbDataSet
        Dim CurDt As DataTable = ds.Tables(0)
        Dim newRow As dbDataSet.DT_SentRow

        For i As Integer = 0 To CurDt.Rows.Count - 1
            newRow = CurNew.DT_Sent.NewDT_SentRow
            With newRow
                .ContName = IIf(CurDt.Rows(i).IsNull("conname"), "", CurDt.Rows(i)("conname"))
                .PhoneNo = CurDt.Rows(i)("tono")
                .SendTime = CurDt.Rows(i)("sendtime")
                .Message = CurDt.Rows(i)("message")
                .Status = CurDt.Rows(i)("status")
                .Msg_id = CurDt.Rows(i)("Msg_id")
                .BillCredit = CurDt.Rows(i)("billcredit")
                .Seq_id = CurDt.Rows(i)("seq_id")
            End With
            CurNew.DT_Sent.Rows.Add(newRow)
        Next

        Return CurNew
    End Function


End Class
