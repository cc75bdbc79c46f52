' Counts how often each word appears in messages from a time range, on a BackgroundWorker, and
' passes the counts to a report data source. GetKOI starts the worker with the two dates; the
' DoWork handler keeps its thread for CancelRequest and calls LocalDB.GetKOI. The completion
' handler builds the word table and raises CompleteKOI with either the data source or an error
' message.
Imports System.ComponentModel

Imports Microsoft.Reporting.WinForms
Public Class ClsKOI
    Dim _pWorker As BackgroundWorker
    Dim _WorkerThread As System.Threading.Thread
    Event CompleteKOI(Rds As ReportDataSource, Msg As String)
    Public Sub New()
        _pWorker = New BackgroundWorker
        AddHandler _pWorker.DoWork, AddressOf Work_GetKOI
        AddHandler _pWorker.RunWorkerCompleted, AddressOf Work_GetKOI_Completed
    End Sub
    Sub CancelRequest(ByVal sender As Object, ByVal e As EventArgs)
        If _WorkerThread IsNot Nothing Then
            _WorkerThread.Abort()
            RaiseEvent CompleteKOI(Nothing, "Operate canceled!")
        End If
    End Sub
    ''' <summary>
    ''' Throws if a previous request is still running, because the worker is shared.
    ''' </summary>
    Sub GetKOI(StartTime As Date, EndTime As Date)
        _pWorker.RunWorkerAsync(New Object() {StartTime, EndTime})
    End Sub
    Private Sub Work_GetKOI(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        _WorkerThread = System.Threading.Thread.CurrentThread
        Dim arguments As Object() = DirectCast(e.Argument, Object())
        Dim StartTime = CType(arguments(0), Date)
        Dim EndTime = CType(arguments(1), Date)
        Try
            e.Result = LocalDB.GetKOI(StartTime, EndTime)
        Finally
            _WorkerThread = Nothing
        End Try
    End Sub
    Private Sub Work_GetKOI_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            RaiseEvent CompleteKOI(Nothing, "")
        ElseIf e.Error IsNot Nothing Then
            RaiseEvent CompleteKOI(Nothing, e.Error.Message)
        Else
            Dim ObjRc As Data.DataSet = e.Result
            Dim Nds As dbDataSet = BuildDs(ObjRc)
            Dim Rds As New ReportDataSource("dbDataSet_DT_KOI", Nds.DT_KOI)
            RaiseEvent CompleteKOI(Rds, "")
        End If
    End Sub
    ''' <summary>
    ''' Reads the "message" column of Tables(0), turns commas and periods into spaces, splits on
    ''' spaces and counts each lowercased word. For example, "Hi, hi.there" becomes "Hi  hi there",
    ''' which counts hi:2 and there:1. Tabs and line breaks are not separators, so a word next to
    ''' one stays joined to it.
    ''' </summary>
    Private Function BuildDs(ds As Data.DataSet) As dbDataSet
        Dim Nds As New dbDataSet
        Dim dt As Data.DataTable = ds.Tables(0)
        Dim DicData As New Dictionary(Of String, Integer)
        For i = 0 To dt.Rows.Count - 1
            ' A DBNull message converts to "" and adds no words.
            Dim Message As String = dt.Rows(i).Item("message").ToString.Replace(",", " ").Replace(".", " ")
            Dim Str As String() = Message.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For j = 0 To Str.Length - 1
                If DicData.ContainsKey(Str(j).ToLower) Then
                    DicData(Str(j).ToLower) += 1
                Else
                    DicData.Add(Str(j).ToLower, 1)
                End If
            Next
        Next
        For Each Item As KeyValuePair(Of String, Integer) In DicData
            Dim ndt As dbDataSet.DT_KOIRow = Nds.DT_KOI.NewDT_KOIRow
            With ndt
                .Keywords = Item.Key
                .Count = Item.Value
            End With
            ' Each distinct word gets one row, with Count of at least 1.
            Nds.DT_KOI.Rows.Add(ndt)
        Next
        Return Nds
    End Function
End Class
