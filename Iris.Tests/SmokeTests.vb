Public Class SmokeTests
    <Fact>
    Public Sub Parte()
        Assert.True(True)
    End Sub
End Class
