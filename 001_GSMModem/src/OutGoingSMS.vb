''' <summary>
''' Holds one outgoing text message: its ID, message and server serial numbers, sender, body,
''' destination, subject, send level and a per-message options object, all set by callers through
''' public members after construction.
''' </summary>
Public Class OutGoingSMS

    '发信记录ID,每个对象一个GUID
    Public Property ID() As String

    '向服务器发送时的流水号

    Public Property Msg_id() As String = ""

    '向服务器返回时的流水号，只有直发NORMAL消息时可以使用,
    '它与Msg_ID不同的地方在于Msg_ID是发信端产生的,而Seq_ID是
    '由服务器产生的

    Public Property Seq_id() As String = ""

    ''' <summary>
    ''' Starts as an empty string, as most text properties here do; DestNo and the SMSData backing
    ''' field have no initializer and stay Nothing until assigned.
    ''' </summary>
    Public Property BillCredit() As String = ""

    '发布的名字,最长19位

    Public Property SenderId() As String = ""


    '指定短信的标记

    Public Enum SendLevel
        '不指定为普通信件
        Normal
        '指定为预约信件
        Prior
    End Enum

    '实际发送的短信内容

    Private _SMSData As String

    '实际发送的短信内容

    Public Property SMSData() As String
        Get
            Return _SMSData
        End Get
        Set(ByVal value As String)
            _SMSData = value
        End Set
    End Property

    '目标期号,最长16位,前面有发子区号,就是区号加手机号
    Public Property DestNo() As String


    '目地的名称
    Public Property DestName() As String = ""

    '主题,最长30位

    Public Property Subject() As String = ""

    '信息发送的等级

    Public Property Level() As SendLevel = SendLevel.Normal

    '发信时的选项

    Public SendOptions As New SMSOption


    Sub New()

        ' A fresh GUID string per instance keeps record IDs distinct unless a caller overwrites
        ' the public setter.
        ID = Guid.NewGuid().ToString
    End Sub
End Class
