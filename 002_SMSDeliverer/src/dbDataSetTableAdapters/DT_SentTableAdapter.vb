Namespace dbDataSetTableAdapters
    Partial Class DT_SentTableAdapter

    End Class
End Namespace
