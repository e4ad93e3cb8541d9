Imports Xunit
Imports Com.Alvozo.AccesoDatos

' Part 001: what the data access layer rests on.
Public Class AccesoDatosPruebas

    <Fact>
    Public Sub LosParametrosDelRegistroVanSeparadosYLosTextosYFechasEntreComillas()
        Dim params = {New CmdParameter("Id", 5),
                      New CmdParameter("Nombre", "X"),
                      New CmdParameter("Fecha", New DateTime(2026, 3, 4, 15, 7, 9))}
        Dim texto = DatabaseLogger.buildParamsString(params)
        Assert.StartsWith("Id=5, Nombre='X', Fecha='04/03/2026 03:07", texto)
        Assert.EndsWith("'", texto)
        Assert.Equal("", DatabaseLogger.buildParamsString(New CmdParameter() {}))
    End Sub

End Class
