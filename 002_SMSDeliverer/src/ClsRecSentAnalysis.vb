' Runs a query for sent and received message counts over a time range on a BackgroundWorker, then
' merges the result into a report data source. GetSentRecAys packs the two dates into an object
' array and starts the worker. The DoWork handler records its own thread so CancelRequest can
' abort it, then calls LocalDB.GetSentRec. The completion handler turns the returned DataSet into
' a typed dbDataSet and passes it, or an error message, to listeners through
' CompleteGetSentRecAys.
Imports System.ComponentModel

Imports Microsoft.Reporting.WinForms
Public Class ClsRecSentAnalysis
    Dim _pWorker As BackgroundWorker
    Dim _WorkerThread As System.Threading.Thread
    Event CompleteGetSentRecAys(Rds As ReportDataSource, Msg As String)
    Public Sub New()
        _pWorker = New BackgroundWorker
        AddHandler _pWorker.DoWork, AddressOf Work_GetSentRecAys
        AddHandler _pWorker.RunWorkerCompleted, AddressOf Work_GetSentRecAys_Completed
    End Sub
    ''' <summary>
    ''' Only acts while a query is running, because the worker clears the thread reference in its
    ''' Finally block.
    ''' </summary>
    Sub CancelRequest(ByVal sender As Object, ByVal e As EventArgs)
        If _WorkerThread IsNot Nothing Then
            _WorkerThread.Abort()
            RaiseEvent CompleteGetSentRecAys(Nothing, "Operate canceled!")
        End If
    End Sub
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException if a previous query is still running.
    ''' </summary>
    Sub GetSentRecAys(StartTime As Date, EndTime As Date)
        _pWorker.RunWorkerAsync(New Object() {StartTime, EndTime})
    End Sub
    Private Sub Work_GetSentRecAys(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        _WorkerThread = System.Threading.Thread.CurrentThread
        Dim arguments As Object() = DirectCast(e.Argument, Object())
        Dim StartTime = CType(arguments(0), Date)
        Dim EndTime = CType(arguments(1), Date)
        Try
            e.Result = LocalDB.GetSentRec(StartTime, EndTime)
        Finally
            _WorkerThread = Nothing
        End Try
    End Sub
    Private Sub Work_GetSentRecAys_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            RaiseEvent CompleteGetSentRecAys(Nothing, "")
        ElseIf e.Error IsNot Nothing Then
            RaiseEvent CompleteGetSentRecAys(Nothing, e.Error.Message)
        Else
            Dim ObjRc As Data.DataSet = e.Result
            Dim Nds As dbDataSet = BuildDs(ObjRc)
            Dim Rds As New ReportDataSource("dbDataSet_DT_SentRec", Nds.DT_SentRec)
            RaiseEvent CompleteGetSentRecAys(Rds, "")
        End If
    End Sub
    ''' <summary>
    ''' Merges the sent table (Tables(0)) and the received table (Tables(1)) into one row per
    ''' distinct time, matching on column 0 and taking the count from column 1. For example, sent
    ''' {10:00→5} with received {10:00→3, 11:00→2} gives 10:00 with Sent 5 and Rec 3, plus 11:00
    ''' with only RecCount set.
    ''' </summary>
    Private Function BuildDs(ds As Data.DataSet) As dbDataSet
        Dim Nds As New dbDataSet
        Dim dtSent As Data.DataTable = ds.Tables(0)
        Dim dtRec As Data.DataTable = ds.Tables(1)
        Dim ndt As dbDataSet.DT_SentRecRow
        Dim DicData As New Dictionary(Of Date, dbDataSet.DT_SentRecRow)
        For i = 0 To dtSent.Rows.Count - 1
            ndt = Nds.DT_SentRec.NewDT_SentRecRow
            With ndt
                .SentRecTime = dtSent.Rows(i).Item(0)
                .SentCount = dtSent.Rows(i).Item(1)
            End With
            ' A time that appears twice in the sent table makes Add throw ArgumentException.
            DicData.Add(ndt.SentRecTime, ndt)
        Next
        For j = 0 To dtRec.Rows.Count - 1
            If DicData.ContainsKey(dtRec.Rows(j).Item(0)) Then
                DicData.Item(dtRec.Rows(j).Item(0)).RecCount = dtRec.Rows(j).Item(1)
            Else
                ndt = Nds.DT_SentRec.NewDT_SentRecRow
                With ndt
                    .SentRecTime = dtRec.Rows(j).Item(0)
                    .RecCount = dtRec.Rows(j).Item(1)
                End With
                DicData.Add(ndt.SentRecTime, ndt)
            End If
        Next
        ' The rows are only attached to the table here, after both passes have finished filling
        ' them in.
        For Each item In DicData
            Nds.DT_SentRec.AddDT_SentRecRow(item.Value)
        Next
        Return Nds
    End Function
End Class
