Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property importFilePath() As String
            Get
                Return CType(Me("importFilePath"),String)
            End Get
            Set
                Me("importFilePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ExportFilePath() As String
            Get
                Return CType(Me("ExportFilePath"),String)
            End Get
            Set
                Me("ExportFilePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://smsc.xwireless.net/API/WebSMS/Http/v1.0a/index.php")>  _
        Public ReadOnly Property GatewayUrl() As String
            Get
                Return CType(Me("GatewayUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)>  _
        Public ReadOnly Property dbConnectionString() As String
            Get
                Return CType(Me("dbConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_Enabled() As Boolean
            Get
                Return CType(Me("Chk_RP_Enabled"),Boolean)
            End Get
            Set
                Me("Chk_RP_Enabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_KeywordsEnabled() As Boolean
            Get
                Return CType(Me("Chk_RP_KeywordsEnabled"),Boolean)
            End Get
            Set
                Me("Chk_RP_KeywordsEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Txt_RP_Keywordspath() As String
            Get
                Return CType(Me("Txt_RP_Keywordspath"),String)
            End Get
            Set
                Me("Txt_RP_Keywordspath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_Keywordanywhere() As Boolean
            Get
                Return CType(Me("Chk_RP_Keywordanywhere"),Boolean)
            End Get
            Set
                Me("Chk_RP_Keywordanywhere") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_Flashsms() As Boolean
            Get
                Return CType(Me("Chk_RP_Flashsms"),Boolean)
            End Get
            Set
                Me("Chk_RP_Flashsms") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_LogEnabled() As Boolean
            Get
                Return CType(Me("Chk_RP_LogEnabled"),Boolean)
            End Get
            Set
                Me("Chk_RP_LogEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_Sendemail() As Boolean
            Get
                Return CType(Me("Chk_RP_Sendemail"),Boolean)
            End Get
            Set
                Me("Chk_RP_Sendemail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Chk_RP_ignoreInter() As Boolean
            Get
                Return CType(Me("Chk_RP_ignoreInter"),Boolean)
            End Get
            Set
                Me("Chk_RP_ignoreInter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("001")>  _
        Public Property Txt_RP_Countrycode() As String
            Get
                Return CType(Me("Txt_RP_Countrycode"),String)
            End Get
            Set
                Me("Txt_RP_Countrycode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_MustfromContacts() As Boolean
            Get
                Return CType(Me("Chk_RP_MustfromContacts"),Boolean)
            End Get
            Set
                Me("Chk_RP_MustfromContacts") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_RP_BlacklistEnabled() As Boolean
            Get
                Return CType(Me("Chk_RP_BlacklistEnabled"),Boolean)
            End Get
            Set
                Me("Chk_RP_BlacklistEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Txt_RP_Blacklistpath() As String
            Get
                Return CType(Me("Txt_RP_Blacklistpath"),String)
            End Get
            Set
                Me("Txt_RP_Blacklistpath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Cmb_Rec_ExportEncoding() As Integer
            Get
                Return CType(Me("Cmb_Rec_ExportEncoding"),Integer)
            End Get
            Set
                Me("Cmb_Rec_ExportEncoding") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkFlashsms() As Boolean
            Get
                Return CType(Me("ChkFlashsms"),Boolean)
            End Get
            Set
                Me("ChkFlashsms") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkForceUSC() As Boolean
            Get
                Return CType(Me("ChkForceUSC"),Boolean)
            End Get
            Set
                Me("ChkForceUSC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkDestPort() As Boolean
            Get
                Return CType(Me("ChkDestPort"),Boolean)
            End Get
            Set
                Me("ChkDestPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property NumDestPort() As Decimal
            Get
                Return CType(Me("NumDestPort"),Decimal)
            End Get
            Set
                Me("NumDestPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RdoSMSCDefault() As Boolean
            Get
                Return CType(Me("RdoSMSCDefault"),Boolean)
            End Get
            Set
                Me("RdoSMSCDefault") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RdoSMSCCustom() As Boolean
            Get
                Return CType(Me("RdoSMSCCustom"),Boolean)
            End Get
            Set
                Me("RdoSMSCCustom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtSMSCCustom() As String
            Get
                Return CType(Me("TxtSMSCCustom"),String)
            End Get
            Set
                Me("TxtSMSCCustom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkBachMode() As Boolean
            Get
                Return CType(Me("ChkBachMode"),Boolean)
            End Get
            Set
                Me("ChkBachMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkDiscon() As Boolean
            Get
                Return CType(Me("ChkDiscon"),Boolean)
            End Get
            Set
                Me("ChkDiscon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property NumDisconPause() As Decimal
            Get
                Return CType(Me("NumDisconPause"),Decimal)
            End Get
            Set
                Me("NumDisconPause") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property NumDisconCount() As Decimal
            Get
                Return CType(Me("NumDisconCount"),Decimal)
            End Get
            Set
                Me("NumDisconCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkPrefix() As Boolean
            Get
                Return CType(Me("ChkPrefix"),Boolean)
            End Get
            Set
                Me("ChkPrefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtPrefix() As String
            Get
                Return CType(Me("TxtPrefix"),String)
            End Get
            Set
                Me("TxtPrefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumRetrySendTimes() As Decimal
            Get
                Return CType(Me("NumRetrySendTimes"),Decimal)
            End Get
            Set
                Me("NumRetrySendTimes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkMovetoSent() As Boolean
            Get
                Return CType(Me("ChkMovetoSent"),Boolean)
            End Get
            Set
                Me("ChkMovetoSent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Chk_Rec_Delfromphone() As Boolean
            Get
                Return CType(Me("Chk_Rec_Delfromphone"),Boolean)
            End Get
            Set
                Me("Chk_Rec_Delfromphone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_Rec_SoundEnabled() As Boolean
            Get
                Return CType(Me("Chk_Rec_SoundEnabled"),Boolean)
            End Get
            Set
                Me("Chk_Rec_SoundEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Txt_Rec_Soundfilepath() As String
            Get
                Return CType(Me("Txt_Rec_Soundfilepath"),String)
            End Get
            Set
                Me("Txt_Rec_Soundfilepath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_Rec_Sendemail() As Boolean
            Get
                Return CType(Me("Chk_Rec_Sendemail"),Boolean)
            End Get
            Set
                Me("Chk_Rec_Sendemail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_Rec_ExportEnabled() As Boolean
            Get
                Return CType(Me("Chk_Rec_ExportEnabled"),Boolean)
            End Get
            Set
                Me("Chk_Rec_ExportEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Txt_Rec_Exportfilepath() As String
            Get
                Return CType(Me("Txt_Rec_Exportfilepath"),String)
            End Get
            Set
                Me("Txt_Rec_Exportfilepath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RdoExportDiff() As Boolean
            Get
                Return CType(Me("RdoExportDiff"),Boolean)
            End Get
            Set
                Me("RdoExportDiff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RdoExportSame() As Boolean
            Get
                Return CType(Me("RdoExportSame"),Boolean)
            End Get
            Set
                Me("RdoExportSame") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Txt_RP_Logfilepath() As String
            Get
                Return CType(Me("Txt_RP_Logfilepath"),String)
            End Get
            Set
                Me("Txt_RP_Logfilepath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_CA_Hangup() As Boolean
            Get
                Return CType(Me("Chk_CA_Hangup"),Boolean)
            End Get
            Set
                Me("Chk_CA_Hangup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_CA_Sendmail() As Boolean
            Get
                Return CType(Me("Chk_CA_Sendmail"),Boolean)
            End Get
            Set
                Me("Chk_CA_Sendmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chk_CA_Autoreply() As Boolean
            Get
                Return CType(Me("Chk_CA_Autoreply"),Boolean)
            End Get
            Set
                Me("Chk_CA_Autoreply") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("This is SMS gateway, please call 1234 to get staff service.")>  _
        Public Property Txt_CA_Msg() As String
            Get
                Return CType(Me("Txt_CA_Msg"),String)
            End Get
            Set
                Me("Txt_CA_Msg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chklongsms() As Boolean
            Get
                Return CType(Me("Chklongsms"),Boolean)
            End Get
            Set
                Me("Chklongsms") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chkreplypath() As Boolean
            Get
                Return CType(Me("Chkreplypath"),Boolean)
            End Get
            Set
                Me("Chkreplypath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtSendName() As String
            Get
                Return CType(Me("TxtSendName"),String)
            End Get
            Set
                Me("TxtSendName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtEmail() As String
            Get
                Return CType(Me("TxtEmail"),String)
            End Get
            Set
                Me("TxtEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtSMTP() As String
            Get
                Return CType(Me("TxtSMTP"),String)
            End Get
            Set
                Me("TxtSMTP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property TxtPort() As Integer
            Get
                Return CType(Me("TxtPort"),Integer)
            End Get
            Set
                Me("TxtPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ChkAuthen() As Boolean
            Get
                Return CType(Me("ChkAuthen"),Boolean)
            End Get
            Set
                Me("ChkAuthen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtUserName() As String
            Get
                Return CType(Me("TxtUserName"),String)
            End Get
            Set
                Me("TxtUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtPassword() As String
            Get
                Return CType(Me("TxtPassword"),String)
            End Get
            Set
                Me("TxtPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TxtRecList() As String
            Get
                Return CType(Me("TxtRecList"),String)
            End Get
            Set
                Me("TxtRecList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SelectedComports() As String
            Get
                Return CType(Me("SelectedComports"),String)
            End Get
            Set
                Me("SelectedComports") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Lkey() As String
            Get
                Return CType(Me("Lkey"),String)
            End Get
            Set
                Me("Lkey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property curVer() As String
            Get
                Return CType(Me("curVer"),String)
            End Get
            Set
                Me("curVer") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.;Initial Catalog=smsdb;User ID=sa;Password=YOUR_PASSWORD")>  _
        Public ReadOnly Property smsdbConnectionString() As String
            Get
                Return CType(Me("smsdbConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SQLAddr() As String
            Get
                Return CType(Me("SQLAddr"),String)
            End Get
            Set
                Me("SQLAddr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SQLUserName() As String
            Get
                Return CType(Me("SQLUserName"),String)
            End Get
            Set
                Me("SQLUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SQLPwd() As String
            Get
                Return CType(Me("SQLPwd"),String)
            End Get
            Set
                Me("SQLPwd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ACCESS")>  _
        Public Property DBSelection() As String
            Get
                Return CType(Me("DBSelection"),String)
            End Get
            Set
                Me("DBSelection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12345678")>  _
        Public Property AutoReplySenderID() As String
            Get
                Return CType(Me("AutoReplySenderID"),String)
            End Get
            Set
                Me("AutoReplySenderID") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\db.mdb;Persist Secur"& _ 
            "ity Info=True")>  _
        Public ReadOnly Property dbConnectionString1() As String
            Get
                Return CType(Me("dbConnectionString1"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SMSDeliverer.My.MySettings
            Get
                Return Global.SMSDeliverer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
