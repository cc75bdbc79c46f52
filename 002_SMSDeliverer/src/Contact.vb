''' <summary>
''' Holds one contact's name, ID, memo fields and email flag, all strings defaulting to "". The
''' PhoneNo setter stores the value as given, while the getter drops a single leading "0", so "0123"
''' reads back as "123"; null or empty values pass through unchanged.
''' </summary>
Public Class Contact
    Private _PhoneNo As String
    Public Property ContractID As String = ""
    Public Property Name As String = ""
    Public Property PhoneNo As String
        Get
            If Not String.IsNullOrEmpty(_PhoneNo) AndAlso _PhoneNo.Substring(0, 1) = "0" Then
                Return _PhoneNo.Substring(1)
            Else
                Return _PhoneNo
            End If
        End Get
        Set(value As String)
            _PhoneNo = value
        End Set
    End Property
    Public Property Memo1 As String = ""
    Public Property Memo2 As String = ""
    Public Property Memo3 As String = ""
    Public Property Memo4 As String = ""
    Public Property Memo5 As String = ""
    Public Property SendEmail As Boolean = False
End Class
