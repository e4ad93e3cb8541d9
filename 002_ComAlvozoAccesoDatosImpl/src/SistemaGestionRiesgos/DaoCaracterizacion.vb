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
        Public Function GuardarAplicacion(ByVal aplicacion As DsAplicacion, ByVal db As IDataBase) As Integer
            Dim fila As DsAplicacion.TblAplicacionRow = aplicacion.TblAplicacion(0)
            Dim params() As CmdParameter = New CmdParameter(12) {}
            params(0) = New CmdParameter("@idEstudio", fila.idEstudio)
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

            If Not fila.IsidAplicacionNull AndAlso fila.idAplicacion > 0 Then
                params(12) = New CmdParameter("@idAplicacion", fila.idAplicacion)
                Dim sql As String = "UPDATE Aplicacion SET idEstudio = @idEstudio, nombreAplicacion = @nombreAplicacion, " & _
                    " objetivoAplicacion = @objetivoAplicacion, procesonegocioApoyo = @procesonegocioApoyo, " & _
                    " normatividadInterna = @normatividadInterna, normatividadExterna = @normatividadExterna, indicador = @indicador, " & _
                    " informacionManeja = @informacionManeja, entradaAplicacion = @entradaAplicacion, salidaAplicacion = @salidaAplicacion, " & _
                    " proveedorAplicacion = @proveedorAplicacion, clienteAplicacion = @clienteAplicacion " & _
                    " WHERE idAplicacion = @idAplicacion"
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.idAplicacion
            Else
                params(12) = New CmdParameter("@idAplicacion", DBNull.Value)
                Dim sql As String = "INSERT INTO Aplicacion (idEstudio, nombreAplicacion, objetivoAplicacion, procesonegocioApoyo, " & _
                    " normatividadInterna, normatividadExterna, indicador, informacionManeja, entradaAplicacion, salidaAplicacion, " & _
                    " proveedorAplicacion, clienteAplicacion) VALUES (@idEstudio, @nombreAplicacion, @objetivoAplicacion, @procesonegocioApoyo, " & _
                    " @normatividadInterna, @normatividadExterna, @indicador, @informacionManeja, @entradaAplicacion, @salidaAplicacion, " & _
                    " @proveedorAplicacion, @clienteAplicacion); SELECT SCOPE_IDENTITY(); "
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                fila.idAplicacion = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The company's areas taking part in the study, with descripcionLista ("id - name") for
        ''' the lists. A non-empty idArea keeps only that area; a non-empty nombreArea keeps the
        ''' areas whose name contains it.
        ''' </summary>
        Public Function ConsultarAreasPoridEstudioAndIdEmpresa(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal idArea As String, ByVal nombreArea As String) As DsEstudioArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ea.idEstudioArea, ea.idEstudio, ao.idArea, ao.idEmpresa, ao.nombreArea, " & _
                " (CONVERT(VARCHAR, ao.idArea) + ' - ' + ao.nombreArea) AS descripcionLista " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " WHERE ea.idEstudio = @idEstudio AND ao.idEmpresa = @idEmpresa "
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            If idArea <> "" Then
                sql = sql & " AND ao.idArea = @idArea "
                params(2) = New CmdParameter("@idArea", CInt(idArea))
            Else
                params(2) = New CmdParameter("@idArea", DBNull.Value)
            End If
            If nombreArea <> "" Then
                sql = sql & " AND ao.nombreArea LIKE '%' + @nombreArea + '%' "
                params(3) = New CmdParameter("@nombreArea", nombreArea)
            Else
                params(3) = New CmdParameter("@nombreArea", DBNull.Value)
            End If
            sql = sql & " ORDER BY ao.idArea"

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
            Dim sql As String = "SELECT ap.idAplicacion, ap.idEstudio, ap.nombreAplicacion, ap.objetivoAplicacion, ap.procesonegocioApoyo, " & _
                " ap.normatividadInterna, ap.normatividadExterna, ap.indicador, ap.informacionManeja, ap.entradaAplicacion, " & _
                " ap.salidaAplicacion, ap.proveedorAplicacion, ap.clienteAplicacion, r.tipo, r.id, r.descripcion " & _
                " FROM Aplicacion ap LEFT JOIN (" & SelectRelacionados & ") r ON r.idEstudio = ap.idEstudio " & _
                " WHERE ap.idEstudio = @idEstudio ORDER BY r.tipo, r.id"
            Return ConsultarReporte(sql, idEstudio)
        End Function

        ''' <summary>
        ''' The process characterized in the study, once per area and scenario of the study (tipo,
        ''' id, descripcion). With no area or scenario it comes once with those empty.
        ''' </summary>
        Public Function ConsultaReporteCaracterizacionProceso(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion.ConsultaReporteCaracterizacionProceso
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

    End Class
End Namespace
