Namespace dbDataSetTableAdapters
    Partial Class DT_SentTableAdapter
        Public Property ClearBeforeFill As Boolean

        ''' <summary>Fills the table with every sent message, read through LocalDB.</summary>
        Public Function Fill(ByVal dataTable As dbDataSet.DT_SentDataTable) As Integer
            ' When the flag is set, earlier rows are dropped; otherwise new rows are appended.
            If ClearBeforeFill Then dataTable.Clear()
            ' The SqlDateTime minimum and maximum span every date SQL accepts, so no rows are
            ' excluded by date.
            Dim Ds As DataSet = LocalDB.GetSentMsg(SqlTypes.SqlDateTime.MinValue.Value, SqlTypes.SqlDateTime.MaxValue.Value)
            For Each Row As DataRow In Ds.Tables(0).Rows
                ' Values are passed by position, so their order must match the DT_Sent column
                ' order.
                dataTable.Rows.Add(Row("tono"), Row("sendtime"), Row("message"), Row("conname"), Row("status"), Row("msg_id"), Row("billcredit"), Row("seq_id"))
            Next
            Return Ds.Tables(0).Rows.Count
        End Function
    End Class
End Namespace
