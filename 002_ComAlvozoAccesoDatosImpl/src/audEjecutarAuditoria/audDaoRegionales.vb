' Keeps the EstudioRegional table, which lists the regional zones attached to a study and stage,
' in line with the zones where that study actually has sites. Each method fetches the database
' service from LocalizadorAccesoDatos, builds a parameterized SQL text and runs it, so the calls
' share no state and can run in any order. The two comparison queries find zones missing from
' EstudioRegional and EstudioRegional rows with no matching site. A caller can pass those results
' to the add and remove methods, and ConsultarRegionalesdelEstudio reads the current list with
' zone names.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsEstudioRegional

Namespace audEjecutarAuditoria
Public Class audDaoRegionales

    ''' <summary>
    ''' A zone counts as used only when a Sitio of this study and stage joins an area, a study-area,
    ''' a zone and at least one SitioCheckList row. The Oficina LEFT JOIN drops no rows. There is no
    ''' DISTINCT, so a zone repeats once per matching site-checklist row. Example: sites in zones 1,
    ''' 2 and 3, with EstudioRegional holding 2 and 4, return zones 1 and 3.
    ''' </summary>
    Public Function ConsultarRegionalesquepasaronenEstudioynoEstanenEstudioRegional(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet
        Dim dbManager As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim ds As DataSet
        sql = " " & _
        " SELECT  ZonaGeografica.idZona, ZonaGeografica.nombreZona " & _
        " FROM Sitio " & _
        " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
        " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
        " INNER JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
        " " & _
        " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
        " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
        " " & _
        " WHERE Sitio.idEstudio = @idEstudio " & _
        " AND Sitio.idEtapa=@idEtapa  " & _
        " AND ZonaGeografica.idZona NOT IN ( " & _
        " SELECT idRegional " & _
        " FROM EstudioRegional " & _
        " WHERE idEstudio = @idEstudio " & _
        " AND idEtapa=@idEtapa " & _
        " )" & _
        " "

        ds = New DataSet
        ' p(1) has upper bound 1, which gives two slots. The same @idEstudio and @idEtapa values
        ' serve both the outer query and the NOT IN subquery.
        Dim p(1) As CmdParameter

        p(0) = New CmdParameter("@idEstudio", idEstudio)
        p(1) = New CmdParameter("@idEtapa", idEtapa)
        dbManager.ExecuteQuery(ds, sql, CommandType.Text, p)

        Return ds

    End Function

    ''' <summary>
    ''' This is the reverse of the first query, using the same site join rules. It returns recorded
    ''' regionals that no qualifying site uses. With sites in zones 1, 2 and 3 and EstudioRegional
    ''' holding 2 and 4, it returns 4.
    ''' </summary>
    Public Function ConsultarRegionalesquenopasaronenEstudioyEstanenEstudioRegional(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet
        Dim dbManager As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim ds As DataSet
        sql = " " & _
        " SELECT idRegional " & _
        " FROM EstudioRegional " & _
        " WHERE idEstudio = @idEstudio " & _
        " AND idEtapa=@idEtapa " & _
        "  AND idRegional NOT IN ( " & _
        " SELECT  ZonaGeografica.idZona " & _
        " FROM Sitio " & _
        " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
        " INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
        " INNER JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
        " " & _
        " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
        " INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
        " " & _
        " WHERE Sitio.idEstudio = @idEstudio " & _
        " AND Sitio.idEtapa=@idEtapa " & _
        " )" & _
        " "

        ds = New DataSet
        Dim p(1) As CmdParameter

        p(0) = New CmdParameter("@idEstudio", idEstudio)
        p(1) = New CmdParameter("@idEtapa", idEtapa)
        dbManager.ExecuteQuery(ds, sql, CommandType.Text, p)

        Return ds

    End Function
    ''' <summary>
    ''' The INNER JOIN leaves out EstudioRegional rows whose idRegional matches no ZonaGeografica
    ''' zone. idEstudioRegional is returned alongside the zone id and name.
    ''' </summary>
    Public Function ConsultarRegionalesdelEstudio(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet
        Dim dbManager As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim ds As DataSet
        sql = " " & _
         " SELECT idEstudioRegional,idRegional ,nombreZona FROM EstudioRegional " & _
         " INNER JOIN ZonaGeografica on EstudioRegional.idRegional=ZonaGeografica.idZona " & _
         " WHERE idEstudio = @idEstudio " & _
         " AND idEtapa=@idEtapa " & _
         " "

        ds = New DataSet
        Dim p(1) As CmdParameter

        p(0) = New CmdParameter("@idEstudio", idEstudio)
        p(1) = New CmdParameter("@idEtapa", idEtapa)
        dbManager.ExecuteQuery(ds, sql, CommandType.Text, p)

        Return ds

    End Function


    ''' <summary>
    ''' IF NOT EXISTS runs in the same batch as the INSERT. Calling this again for the same
    ''' regional, study and stage therefore adds no second row.
    ''' </summary>
    Public Function AgregarRegionalesdeEstudio(ByVal fila As DsEstudioRegional.TblEstudioRegionalRow) As Integer
        Dim dbManager As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim res As Integer
        sql = " " & _
        " IF NOT EXISTS ( " & _
        " SELECT TOP 1 1 " & _
        " FROM EstudioRegional " & _
        " WHERE  idEtapa = @idEtapa " & _
        " AND idEstudio=@idEstudio " & _
        " AND idRegional= @idRegional " & _
        " ) " & _
        " INSERT INTO EstudioRegional (idRegional,idEstudio,idEtapa) " & _
        " VALUES ( @idRegional,@idEstudio,@idEtapa) "


        Dim param(2) As CmdParameter
        ' The key values come straight from the typed row's columns, and the same three keys form
        ' the existence check.
        param(0) = New CmdParameter("@idRegional", fila.idRegional)
        param(1) = New CmdParameter("@idEstudio", fila.idEstudio)
        param(2) = New CmdParameter("@idEtapa", fila.idEtapa)
        res = CInt(dbManager.ExecuteScalar(sql, CommandType.Text, param))
        Return res
    End Function
    ''' <summary>
    ''' Deletes every row that matches all three keys. If the regional is not recorded for that
    ''' study and stage, the table is left unchanged.
    ''' </summary>
    Public Function QuitarRegionalesdeEstudio(ByVal fila As DsEstudioRegional.TblEstudioRegionalRow) As Integer

        Dim dbManager As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim res As Integer
        sql = "DELETE FROM EstudioRegional " & _
        " WHERE idRegional= @idRegional " & _
        " AND idEstudio=@idEstudio " & _
        " AND idEtapa= @idEtapa "


        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idRegional", fila.idRegional)
        param(1) = New CmdParameter("@idEstudio", fila.idEstudio)
        param(2) = New CmdParameter("@idEtapa", fila.idEtapa)

        res = CInt(dbManager.ExecuteScalar(sql, CommandType.Text, param))
        Return res
    End Function

End Class
End Namespace
