' Maintains SitiosImprimeCheck, the list of site ids picked for printing, and lists a study
' stage's sites flagged with that pick. The add and remove methods take a DsSitiosCheckList row
' and use only its idSitio. ConsultarSitioCheckList reads the same table through a LEFT JOIN, so a
' site added earlier shows as selected in the next listing.
Imports Com.Alvozo.AccesoDatos
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio
Namespace audEjecutarAuditoria
Public Class audDaoSitioImprimirE6

    ''' <summary>
    ''' Inserts the site and returns SCOPE_IDENTITY() from the same batch, which is the identity
    ''' generated by this INSERT, converted with CInt.
    ''' </summary>
    Public Function AgregaSitioSeleccionadoImprimir(ByVal fila As DsSitiosCheckList.TblSitiosCheckListRow) As Integer
        Dim ic As Integer
        Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim query As String = "INSERT INTO SitiosImprimeCheck (idSitio) VALUES ( @idSitio) SELECT SCOPE_IDENTITY(); "

        Dim cp(0) As CmdParameter

        cp(0) = New CmdParameter("@idSitio", fila.idSitio)


        ic = CInt(idService.ExecuteScalar(query, CommandType.Text, cp))

        Return ic

    End Function

    ''' <summary>
    ''' Deletes every SitiosImprimeCheck row for the site, so a site inserted twice is cleared
    ''' completely, and returns whatever ExecuteNonQuery reports.
    ''' </summary>
    Public Function EliminarSitioSeleccionadoImprimir(ByVal fila As DsSitiosCheckList.TblSitiosCheckListRow) As Integer
        Dim ic As Integer
        Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim query As String = "DELETE FROM SitiosImprimeCheck  WHERE idSitio= @idSitio "
        Dim cp(0) As CmdParameter

        cp(0) = New CmdParameter("@idSitio", fila.idSitio)

        ic = idService.ExecuteNonQuery(query, CommandType.Text, cp)

        Return ic

    End Function


    Public Function ConsultarSitioCheckList(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idArea As String = "", Optional ByVal idUsuario As String = "") As DataSet
        Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' seleccionado is the site's own id when the site appears in SitiosImprimeCheck and 0
        ' otherwise; for example, picked site 42 gives 42. SitioConArea is always 1. nombresitio
        ' uses the id-area-office-zone pattern and leaves out a missing office or zone. An empty
        ' idArea becomes NULL, so the area condition keeps every area.
        Dim query As String = "SELECT Sitio.idSitio, Sitio.idArea , AreaOrganizacional.nombreArea, Oficina.idOficina, Oficina.nombreOficina, ZonaGeografica.idZona, ZonaGeografica.nombreZona,(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
            " ,1 as SitioConArea " & _
            " ,isnull(SitiosImprimeCheck.idSitio,0) as seleccionado" & _
                              " FROM Sitio INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                               " LEFT JOIN SitiosImprimeCheck ON SitiosImprimeCheck.idSitio=Sitio.idSitio " & _
                              " WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa=@idEtapa AND Sitio.idArea =isnull(@idArea,Sitio.idArea) "

        ' With a user id, only sites in zones assigned to that user as regional auditor for this
        ' study and stage are kept. Without a user id, the clause is not appended.
        If idUsuario <> "" Then
            query &= "  AND Sitio.idZona IN (  	SELECT DISTINCT idRegional  	FROM AuditoresRegionalesporestudio AR  	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional  	WHERE idEstudio= @idEstudio  	AND idEtapa= @idEtapa  	AND idUsuario= @idUsuario  ) "
        End If


        Dim ds As New DataSet
        Dim cp(3) As CmdParameter
        cp(0) = New CmdParameter("@idEstudio", idEstudio)
        cp(1) = New CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            cp(2) = New CmdParameter("@idArea", DBNull.Value)
        Else
            cp(2) = New CmdParameter("@idArea", idArea)
        End If
        ' @idUsuario is still sent as DBNull when it is empty, even though the SQL text then never
        ' references it.
        If idUsuario = "" Then
            cp(3) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            cp(3) = New CmdParameter("@idUsuario", idUsuario)
        End If
        idService.ExecuteQuery(ds, query, CommandType.Text, cp)

        Return ds
    End Function

End Class
End Namespace
