''' <summary>
''' Plain data holder for one contact group, with empty-string and False defaults.
''' </summary>
Public Class Group
    Public Property GroupId As String = ""
    Public Property GroupName As String = ""
    Public Property Memo As String = ""
    Public Property SendEmail As Boolean = False
    Public Sub New()

    End Sub
End Class
