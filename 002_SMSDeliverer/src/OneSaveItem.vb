''' <summary>
''' Holds one command string together with its parameter values.
''' </summary>
Public Class OneSaveItem
    Public cmdStr As String
    Public pars() As Object
End Class
