Imports Xunit
Imports System.Xml.Linq
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

' Part 001: what the data access layer rests on.
Public Class AccesoDatosPruebas

    ''' <summary>
    ''' buildParamsString joins name=value pairs with ", ", leaving numbers bare and wrapping text
    ''' and dates in single quotes. The date check stops at the minutes and then requires only a
    ''' closing quote, so whatever the date's formatting writes after the minutes is left unchecked.
    ''' An empty parameter array must give the empty string, not Nothing.
    ''' </summary>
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

    <Fact>
    Public Sub LaBaseDeDatosEsNuevaEnCadaConsultaYLosDaosYServiciosSeComparten()
        ' Each request for DataBase creates a new IDataBase, so every caller owns its instance and
        ' must close it, as Bd does in its Finally blocks. DAOs and business services come back as
        ' the same object on every request.
        Dim db1 = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim db2 = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Assert.NotSame(db1, db2)
        Assert.IsAssignableFrom(Of IDataBase)(db1)
        Assert.Same(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoUsuario), LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoUsuario))
        Assert.Same(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa))
        ' An id the container does not define throws ArgumentException instead of returning
        ' Nothing.
        Assert.Throws(Of ArgumentException)(Function() LocalizadorAccesoDatos.ObtenerServicio("NoExiste"))
    End Sub

    ' Every object the site's configuration defines is created, and implements the interface its
    ' callers cast it to: I + its name (IDataBase, IDaoUsuario, IaudDaoFactorRiesgo, IConfiguracionEmpresa...).
    <Fact>
    Public Sub CadaNombreDelContenedorDaUnObjetoConLaInterfazDeSuNombre()
        Dim config = XDocument.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        Dim ns As XNamespace = "http://www.springframework.net"
        Dim fallas As New List(Of String)
        ' The ids are read from every object element in the Spring.NET namespace of the test
        ' host's own config file. Requiring more than 100 of them keeps the loop from passing with
        ' nothing to check if the wrong or an empty config is loaded.
        Dim nombres = config.Descendants(ns + "object").Select(Function(o) o.Attribute("id").Value).ToList()
        Assert.True(nombres.Count > 100)
        For Each nombre In nombres
            ' A failure is recorded and the loop continues, so one run lists every broken id at
            ' once, whether the object could not be created or lacks its interface.
            Try
                Dim objeto = LocalizadorAccesoDatos.ObtenerServicio(nombre)
                If Not objeto.GetType().GetInterfaces().Any(Function(i) String.Equals(i.Name, "I" & nombre, StringComparison.OrdinalIgnoreCase)) Then
                    fallas.Add(nombre & ": " & objeto.GetType().FullName & " no implementa I" & nombre)
                End If
            Catch ex As Exception
                fallas.Add(nombre & ": " & ex.Message)
            End Try
        Next
        Assert.Empty(fallas)
    End Sub

End Class
