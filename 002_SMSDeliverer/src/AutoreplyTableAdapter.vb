Namespace dbDataSetTableAdapters
    Partial Class AutoreplyTableAdapter
    End Class
End Namespace
