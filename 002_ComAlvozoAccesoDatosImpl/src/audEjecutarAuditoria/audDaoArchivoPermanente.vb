' Data access for permanent-file requirements of an audit study, spread over three tables: the
' ArchivoPermanente catalog, keyed by audit type; the per-company, per-study selections in
' ArchivoPermanenteSeleccionado; and the per-study references in ReferenciaPapelTrabajo, whose
' idAuditoria column always receives the study id. Each method asks LocalizadorAccesoDatos for an
' IDataBase, builds a parameterized SQL text, and either fills a new DataSet through ExecuteQuery
' or returns the integer from ExecuteNonQuery. Methods share no state, so they can be called in
' any order. Only the three delete methods catch errors, returning -1, and close the connection.
#Region "Librerias"

Imports Com.Alvozo.AccesoDatos
Imports System.Data
#End Region

Namespace audEjecutarAuditoria
''' <summary>
''' Stateless: every method gets its own database service, parameters and DataSet, so one instance
''' can serve any number of calls.
''' </summary>
Public Class audDaoArchivoPermanente

    'consulta si el requerimiento de archivo permanente esta seleccionado en algun estudio
    Public Function ConsultarSiElRequerimientoEstaSeleccionadoEnEstudio(ByVal idRequerimiento As Integer) As DataSet
        ' The service is fetched on every call rather than kept in a field.
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' One row comes back per selection of the requirement, across every company and study; an
        ' empty table means the requirement is not selected anywhere.
        Dim Query As String = " " & _
                    "  SELECT idRequerimiento,idEstudio  " & _
                    "FROM ArchivoPermanenteseleccionado  " & _
                    "WHERE idRequerimiento= @idRequerimiento "

        Dim Par(0) As CmdParameter
        Par(0) = New CmdParameter("@idRequerimiento", idRequerimiento)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts


    End Function

    ''' <summary>
    ''' Lists the study's selected requirements that have no reference row for the same study id; an
    ''' empty result means every selected requirement already has at least one reference.
    ''' </summary>
    Public Function ConsultarSiTodoslosRequerimientosTienenReferencias(ByVal IdEstudio As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        Dim Query As String = " " & _
        "SELECT idRequerimiento " & _
        " FROM ArchivoPermanenteseleccionado " & _
        " WHERE idEstudio=@idEstudio " & _
        " AND idRequerimiento NOT IN  ( " & _
        " SELECT idRequerimiento  FROM ReferenciaPapelTrabajo  WHERE idAuditoria=@idEstudio  )"

        Dim Par(0) As CmdParameter
        ' The single @idEstudio parameter serves both the selection filter and the subquery's
        ' idAuditoria filter.
        Par(0) = New CmdParameter("@idEstudio", IdEstudio)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    'carga los requerimientos de archivo permantente 
    Public Function ConsultarRequerimientosPorId(ByVal IdRequerimiento As Integer) As DataSet
        Dim DtsEtapas As New DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Returns one row per catalog entry with the given id; an unknown id gives an empty table.
        Dim QueryEtapa As String = " " & _
                    "SELECT idRequerimiento, descripcion, detalle " & _
                    " FROM ArchivoPermanente " & _
                    " WHERE idRequerimiento = @idRequerimiento "

        Dim Par(0) As CmdParameter
        Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        DataBase.ExecuteQuery(Dts, QueryEtapa, CommandType.Text, Par)
        Return Dts
    End Function

    'Carga los requerimientos de archivo permanente que ya han sido seleccionados.
    Public Function ConsultarRequerimientosparaReferencias(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer, ByVal IdEmpresa As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' DISTINCT over id, description and medio gives one row per medium, so a requirement
        ' referenced on both Papel and Magnetico yields two rows, and one with no reference yields
        ' a single row with medio ''. The filter on ap.idTipoAuditoria also drops selections whose
        ' catalog row is missing, because a NULL type never equals the parameter.
        Dim Query As String = " " & _
            "SELECT DISTINCT a.idRequerimiento, ap.descripcion, IsNull(r.medio,'') AS medio   " & _
            " FROM ArchivoPermanenteseleccionado a  " & _
            " LEFT JOIN ReferenciaPapelTrabajo r  " & _
            " ON r.idRequerimiento = a.idRequerimiento " & _
            " AND r.idAuditoria = @idEstudio " & _
            " LEFT JOIN archivoPermanente ap on a.idRequerimiento=ap.idRequerimiento " & _
            " WHERE ap.idTipoAuditoria = @idTipoEstudio  " & _
            " AND a.idEmpresa=@idEmpresa " & _
            " AND a.idEstudio=@idEstudio "


        ' Parameters are matched by name, so their order in the array does not follow their order
        ' in the text.
        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idEmpresa", IdEmpresa)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    'Carga los requerimientos de archivo permanente que tienen referencia.
    Public Function ConsultarReferenciasaRequerimientos(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer, ByVal IdRequerimiento As String, Optional ByVal Medio As String = "") As DataSet

        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Both IsNull filters act as optional filters: a NULL parameter makes the column compare
        ' with itself. Because the WHERE tests r's columns, requirements with no reference row for
        ' the study produce no row despite the LEFT JOIN.
        Dim Query As String = " " & _
            "SELECT DISTINCT a.idRequerimiento, descripcion, IsNull(r.medio,'') AS medio, IsNull(r.referencia,'') AS referencia, r.idReferencia " & _
            " FROM ArchivoPermanente a " & _
            " LEFT JOIN ReferenciaPapelTrabajo r  " & _
            " ON r.idRequerimiento = a.idRequerimiento " & _
            " AND r.idAuditoria = @idEstudio " & _
            " WHERE idTipoAuditoria = @idTipoEstudio " & _
            " AND r.idRequerimiento = IsNull (@idRequerimiento, r.idRequerimiento)" & _
            " AND r.medio = IsNull(@Medio,r.medio) "


        Dim Par(3) As CmdParameter
        ' The literal text "NULL" turns off the requirement filter; any other string is sent as
        ' the value. For example, "NULL" with Medio "" returns every reference of the study within
        ' the audit type.
        If IdRequerimiento = "NULL" Then
            Par(0) = New CmdParameter("@idRequerimiento", DBNull.Value)
        Else
            Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        End If
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        ' An empty Medio becomes DBNull, so references of every medium are returned.
        If Medio = "" Then
            Par(3) = New CmdParameter("@Medio", DBNull.Value)
        Else
            Par(3) = New CmdParameter("@Medio", Medio)
        End If

        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts

    End Function

    ' Carga en que papeles de trabajo se encontro la Referencia 
    Public Function ConsultarReferenciasaRequerimientosporId(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer, ByVal IdRequerimiento As Integer, ByVal IdReferencia As String, Optional ByVal medio As String = "") As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Looks up a single reference by idReferencia, still limited to the study and the audit
        ' type; as in the method above, rows with no reference are dropped by the WHERE.
        Dim Query As String = " " & _
            "SELECT DISTINCT a.idRequerimiento, descripcion, IsNull(r.medio,'') AS medio, IsNull(r.referencia,'') AS referencia, r.idReferencia " & _
            " FROM ArchivoPermanente a " & _
            " LEFT JOIN ReferenciaPapelTrabajo r  " & _
            " ON r.idRequerimiento = a.idRequerimiento " & _
            " AND r.idAuditoria = @idEstudio " & _
            " WHERE idTipoAuditoria = @idTipoEstudio " & _
            " AND r.idReferencia = @idReferencia " & _
            " AND r.medio = IsNull(@Medio,r.medio) "

        Dim Par(4) As CmdParameter
        Par(0) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        Par(3) = New CmdParameter("@idReferencia", IdReferencia)
        ' An empty medio turns off the medium filter, as in ConsultarReferenciasaRequerimientos.
        If medio = "" Then
            Par(4) = New CmdParameter("@Medio", DBNull.Value)
        Else
            Par(4) = New CmdParameter("@Medio", medio)
        End If

        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts

    End Function

    Public Function ConsultarReferenciasaRequerimientosMagnetico(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer, ByVal IdRequerimiento As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' The same query shape with the medium fixed to 'Magnetico', so the result holds only the
        ' file references of one requirement in the study.
        Dim Query As String = " " & _
            "SELECT DISTINCT a.idRequerimiento, descripcion, IsNull(r.medio, '') AS medio, IsNull(r.referencia, '') AS referencia, r.idReferencia " & _
            " FROM ArchivoPermanente a " & _
            " LEFT JOIN ReferenciaPapelTrabajo r  " & _
            " ON r.idRequerimiento=a.idRequerimiento " & _
            " AND r.idAuditoria= @idEstudio " & _
            " WHERE idTipoAuditoria = @idTipoEstudio " & _
            " AND r.idRequerimiento = @idRequerimiento " & _
            " AND r.medio='Magnetico' "

        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts

    End Function

    Public Function ConsultarReferenciasaRequerimientosPapel(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer, ByVal IdRequerimiento As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' The counterpart of the Magnetico query, returning only the 'Papel' references of the
        ' requirement.
        Dim Query As String = " " & _
            "SELECT DISTINCT a.idRequerimiento, descripcion, IsNull(r.medio,'') AS medio, IsNull(r.referencia,'') AS referencia, r.idReferencia " & _
            " FROM archivopermanente a " & _
            " LEFT JOIN referenciapapeltrabajo r  " & _
            " ON r.idRequerimiento = a.idRequerimiento " & _
            " AND r.idAuditoria = @idEstudio " & _
            " WHERE idTipoAuditoria = @idTipoEstudio " & _
            " AND r.idRequerimiento = @idRequerimiento " & _
            " AND r.medio = 'Papel' "

        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts

    End Function

    'carga los requerimientos de archivo permanente depeniendo del tipo de auditoria
    Public Function ConsultarRequerimientosporTipoAuditoria(ByVal IdTipoEstudio As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Returns the whole catalog for the audit type, whether or not any requirement has been
        ' selected.
        Dim Query As String = " " & _
            "SELECT idRequerimiento, descripcion  " & _
            " FROM ArchivoPermanente " & _
            " WHERE idTipoAuditoria = @idTipoEstudio "
        Dim Par(0) As CmdParameter
        Par(0) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    Public Function ConsultarRequerimientosArchivoPermanente(ByVal IdTipoEstudio As String) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' The LEFT JOIN adds nombreAuditoria, which is NULL when the type has no TipoAuditoria
        ' row.
        Dim Query As String = " " & _
            "SELECT ArchivoPermanente.idTipoAuditoria, idRequerimiento, descripcion, detalle, nombreAuditoria " & _
            " FROM ArchivoPermanente " & _
            " LEFT JOIN TipoAuditoria ON ArchivoPermanente.idTipoAuditoria = Tipoauditoria.idTipoAuditoria " & _
            " WHERE ArchivoPermanente.idTipoAuditoria = IsNull(@idTipoEstudio, ArchivoPermanente.idTipoAuditoria )"

        Dim Par(0) As CmdParameter
        ' An empty IdTipoEstudio becomes DBNull, so the IsNull filter matches every type and the
        ' whole catalog comes back. Any other text is passed as it stands.
        Par(0) = New CmdParameter("@idTipoEstudio", IIf(IdTipoEstudio = "", DBNull.Value, IdTipoEstudio))
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    ' Metodo para insertar la referencia del requerimiento de archivo permanente
    Public Function InsertarRefReqArchivoPermanente(ByVal idRequerimiento As Integer, ByVal medio As String, ByVal referencia As String, ByVal idAuditoria As Integer) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' The study id goes into idAuditoria, which is how the reference queries above find the
        ' row through @idEstudio.
        Dim Query As String = "INSERT INTO ReferenciaPapelTrabajo (idRequerimiento, medio, referencia, idAuditoria)" & _
            "VALUES (@idRequerimiento, @medio, @referencia, @idAuditoria) "
        Dim Par(3) As CmdParameter
        Par(0) = New CmdParameter("@idRequerimiento", idRequerimiento)
        Par(1) = New CmdParameter("@medio", medio)
        Par(2) = New CmdParameter("@referencia", referencia)
        Par(3) = New CmdParameter("@idAuditoria", idAuditoria)
        Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

    End Function

    ' Metodo para insertar Requerimientos de archivo permanente
    Public Function InsertarReqArchivoPermanente(ByVal descripcion As String, ByVal detalle As String, ByVal idTipoAuditoria As Integer) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Adds a catalog requirement under an audit type; it shows up in
        ' ConsultarRequerimientosporTipoAuditoria for that type.
        Dim Query As String = "INSERT INTO ArchivoPermanente (descripcion, detalle, idTipoAuditoria)" & _
            "VALUES (@descripcion, @detalle, @idTipoAuditoria)"
        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@descripcion", descripcion)
        Par(1) = New CmdParameter("@detalle", detalle)
        Par(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

    End Function

    ' Metodo para Actualizar los Requerimientos de archivo permanente
    Public Function ActualizaReqArchivoPermanente(ByVal IdRequerimiento As String, ByVal descripcion As String, ByVal detalle As String) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Only the description and detail change; the audit type of the requirement stays as it
        ' is.
        Dim Query As String = "" & _
        "UPDATE archivopermanente " & _
        "SET descripcion = @descripcion, detalle = @detalle " & _
        "WHERE IdRequerimiento = @idRequerimiento "
        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        Par(1) = New CmdParameter("@descripcion", descripcion)
        Par(2) = New CmdParameter("@detalle", detalle)
        Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)
    End Function

    ' Metodo para Actualizar la referencia en el requerimiento de archivo permanente
    Public Function ActualizareferenciaReqArchivoPermanente(ByVal IdRequerimiento As Integer, ByVal referencia As String, ByVal medio As String, ByVal idAuditoria As String, ByVal idReferencia As String) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The requirement, study and reference id together pick the row, and only its referencia
        ' text is overwritten; its medium is left alone.
        Dim Query As String = "" & _
        "UPDATE referenciapapeltrabajo " & _
        "SET referencia = @referencia " & _
        "WHERE IdRequerimiento = @idRequerimiento " & _
        " AND IdAuditoria = @idAuditoria " & _
        " AND IdReferencia = @idReferencia"
        Dim Par(3) As CmdParameter
        Par(0) = New CmdParameter("@referencia", referencia)
        Par(1) = New CmdParameter("@idRequerimiento", IdRequerimiento)
        Par(2) = New CmdParameter("@idAuditoria", idAuditoria)
        Par(3) = New CmdParameter("@idReferencia", idReferencia)
        Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)
    End Function

    ' Carga los requerimientos de archivo permanente que no se han seleccionado
    Public Function CargarRequerimientosArchivoPermanente(ByVal IdTipoEstudio As Integer, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Returns the audit type's catalog requirements that the company has not yet selected for
        ' the study. It is the complement, within that type, of CargarRequerimientosSeleccionados,
        ' and the subquery's LEFT JOIN does not narrow its id list.
        Dim Query As String = " " & _
            "SELECT idRequerimiento, descripcion  " & _
            " FROM ArchivoPermanente " & _
            " WHERE idTipoAuditoria = @idTipoEstudio " & _
            " AND idRequerimiento NOT IN ( " & _
            " SELECT rs.idRequerimiento " & _
            " FROM ArchivoPermanenteSeleccionado rs " & _
            " LEFT JOIN ArchivoPermanente r " & _
            " ON r.idRequerimiento = rs.idRequerimiento " & _
            " WHERE rs.idEmpresa = @idEmpresa " & _
            " AND rs.idEstudio = @idEstudio  ) "
        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        Par(2) = New CmdParameter("@idTipoEstudio", IdTipoEstudio)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    Public Function ConsultarSiExisteArchivoConElmismoNombre(ByVal Ruta As String) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Searches magnetic references in every audit, not just one study, for the same referencia
        ' text; any row returned means that path is already recorded.
        Dim Query As String = " " & _
            "SELECT *  " & _
            " FROM referenciapapeltrabajo " & _
            " Where referencia=@Ruta " & _
            " And Medio='Magnetico' "
        Dim Par(0) As CmdParameter
        Par(0) = New CmdParameter("@ruta", Ruta)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function

    'Carga los requerimientos seleccionados dependiendo de la empresa y la auditoria
    Public Function CargarRequerimientosSeleccionados(ByVal IdEmpresa As String, ByVal IdEstudio As String) As DataSet
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Thanks to the LEFT JOIN, a selection whose catalog row is gone still returns a row, with
        ' NULL description and detail.
        Dim Query As String = " " & _
            "SELECT r.idRequerimiento, r.descripcion, r.detalle " & _
            " FROM ArchivoPermanenteSeleccionado rs " & _
            " LEFT JOIN ArchivoPermanente r " & _
            " ON r.idRequerimiento = rs.idRequerimiento " & _
            " WHERE rs.idEmpresa = @idEmpresa " & _
            " AND rs.idEstudio = @idEstudio "
        Dim Par(1) As CmdParameter
        Par(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        Par(1) = New CmdParameter("@idEstudio", IdEstudio)
        DataBase.ExecuteQuery(Dts, Query, CommandType.Text, Par)
        Return Dts
    End Function


    ' Metodo para insertar los Requerimientos Archivo Permanente Seleccionados
    Public Function InsertarReqArchivoPermaenteSeleccionados(ByVal idRequerimiento As Integer, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet
        ' Nothing here checks for an existing selection, so what a repeated insert does depends on
        ' the table's own constraints.
        Dim Query As String = "INSERT INTO archivopermanenteSeleccionado (idRequerimiento, idEmpresa, idEstudio)" & _
                " VALUES (@idRequerimiento, @idEmpresa, @idEstudio)"
        Dim Par(2) As CmdParameter
        Par(0) = New CmdParameter("@idRequerimiento", idRequerimiento)
        Par(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        Par(2) = New CmdParameter("@idEstudio", IdEstudio)
        Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

    End Function

    'Metodo para Eliminar La Referencia  en el archivo permanente 
    Public Function EliminarReferenciaReqArchivoPermanenteporId(ByVal IdRequerimiento As Integer, ByVal IdEstudio As Integer, ByVal IdReferencia As Integer) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet

        ' All three keys must match, so only that one reference of that requirement in that study
        ' is removed.
        Dim Query As String = "DELETE FROM ReferenciaPapelTrabajo WHERE IdRequerimiento = @idRequerimiento AND idAuditoria = @idEstudio AND idReferencia = @idReferencia "

        ' Any exception becomes a return value of -1. Finally closes the connection on both the
        ' normal and the error path, including after the Return inside Try.
        Try

            Dim Par(2) As CmdParameter
            Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)
            Par(1) = New CmdParameter("@idReferencia", IdReferencia)
            Par(2) = New CmdParameter("@idEstudio", IdEstudio)
            Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

        Catch
            Return -1

        Finally
            DataBase.Close()

        End Try

    End Function

    'Metodo para Eliminar Requerimientos archivo permanente seleccionado
    Public Function EliminarReqArchivoPermanenteSeleccion(ByVal IdRequerimiento As String, ByVal IdEmpresa As String, ByVal IdEstudio As String) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Dts As New DataSet

        ' Removes only the selection; reference rows in ReferenciaPapelTrabajo for that
        ' requirement and study are not touched here.
        Dim Query As String = "DELETE FROM archivopermanenteSeleccionado WHERE IdRequerimiento = @idRequerimiento AND IdEmpresa = @idEmpresa AND IdEstudio = @idEstudio "

        Try

            Dim Par(2) As CmdParameter
            Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)
            Par(1) = New CmdParameter("@idEmpresa", IdEmpresa)
            Par(2) = New CmdParameter("@idEstudio", IdEstudio)
            Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

        Catch
            ' As in the other deletes, failure is reported as -1 rather than thrown.
            Return -1

        Finally
            DataBase.Close()

        End Try

    End Function

    'Metodo para Eliminar Requerimientos archivo permanente
    Public Function EliminarReqArchivoPermanente(ByVal IdRequerimiento As String) As Integer
        Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Deletes the catalog row alone; selections and references that point to it are not
        ' removed by this method.
        Dim Query As String = "DELETE FROM ArchivoPermanente WHERE IdRequerimiento = @idRequerimiento"

        Try

            Dim Par(0) As CmdParameter
            Par(0) = New CmdParameter("@idRequerimiento", IdRequerimiento)

            Return DataBase.ExecuteNonQuery(Query, CommandType.Text, Par)

        Catch
            Return -1
        Finally
            ' The connection is closed whether the delete succeeds or fails.
            DataBase.Close()

        End Try

    End Function

End Class
End Namespace
