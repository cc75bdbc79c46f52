''' <summary>
''' The options of one message: flash, forced UCS2 and the destination port (0 for none).
''' </summary>
Public Class SMSOption
    Public Property FlashMsg As Boolean
    Public Property ForceUC2 As Boolean
    Public Property DestPort As Integer
End Class
