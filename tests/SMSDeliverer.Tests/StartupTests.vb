Public Class StartupTests

    ''' <summary>
    ''' An empty password is pointed out (the message box is closed from a timer) and the account
    ''' never reaches RemoteWeb, so no gateway is asked. RemoteWeb is only named on a thread of
    ''' its own: started under xunit's synchronization context, its never-ending BackgroundWorker
    ''' would hold the run.
    ''' </summary>
    <Fact>
    Public Sub LoginFormRefusesAnEmptyField()
        Dim said As Boolean = False
        Dim handedOn As String = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           RemoteWeb.LocalWeb.UseName = ""
                                           Dim login As New LoginForm
                                           login.UsernameTextBox.Text = "demo"
                                           Dim closer As New Timer With {.Interval = 300}
                                           AddHandler closer.Tick, Sub()
                                                                       For Each open As Form In Application.OpenForms.Cast(Of Form).ToList
                                                                           If open IsNot login Then said = True : open.DialogResult = DialogResult.OK
                                                                       Next
                                                                   End Sub
                                           closer.Start()
                                           login.Show()
                                           login.OK.PerformClick()
                                           closer.Stop()
                                           login.Close()
                                           handedOn = RemoteWeb.LocalWeb.UseName
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(20000))
        Assert.True(said)
        Assert.Equal("", handedOn)
    End Sub

    ''' <summary>
    ''' FrmMain's designer reads its icon and image list through System.Resources.Extensions, and
    ''' My.Resources its images; the image list holds the phone icons that ChangePhoneStatus names.
    ''' </summary>
    <Fact>
    Public Sub FrmMainLoadsItsResources()
        Using main As New FrmMain
            Assert.NotNull(main.Icon)
            For Each key As String In {"modem_stop.gif", "modem_normal.gif", "modem_errinfo.gif"}
                Assert.True(main.ImageList1.Images.ContainsKey(key), key)
            Next
            Assert.NotNull(main.TBtnStart.Image)
        End Using
    End Sub

End Class
