''' <summary>
''' Holds send settings as public fields; only SmsBatch defaults to True.
''' </summary>
Public Class SendOption
    Public SMSC As String = ""
    Public FlashSms As Boolean = False
    Public UCS2 As Boolean = False
    Public SmsBatch As Boolean = True
    Public DestPort As Integer = -1
    Public Sub New()

    End Sub


End Class
