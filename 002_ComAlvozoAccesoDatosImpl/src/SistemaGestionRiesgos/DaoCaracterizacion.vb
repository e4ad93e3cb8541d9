Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Characterization of the process (Proceso) or the application (Aplicacion) a study examines,
    ''' and the areas of the company that take part in it.
    ''' </summary>
    Public Class DaoCaracterizacion
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion

        ' The areas and scenarios of the study, listed under the characterization in the reports.
        Private Const SelectRelacionados As String = "SELECT 'Area' AS tipo, ea.idArea AS id, ao.nombreArea AS descripcion, ea.idEstudio " & _
            " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
            " UNION ALL SELECT 'Escenario' AS tipo, ee.idEscenario AS id, e.descripcionEscenario AS descripcion, ee.idEstudio " & _
            " FROM EstudioEscenario ee INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario "

        ''' <summary>
        ''' Only row 0 is saved: an idAplicacion of 0 (or null) inserts, any other updates. Runs on
        ''' the caller's db. Returns the application id.
        ''' </summary>
        Public Function GuardarAplicacion(ByVal aplicacion As DsAplicacion, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.GuardarAplicacion
            ' TblAplicacion(0) throws when the table has no rows, and rows after the first are
            ' ignored.
            Dim fila As DsAplicacion.TblAplicacionRow = aplicacion.TblAplicacion(0)
            ' There are thirteen slots, and the last is filled in both branches below. Parameters
            ' bind by name, so the INSERT carries an @idAplicacion of DBNull.Value that its SQL
            ' never uses.
            Dim params() As CmdParameter = New CmdParameter(12) {}
            params(0) = New CmdParameter("@idEstudio", fila.idEstudio)
            ' These columns are read through the untyped indexer, so a null passes as DBNull.Value
            ' and is stored as NULL instead of raising the typed accessor's exception; only
            ' idEstudio is read typed and must be set.
            params(1) = New CmdParameter("@nombreAplicacion", fila("nombreAplicacion"))
            params(2) = New CmdParameter("@objetivoAplicacion", fila("objetivoAplicacion"))
            params(3) = New CmdParameter("@procesonegocioApoyo", fila("procesonegocioApoyo"))
            params(4) = New CmdParameter("@normatividadInterna", fila("normatividadInterna"))
            params(5) = New CmdParameter("@normatividadExterna", fila("normatividadExterna"))
            params(6) = New CmdParameter("@indicador", fila("indicador"))
            params(7) = New CmdParameter("@informacionManeja", fila("informacionManeja"))
            params(8) = New CmdParameter("@entradaAplicacion", fila("entradaAplicacion"))
            params(9) = New CmdParameter("@salidaAplicacion", fila("salidaAplicacion"))
            params(10) = New CmdParameter("@proveedorAplicacion", fila("proveedorAplicacion"))
            params(11) = New CmdParameter("@clienteAplicacion", fila("clienteAplicacion"))

            ' IsidAplicacionNull is tested first because the typed getter throws on null, and
            ' AndAlso skips that getter. A negative id, such as -1, is treated like 0 and inserts.
            If Not fila.IsidAplicacionNull AndAlso fila.idAplicacion > 0 Then
                params(12) = New CmdParameter("@idAplicacion", fila.idAplicacion)
                Dim sql As String = "UPDATE Aplicacion SET idEstudio = @idEstudio, nombreAplicacion = @nombreAplicacion, " & _
                    " objetivoAplicacion = @objetivoAplicacion, procesonegocioApoyo = @procesonegocioApoyo, " & _
                    " normatividadInterna = @normatividadInterna, normatividadExterna = @normatividadExterna, indicador = @indicador, " & _
                    " informacionManeja = @informacionManeja, entradaAplicacion = @entradaAplicacion, salidaAplicacion = @salidaAplicacion, " & _
                    " proveedorAplicacion = @proveedorAplicacion, clienteAplicacion = @clienteAplicacion " & _
                    " WHERE idAplicacion = @idAplicacion"
                ' If no row has that id, the UPDATE changes nothing and raises no error; the id is
                ' returned either way.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.idAplicacion
            Else
                params(12) = New CmdParameter("@idAplicacion", DBNull.Value)
                Dim sql As String = "INSERT INTO Aplicacion (idEstudio, nombreAplicacion, objetivoAplicacion, procesonegocioApoyo, " & _
                    " normatividadInterna, normatividadExterna, indicador, informacionManeja, entradaAplicacion, salidaAplicacion, " & _
                    " proveedorAplicacion, clienteAplicacion) VALUES (@idEstudio, @nombreAplicacion, @objetivoAplicacion, @procesonegocioApoyo, " & _
                    " @normatividadInterna, @normatividadExterna, @indicador, @informacionManeja, @entradaAplicacion, @salidaAplicacion, " & _
                    " @proveedorAplicacion, @clienteAplicacion); SELECT SCOPE_IDENTITY(); "
                ' The INSERT and SCOPE_IDENTITY run as one batch, so the identity is the one this
                ' statement created; SQL Server returns it as a decimal, which CInt converts. db
                ' is not closed here, so the caller commits or closes it.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                ' Writing the id back means a second save of the same DataSet updates instead of
                ' inserting a duplicate, and dependent rows can take this id.
                fila.idAplicacion = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The company's areas taking part in the study, with descripcionLista ("id - name") for
        ''' the lists. A non-empty idArea keeps only that area; a non-empty nombreArea keeps the
        ''' areas whose name contains it.
        ''' </summary>
        Public Function ConsultarAreasPoridEstudioAndIdEmpresa(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal idArea As String, ByVal nombreArea As String) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarAreasPoridEstudioAndIdEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' For area 7 named Compras, descripcionLista is "7 - Compras". The inner join keeps
            ' only areas registered in EstudioArea for this study that also belong to the company.
            Dim sql As String = "SELECT ea.idEstudioArea, ea.idEstudio, ao.idArea, ao.idEmpresa, ao.nombreArea, " & _
                " (CONVERT(VARCHAR, ao.idArea) + ' - ' + ao.nombreArea) AS descripcionLista " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " WHERE ea.idEstudio = @idEstudio AND ao.idEmpresa = @idEmpresa "
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' In VB, comparing a String with "" treats Nothing as empty, so a Nothing filter is
            ' skipped too; a non-numeric idArea makes CInt throw InvalidCastException.
            If idArea <> "" Then
                sql = sql & " AND ao.idArea = @idArea "
                params(2) = New CmdParameter("@idArea", CInt(idArea))
            Else
                ' The unused placeholder is still filled with DBNull.Value, so the array has no
                ' Nothing slots and both names are always sent.
                params(2) = New CmdParameter("@idArea", DBNull.Value)
            End If
            If nombreArea <> "" Then
                ' The wildcards are concatenated in SQL, so the value stays a parameter: "ven"
                ' matches any area name containing ven.
                sql = sql & " AND ao.nombreArea LIKE '%' + @nombreArea + '%' "
                params(3) = New CmdParameter("@nombreArea", nombreArea)
            Else
                params(3) = New CmdParameter("@nombreArea", DBNull.Value)
            End If
            ' ORDER BY is appended after the optional filters so that it stays the last clause.
            sql = sql & " ORDER BY ao.idArea"

            Dim areas As New DsEstudioArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Rows merge into the typed table by column name; Close has already run by this point.
            areas.TblEstudioArea.Merge(ds.Tables(0))
            Return areas
        End Function

        ''' <summary>
        ''' All the company's areas, with their idEstudioArea and seleccionado true for those already in
        ''' the study (0 and false for the rest), as the characterization pages tick them.
        ''' </summary>
        Public Function ConsultarAreasEmpresaEnEstudio(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarAreasEmpresaEnEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The study filter sits in the LEFT JOIN's ON clause, not in WHERE, so company areas
            ' outside the study still return, with NULL join columns; in WHERE it would drop them.
            ' With areas 1, 2 and 3 and only 2 in the study, area 2 gets its idEstudioArea and
            ' seleccionado 1, while 1 and 3 get 0 and 0.
            Dim sql As String = "SELECT ao.idArea, ao.idEmpresa, ao.nombreArea, @idEstudio AS idEstudio, ISNULL(ea.idEstudioArea, 0) AS idEstudioArea, " & _
                " CAST(CASE WHEN ea.idEstudioArea IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado, (CONVERT(VARCHAR, ao.idArea) + ' - ' + ao.nombreArea) AS descripcionLista " & _
                " FROM AreaOrganizacional ao LEFT JOIN EstudioArea ea ON ea.idArea = ao.idArea AND ea.idEstudio = @idEstudio " & _
                " WHERE ao.idEmpresa = @idEmpresa ORDER BY ao.idArea"
            ' This array literal has exactly two elements; @idEstudio appears twice in the SQL but
            ' is bound once.
            Dim params() As CmdParameter = {New CmdParameter("@idEstudio", idEstudio), New CmdParameter("@idEmpresa", idEmpresa)}
            Dim areas As New DsEstudioArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            areas.TblEstudioArea.Merge(ds.Tables(0))
            Return areas
        End Function

        ''' <summary>
        ''' The application characterized in the study, once per area and scenario of the study
        ''' (tipo, id, descripcion). With no area or scenario it comes once with those empty.
        ''' </summary>
        Public Function ConsultaReporteCaracterizacionAplicacion(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultaReporteCaracterizacionAplicacion
            ' The LEFT JOIN to the union repeats the application once per area and scenario, so
            ' two areas and one scenario give three rows. ORDER BY r.tipo puts the 'Area' rows
            ' before the 'Escenario' rows; with neither, the single row has NULL tipo, id and
            ' descripcion.
            Dim sql As String = "SELECT ap.idAplicacion, ap.idEstudio, ap.nombreAplicacion, ap.objetivoAplicacion, ap.procesonegocioApoyo, " & _
                " ap.normatividadInterna, ap.normatividadExterna, ap.indicador, ap.informacionManeja, ap.entradaAplicacion, " & _
                " ap.salidaAplicacion, ap.proveedorAplicacion, ap.clienteAplicacion, r.tipo, r.id, r.descripcion " & _
                " FROM Aplicacion ap LEFT JOIN (" & SelectRelacionados & ") r ON r.idEstudio = ap.idEstudio " & _
                " WHERE ap.idEstudio = @idEstudio ORDER BY r.tipo, r.id"
            ' Returns an untyped DataSet, so the report reads the columns by the names in this
            ' SELECT.
            Return ConsultarReporte(sql, idEstudio)
        End Function

        ''' <summary>
        ''' The process characterized in the study, once per area and scenario of the study (tipo,
        ''' id, descripcion). With no area or scenario it comes once with those empty.
        ''' </summary>
        Public Function ConsultaReporteCaracterizacionProceso(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultaReporteCaracterizacionProceso
            ' Same shape as the application report, with the Proceso columns; if a study has two
            ' Proceso rows, the related rows repeat under each.
            Dim sql As String = "SELECT p.idProceso, p.idEstudio, p.nombreProceso, p.objetivoEstudio, p.inicioEstudio, p.finEstudio, " & _
                " p.proveedorEstudio, p.entradaEstudio, p.salidaEstudio, p.clienteEstudio, p.requerimientoCliente, p.requerimientoLegal, " & _
                " p.requerimientoEmpresa, p.recurso, p.indicador, p.metodoSeguimiento, p.documentacionEstudio, p.procesoApoyo, " & _
                " r.tipo, r.id, r.descripcion " & _
                " FROM Proceso p LEFT JOIN (" & SelectRelacionados & ") r ON r.idEstudio = p.idEstudio " & _
                " WHERE p.idEstudio = @idEstudio ORDER BY r.tipo, r.id"
            Return ConsultarReporte(sql, idEstudio)
        End Function

        Private Function ConsultarReporte(ByVal sql As String, ByVal idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Fill helper for the typed queries below: it fills a scratch DataSet, closes the database
        ''' object even on failure, then merges the first table into tabla by column name.
        ''' </summary>
        Private Sub Llenar(ByVal tabla As DataTable, ByVal sql As String, ByVal params() As CmdParameter)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Rows merge into whatever tabla already holds; every caller passes a table from a new
            ' DataSet, so it starts empty.
            tabla.Merge(ds.Tables(0))
        End Sub

        ''' <summary>
        ''' Only row 0 is saved: an idProceso of 0 (or null) inserts, any other updates. Runs on the
        ''' caller's db. Returns the process id.
        ''' </summary>
        Public Function GuardarProceso(ByVal proceso As DsProceso, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.GuardarProceso
            ' TblProceso(0) throws on an empty table, and rows after the first are ignored.
            Dim fila As DsProceso.TblProcesoRow = proceso.TblProceso(0)
            ' There are eighteen slots. Index 17 is set in both branches; on insert it is
            ' DBNull.Value, which the SQL does not use.
            Dim params() As CmdParameter = New CmdParameter(17) {}
            params(0) = New CmdParameter("@idEstudio", fila.idEstudio)
            ' The untyped indexer turns null columns into DBNull.Value, so they are stored as NULL
            ' rather than raising the typed accessor's exception.
            params(1) = New CmdParameter("@nombreProceso", fila("nombreProceso"))
            params(2) = New CmdParameter("@objetivoEstudio", fila("objetivoEstudio"))
            params(3) = New CmdParameter("@inicioEstudio", fila("inicioEstudio"))
            params(4) = New CmdParameter("@finEstudio", fila("finEstudio"))
            params(5) = New CmdParameter("@entradaEstudio", fila("entradaEstudio"))
            params(6) = New CmdParameter("@salidaEstudio", fila("salidaEstudio"))
            params(7) = New CmdParameter("@clienteEstudio", fila("clienteEstudio"))
            params(8) = New CmdParameter("@proveedorEstudio", fila("proveedorEstudio"))
            params(9) = New CmdParameter("@requerimientoCliente", fila("requerimientoCliente"))
            params(10) = New CmdParameter("@requerimientoLegal", fila("requerimientoLegal"))
            params(11) = New CmdParameter("@requerimientoEmpresa", fila("requerimientoEmpresa"))
            params(12) = New CmdParameter("@indicador", fila("indicador"))
            params(13) = New CmdParameter("@recurso", fila("recurso"))
            params(14) = New CmdParameter("@metodoSeguimiento", fila("metodoSeguimiento"))
            params(15) = New CmdParameter("@procesoApoyo", fila("procesoApoyo"))
            params(16) = New CmdParameter("@documentacionEstudio", fila("documentacionEstudio"))

            ' The null test runs first because the typed idProceso getter throws on null; 0 or a
            ' negative id inserts.
            If Not fila.IsidProcesoNull AndAlso fila.idProceso > 0 Then
                params(17) = New CmdParameter("@idProceso", fila.idProceso)
                Dim sql As String = "UPDATE Proceso SET idEstudio = @idEstudio, nombreProceso = @nombreProceso, objetivoEstudio = @objetivoEstudio, " & _
                    " inicioEstudio = @inicioEstudio, finEstudio = @finEstudio, entradaEstudio = @entradaEstudio, salidaEstudio = @salidaEstudio, " & _
                    " clienteEstudio = @clienteEstudio, proveedorEstudio = @proveedorEstudio, requerimientoCliente = @requerimientoCliente, " & _
                    " requerimientoLegal = @requerimientoLegal, requerimientoEmpresa = @requerimientoEmpresa, indicador = @indicador, " & _
                    " recurso = @recurso, metodoSeguimiento = @metodoSeguimiento, procesoApoyo = @procesoApoyo, " & _
                    " documentacionEstudio = @documentacionEstudio WHERE idProceso = @idProceso"
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.idProceso
            Else
                params(17) = New CmdParameter("@idProceso", DBNull.Value)
                Dim sql As String = "INSERT INTO Proceso (idEstudio, nombreProceso, objetivoEstudio, inicioEstudio, finEstudio, entradaEstudio, " & _
                    " salidaEstudio, clienteEstudio, proveedorEstudio, requerimientoCliente, requerimientoLegal, requerimientoEmpresa, indicador, " & _
                    " recurso, metodoSeguimiento, procesoApoyo, documentacionEstudio) VALUES (@idEstudio, @nombreProceso, @objetivoEstudio, " & _
                    " @inicioEstudio, @finEstudio, @entradaEstudio, @salidaEstudio, @clienteEstudio, @proveedorEstudio, @requerimientoCliente, " & _
                    " @requerimientoLegal, @requerimientoEmpresa, @indicador, @recurso, @metodoSeguimiento, @procesoApoyo, @documentacionEstudio); " & _
                    " SELECT SCOPE_IDENTITY(); "
                ' This is the identity from the same batch, converted from SCOPE_IDENTITY's
                ' decimal; db stays open for the caller to commit or close.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                ' The id is stored back so that a repeated save of the same DataSet updates this
                ' row instead of inserting another.
                fila.idProceso = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The inner join with Estudio adds idTipoEstudio and leaves out any process whose study
        ''' row does not exist; each query below appends its own WHERE.
        ''' </summary>
        Private Const SelectProceso As String = "SELECT p.idProceso, p.idEstudio, es.idTipoEstudio, p.nombreProceso, p.objetivoEstudio, p.inicioEstudio, " & _
            " p.finEstudio, p.entradaEstudio, p.salidaEstudio, p.clienteEstudio, p.proveedorEstudio, p.requerimientoCliente, p.requerimientoLegal, " & _
            " p.requerimientoEmpresa, p.indicador, p.recurso, p.metodoSeguimiento, p.procesoApoyo, p.documentacionEstudio " & _
            " FROM Proceso p INNER JOIN Estudio es ON es.idEstudio = p.idEstudio "

        Public Function ConsultarProcesoPoridProceso(ByVal idProceso As Integer) As DsProceso Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarProcesoPoridProceso
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idProceso", idProceso)
            Dim proceso As New DsProceso
            ' At most one row comes back because the filter is the key, so no ORDER BY is needed.
            Llenar(proceso.TblProceso, SelectProceso & " WHERE p.idProceso = @idProceso", params)
            Return proceso
        End Function

        Public Function ConsultarProcesoPoridEstudio(ByVal idEstudio As Integer) As DsProceso Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarProcesoPoridEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim proceso As New DsProceso
            ' Several processes of one study come back in id order; none gives an empty table.
            Llenar(proceso.TblProceso, SelectProceso & " WHERE p.idEstudio = @idEstudio ORDER BY p.idProceso", params)
            Return proceso
        End Function

        Public Function ConsultarAplicacionPoridEstudio(ByVal idEstudio As Integer) As DsAplicacion Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarAplicacionPoridEstudio
            Dim sql As String = "SELECT idAplicacion, idEstudio, nombreAplicacion, objetivoAplicacion, procesonegocioApoyo, normatividadInterna, " & _
                " normatividadExterna, indicador, informacionManeja, entradaAplicacion, salidaAplicacion, proveedorAplicacion, clienteAplicacion " & _
                " FROM Aplicacion WHERE idEstudio = @idEstudio ORDER BY idAplicacion"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim aplicacion As New DsAplicacion
            ' Applications of the study come back in id order, merged into the typed table.
            Llenar(aplicacion.TblAplicacion, sql, params)
            Return aplicacion
        End Function

        ''' <summary>
        ''' The origins a system can have (OrigenSistema), for the technical sheet.
        ''' </summary>
        Public Function ConsultarOrigenSistema() As DsOrigenSistema Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarOrigenSistema
            Dim origen As New DsOrigenSistema
            ' The parameter array is empty, so Filtrar keeps it empty and the execution is logged
            ' without parameters.
            Llenar(origen.TblOrigenSistema, "SELECT idOrigenSistema, descripcionOrigen FROM OrigenSistema ORDER BY idOrigenSistema", New CmdParameter() {})
            Return origen
        End Function

        ''' <summary>
        ''' Each row with no id (or 0) is inserted and gets its new id; the others are updated. Runs on
        ''' the caller's db.
        ''' </summary>
        Public Sub GuardarRequerimiento(ByVal requerimiento As DsRequerimientoAplicacion, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.GuardarRequerimiento
            ' Rows are only inserted or updated here, so a row removed from the table is not
            ' deleted in the database. Each statement runs on the caller's db, and if one fails,
            ' the earlier rows are undone only when the caller had begun a transaction.
            For Each fila As DsRequerimientoAplicacion.TblRequerimientoAplicacionRow In requerimiento.TblRequerimientoAplicacion
                Dim params() As CmdParameter = New CmdParameter(2) {}
                ' idAplicacion is read typed and must be set, for example from the id
                ' GuardarAplicacion returns.
                params(0) = New CmdParameter("@idAplicacion", fila.idAplicacion)
                params(1) = New CmdParameter("@descripcionRequerimiento", fila("descripcionRequerimiento"))
                ' Null, zero or negative ids insert; positive ids update.
                If Not fila.IsidRequerimientoAplicacionNull AndAlso fila.idRequerimientoAplicacion > 0 Then
                    params(2) = New CmdParameter("@idRequerimientoAplicacion", fila.idRequerimientoAplicacion)
                    db.ExecuteCommand("UPDATE RequerimientoAplicacion SET idAplicacion = @idAplicacion, descripcionRequerimiento = @descripcionRequerimiento " & _
                        " WHERE idRequerimientoAplicacion = @idRequerimientoAplicacion", CommandType.Text, params)
                Else
                    params(2) = New CmdParameter("@idRequerimientoAplicacion", DBNull.Value)
                    ' The new identity is written into the row, so a second save of the same
                    ' DataSet updates rather than inserts.
                    fila.idRequerimientoAplicacion = CInt(db.ExecuteScalar("INSERT INTO RequerimientoAplicacion (idAplicacion, descripcionRequerimiento) " & _
                        " VALUES (@idAplicacion, @descripcionRequerimiento); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                End If
            Next
        End Sub

        Public Function ConsultarRequerimiento(ByVal idAplicacion As Integer) As DsRequerimientoAplicacion Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarRequerimiento
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAplicacion", idAplicacion)
            Dim requerimiento As New DsRequerimientoAplicacion
            ' Requirements of one application come back in id order; none gives an empty table.
            Llenar(requerimiento.TblRequerimientoAplicacion, "SELECT idRequerimientoAplicacion, idAplicacion, descripcionRequerimiento " & _
                " FROM RequerimientoAplicacion WHERE idAplicacion = @idAplicacion ORDER BY idRequerimientoAplicacion", params)
            Return requerimiento
        End Function

        ''' <summary>
        ''' Each row with no id (or 0) is inserted and gets its new id; the others are updated. Runs on
        ''' the caller's db.
        ''' </summary>
        Public Sub GuardarDocumentacion(ByVal documentacion As DsDocumentacion, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.GuardarDocumentacion
            ' Same insert-or-update loop as GuardarRequerimiento, over Documentacion rows: nothing
            ' is deleted, and a failure midway leaves the earlier rows to the caller's
            ' transaction, if there is one.
            For Each fila As DsDocumentacion.TblDocumentacionRow In documentacion.TblDocumentacion
                Dim params() As CmdParameter = New CmdParameter(2) {}
                params(0) = New CmdParameter("@idAplicacion", fila.idAplicacion)
                params(1) = New CmdParameter("@descripcionDocumentacion", fila("descripcionDocumentacion"))
                If Not fila.IsidDocumentacionNull AndAlso fila.idDocumentacion > 0 Then
                    params(2) = New CmdParameter("@idDocumentacion", fila.idDocumentacion)
                    db.ExecuteCommand("UPDATE Documentacion SET idAplicacion = @idAplicacion, descripcionDocumentacion = @descripcionDocumentacion " & _
                        " WHERE idDocumentacion = @idDocumentacion", CommandType.Text, params)
                Else
                    params(2) = New CmdParameter("@idDocumentacion", DBNull.Value)
                    ' The identity is stored back into idDocumentacion so that a later save
                    ' updates this row.
                    fila.idDocumentacion = CInt(db.ExecuteScalar("INSERT INTO Documentacion (idAplicacion, descripcionDocumentacion) " & _
                        " VALUES (@idAplicacion, @descripcionDocumentacion); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                End If
            Next
        End Sub

        Public Function ConsultarDocumentacion(ByVal idAplicacion As Integer) As DsDocumentacion Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultarDocumentacion
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAplicacion", idAplicacion)
            Dim documentacion As New DsDocumentacion
            ' Documentation of one application comes back in id order; none gives an empty table.
            Llenar(documentacion.TblDocumentacion, "SELECT idDocumentacion, idAplicacion, descripcionDocumentacion " & _
                " FROM Documentacion WHERE idAplicacion = @idAplicacion ORDER BY idDocumentacion", params)
            Return documentacion
        End Function

    End Class
End Namespace
