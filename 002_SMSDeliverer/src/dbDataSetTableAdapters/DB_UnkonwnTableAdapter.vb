Namespace dbDataSetTableAdapters
    Partial Class DB_UnkonwnTableAdapter

    End Class
End Namespace
