' Keeps the program's settings as Shared members grouped into sending, receiving, auto-reply,
' incoming-call and email areas, so every part of the program reads and writes one copy without
' creating an instance. Each property's default sits in its initializer, and the file paths are
' built from Application.StartupPath when the class is first used, so by default they point into
' the executable's folder. The two list properties are created once and shared, so an address
' added anywhere is seen everywhere. No member here loads, saves or checks values, and nothing is
' locked, so code changing settings from several threads must coordinate itself.
Imports GSMComm.GSMCommunication
Imports System.Text
''' <summary>
''' An instance carries no state of its own; all reads and writes go to the Shared members.
''' </summary>
Public Class PrgOption


#Region "变量定义"
    '-------------发信设置区--------
    '发送的选项
    Public Shared SendOption As New SMSOption

    ''' <summary>
    ''' A plain Shared field kept apart from the Send_LongSMS property below, each with its own
    ''' storage, so setting one leaves the other unchanged.
    ''' </summary>
    Public Shared LongSMS As Boolean

    '------是否为LongSMS
    Public Shared Property Send_LongSMS() As Boolean

    '------是否默认SMSC
    Public Shared Property Send_DefaultSMSC As Boolean = True

    '------默认的SMSC
    Public Shared Property Send_SMSC As String = ""

    ' true为打批模式，false为单条
    Public Shared Property Send_BatchMode() As Boolean = True

    '是否为间断发手机
    Public Shared Property Send_Discontinuous() As Boolean

    '间断发手机时一组几条
    Public Shared Property Send_Discon_Count() As Integer = 10

    '间断发手机时休息几秒
    Public Shared Property Send_Discon_Sleeptime() As Integer = 2

    ' 是否打开在每个发送号码前加前缀的功能
    Public Shared Property Send_PrefixEnabled() As Boolean

    ' 号码前缀
    Public Shared Property Send_PrefixCode() As String = ""

    '发失败时重试次数
    Public Shared Property Send_RetryTimes() As Integer = 3

    '发送失败是否将信息转到已发送
    Public Shared Property Send_MovefailtoSent() As Boolean

    '-------------收信设置区
    '收完信理之后是否从手机删除,默认为true
    Public Shared Property Rec_DelFromPhone() As Boolean = True

    '有信时是否要启动声音
    Public Shared Property Rec_SoundEnabled() As Boolean

    ' 有信息时播放的声音文件
    Public Shared Property Rec_SoundFilePath() As String = Application.StartupPath + "\info.wav"

    '收信时是否自动发到邮箱
    Public Shared Property Rec_SendEmailEnabled() As Boolean

    '发EMAIL的列表
    Public Shared Property Rec_SendEmailList() As List(Of String) = New List(Of String)

    '导出日志文件的内容
    Public Shared Property Rec_ExportEnabled() As Boolean

    ' 接收时的输出文件
    Public Shared Property Rec_ExportFilePath() As String = Application.StartupPath + "\rev_log.csv"

    '输出文件的编码
    Public Shared Property Encoding_Type() As String() = New String() {Encoding.Default.HeaderName(), "utf-16", "unicodeFFFE", "utf-32", "utf-32BE", "utf-7", "utf-8"}

    ''' <summary>
    ''' Integer that lines up with Encoding_Type by position: the default 0 is the system default
    ''' encoding's header name, 1 is utf-16 and 6 is utf-8. Encoding_Type has seven entries, so only
    ''' 0 through 6 name an entry.
    ''' </summary>
    Public Shared Property Rec_ExportFileEncoding() As Integer = 0

    '导出的日志文件和邮箱是否用一个文件
    Public Shared Property Rec_ExportSameFile() As Boolean


#Region "自动回复设置"
    ' 是否自动启动自动回复
    Public Shared Property RP_AutoEnable() As Boolean = False

    ' 是否启用关键字文件
    Public Shared Property RP_KeyfileEnabled() As Boolean

    ' 自动回复关键字文件
    Public Shared Property RP_KeyfilePath() As String = Application.StartupPath + "\reply_keywords.txt"

    ' 如果启用关键字文件，那么关键字要符合文件中否能全文匹配

    Public Shared Property RP_KeysCanAnywhere() As Boolean


    ' 以快速消息方式发回复


    Public Shared Property RP_FlashSMS() As Boolean

    '是否在自动回复文件中写入日志

    Public Shared Property RP_LogEnabled() As Boolean

    ' 回复信息日志用的日志文件

    Public Shared Property RP_LogFilePath() As String = Application.StartupPath + "\autoreply_log.txt"

    '是否自动回复邮箱列表中的邮件

    Public Shared Property RP_EmailEnabled() As Boolean

    '是否忽略国际短信回复

    Public Shared Property RP_IgnoreInternational() As Boolean = True

    '本地国家码

    Public Shared Property RP_LocalcountryCode() As String = "001"

    '回复列表是否只限联系人

    Public Shared Property RP_MustFromcontacts() As Boolean = False

    '是些开启黑名单文件功能
    Public Shared Property RP_BlackListEnabled() As Boolean

    '自动回复黑名单列表
    Public Shared Property RP_BlackListFilePath() As String = Application.StartupPath + "\autoreply_blacklist.txt"

#End Region

#Region "来电设置"
    '来电自动挂机
    Public Shared Property CA_AutoHangup() As Boolean

    '是否自动发邮件通知
    Public Shared Property CA_EmailEnabled() As Boolean

    '是否自动挂机
    Public Shared Property CA_HangupEnabled() As Boolean = True

    '是否自动回复
    Public Shared Property CA_AutoRelyEnabled() As Boolean

    '自动回复时发的内容

    Public Shared Property CA_AutoReplyMsg() As String = ""

#End Region

    '设置发件人名称
    Public Shared Property Email_SenderName() As String = ""

    '设置发件地址
    Public Shared Property Email_FromAddress() As String = ""

    ' 邮件服务器
    Public Shared Property Email_SMTPserver() As String = ""

    '邮件服务器端口


    Public Shared Property Email_Port() As Integer = 25


    '邮件服务器验证

    Public Shared Property Email_Auth() As Boolean = False

    '邮件服务器用户名

    Public Shared Property Email_Username() As String = ""

    '邮件服务器密码

    Public Shared Property Email_Pwd() As String = ""

    '我的联系邮箱列表
    Public Shared Property Email_Myemaillist() As New List(Of String)

#End Region



End Class
