' Startup logic for the application. It collects the command-line arguments, and if a window
' titled "SMS Deliverer" is already open, it sends them there and exits. Otherwise it saves the
' user settings and stores the running version. It then puts the bundled database in place if it
' is missing and initialises it. The version-data helpers copy an older version's database and
' user.config into the current version's folders.
Imports System.IO

Namespace My

Partial Class MyApplication
    ''' <summary>
    ''' Holds every command-line argument, each followed by a carriage return. It stays empty when
    ''' no arguments are given.
    ''' </summary>
    Public pars As String = ""

    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        Me.IsSingleInstance = False
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = Global.SMSDeliverer.LoginForm
    End Sub

    Protected Overrides Sub OnCreateSplashScreen()
        Me.SplashScreen = Global.SMSDeliverer.SplashScreen1
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        ' Raises the number of simultaneous HTTP connections allowed per host above the
        ' framework's small default.
        System.Net.ServicePointManager.DefaultConnectionLimit = 2000

        For Each arg As String In My.Application.CommandLineArgs
            pars &= arg & vbCr
        Next
        ' This lookup runs before any settings or database work. A second launch can therefore
        ' hand off and quit without touching those files.
        Dim hWnd As Integer = FindWindow("WindowsForms10.Window.8.app.0.378734a", "SMS Deliverer")
        If hWnd > 0 Then

            Dim pData As Byte() = System.Text.Encoding.Default.GetBytes(pars)

            Dim copydata As New ModAPI.COPYDATASTRUCT()
            copydata.dwData = 100
            copydata.lpData = pars
            ' The size is the argument text's byte count in the default encoding, plus one byte
            ' for a terminator.
            copydata.cbData = pData.Length + 1
            ModAPI.SendMessage(hWnd, 74, 0, copydata)

            ' End stops the process immediately, so the rest of this handler never runs for a
            ' handed-off launch.
            ModAPI.ShowWindow(hWnd, 3)
            End
        End If
        My.Application.DoEvents()
        ' Mono's Save writes each user setting that still holds its default as empty, and empty it
        ' then stays: each is set to its own value first.
        For Each Setting As System.Configuration.SettingsProperty In My.Settings.Properties
            If Setting.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then My.Settings(Setting.Name) = My.Settings(Setting.Name)
        Next
        My.Settings.curVer = My.Application.Info.Version.ToString
        My.Settings.Save()
        ' The embedded database is written only on first run. An existing copy keeps its data, and
        ' InitLocalDB can rely on the file being present.
        If IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\db.mdb") = False Then
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                                                 "\db.mdb", My.Resources.db, False)
        End If
        Modpublic.InitLocalDB()

    End Sub

    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

    End Sub

    Private Sub UpgradeVerData()
        ' Any failure is only written to debug output. A missing old database, for example, makes
        ' File.Copy throw, and this leaves the current files as they were.
        Try
            CopyVerData("2.0.0.0")
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function CopyVerData(ByVal Ver As String) As Boolean
        Dim OldDB As String = Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName & _
                              "\" & Ver

        System.IO.File.Copy(OldDB & "\db.mdb", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                            "\db.mdb", True)

        Dim NewUserConfig() As String
        ' Finds folders named after the current version, under the company folder in local app
        ' data with spaces replaced by underscores. Only the first match receives the copied
        ' user.config.
        NewUserConfig = Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & _
                                             My.Application.Info.CompanyName.Replace(" ", "_"), My.Application.Info.Version.ToString, IO.SearchOption.AllDirectories)

        If NewUserConfig.Length = 0 Then Return False

        Dim OldUserConfig() As String
        OldUserConfig = Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & _
                                             My.Application.Info.CompanyName.Replace(" ", "_"), Ver, IO.SearchOption.AllDirectories)

        If OldUserConfig.Length = 0 Then Return False

        ' Copies the first old user.config found and stops. Later matches are ignored.
        For i As Integer = 0 To OldUserConfig.Length - 1
            If File.Exists(OldUserConfig(i) & "\user.config") Then
                System.IO.File.Copy(OldUserConfig(i) & "\user.config", NewUserConfig(0) & "\user.config", True)
                Exit For
            End If
        Next

    End Function

End Class

End Namespace
