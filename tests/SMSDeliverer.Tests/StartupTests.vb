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
    ''' The command line's exit closes the main window as Exit does, so saves still pending keep
    ''' it open and are pointed out.
    ''' </summary>
    <Fact>
    Public Sub ExitCommandWaitsForPendingSaves()
        Using Frm As New FrmMain
            Frm.Handle.ToString()
            GetType(FrmMain).GetField("ExistUnsaveItems", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Frm, True)
            Assert.True(SaysSomething(Sub() Frm.ProcessPars(New String() {"exit"})))
            Assert.False(Frm.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Runs Act on the test's thread, closing each message box it shows from a timer; True if it
    ''' showed one.
    ''' </summary>
    Friend Shared Function SaysSomething(ByVal Act As Action) As Boolean
        Dim Said As Boolean = False
        Using Closer As New Timer With {.Interval = 300}
            AddHandler Closer.Tick, Sub()
                                        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList
                                            If Open.Modal Then Said = True : Open.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
            Closer.Start()
            Act()
        End Using
        Return Said
    End Function

    ''' <summary>
    ''' The non-string resources go through System.Resources.Extensions: FrmMain's icon and image
    ''' list (an image for each of the seven keys its designer names), as its designer reads them,
    ''' and My.Resources' images.
    ''' </summary>
    <Fact>
    Public Sub FormResourcesLoad()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Using images As New ImageList
            images.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), ImageListStreamer)
            Assert.Equal(7, images.Images.Count)
        End Using
        Assert.IsType(Of Drawing.Icon)(resources.GetObject("$this.Icon"))
        Assert.IsType(Of Drawing.Bitmap)(Global.SMSDeliverer.My.Resources.Resources.start)
    End Sub

End Class
