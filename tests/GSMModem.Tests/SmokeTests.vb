Public Class SmokeTests
    <Fact>
    Public Sub OptionsStartEmpty()
        Assert.False(New OutGoingSMS().SendOptions.FlashMsg)
    End Sub
End Class
