Namespace dbDataSetTableAdapters
    Partial Class AutoreplyTableAdapter
        ''' <summary>
        ''' Auto-property on the partial adapter that just stores a Boolean flag.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
