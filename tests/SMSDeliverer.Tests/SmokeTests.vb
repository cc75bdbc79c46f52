Public Class SmokeTests
    <Fact>
    Public Sub NothingYet()
        Assert.True(True)
    End Sub
End Class
