' Fetches received messages for a time range on a BackgroundWorker and passes them to a report as
' a data source. GetRecMsg starts the worker; the DoWork handler keeps its thread so CancelRequest
' can abort it, then calls LocalDB.GetRecMsg. The completion handler copies the rows into a typed
' table and raises CompleteGetRecMsg with the data source, or with an error message and no data.
Imports System.ComponentModel

Imports Microsoft.Reporting.WinForms
Public Class ClsRec
    Dim _pWorker As BackgroundWorker
    Dim _WorkerThread As System.Threading.Thread
    Event CompleteGetRecMsg(Rds As ReportDataSource, Msg As String)
    Public Sub New()
        _pWorker = New BackgroundWorker
        AddHandler _pWorker.DoWork, AddressOf Work_GetRecMsg
        AddHandler _pWorker.RunWorkerCompleted, AddressOf Work_GetRecMsg_Completed
    End Sub
    Sub CancelRequest(ByVal sender As Object, ByVal e As EventArgs)
        If _WorkerThread IsNot Nothing Then
            _WorkerThread.Abort()
            RaiseEvent CompleteGetRecMsg(Nothing, "Operate canceled!")
        End If
    End Sub
    Sub GetRecMsg(StartTime As Date, EndTime As Date)
        _pWorker.RunWorkerAsync(New Object() {StartTime, EndTime})
    End Sub
    Private Sub Work_GetRecMsg(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        _WorkerThread = System.Threading.Thread.CurrentThread
        Dim arguments As Object() = DirectCast(e.Argument, Object())
        Dim StartTime = CType(arguments(0), Date)
        Dim EndTime = CType(arguments(1), Date)
        Try
            e.Result = LocalDB.GetRecMsg(StartTime, EndTime)
        Finally
            _WorkerThread = Nothing
        End Try
    End Sub
    Private Sub Work_GetRecMsg_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            RaiseEvent CompleteGetRecMsg(Nothing, "")
        ElseIf e.Error IsNot Nothing Then
            RaiseEvent CompleteGetRecMsg(Nothing, e.Error.Message)
        Else
            Dim ObjRc As Data.DataSet = e.Result
            Dim Nds As dbDataSet = BuildDs(ObjRc)
            ' The name must match the dataset name used in the report definition, or the report
            ' finds no data.
            Dim Rds As New ReportDataSource("dbDataSet_DT_Sent", Nds.DT_Sent)
            RaiseEvent CompleteGetRecMsg(Rds, "")
        End If
    End Sub
    ''' <summary>
    ''' Copies received rows into the DT_Sent table layout: the sender number (fromno) goes into
    ''' PhoneNo and the receive time (rectime) goes into SendTime.
    ''' </summary>
    Private Function BuildDs(ds As Data.DataSet) As dbDataSet
        Dim Nds As New dbDataSet
        Dim dt As Data.DataTable = ds.Tables(0)
        For i = 0 To dt.Rows.Count - 1
            Dim ndt As dbDataSet.DT_SentRow = Nds.DT_Sent.NewDT_SentRow
            With ndt
                ' A missing contact name becomes "" instead of DBNull. IIf evaluates both
                ' branches, so the column is read in either case.
                .ContName = IIf(dt.Rows(i).IsNull("conname"), "", dt.Rows(i).Item("conname"))
                .PhoneNo = dt.Rows(i).Item("fromno")
                .SendTime = dt.Rows(i).Item("rectime")
                .Message = dt.Rows(i).Item("message")
            End With
            Nds.DT_Sent.Rows.Add(ndt)
        Next
        Return Nds
    End Function
End Class
