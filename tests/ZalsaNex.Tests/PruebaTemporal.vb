Imports Xunit
Public Class PruebaTemporal
    <Fact>
    Public Sub Suma()
        Assert.Equal(2, 1 + 1)
    End Sub
End Class
