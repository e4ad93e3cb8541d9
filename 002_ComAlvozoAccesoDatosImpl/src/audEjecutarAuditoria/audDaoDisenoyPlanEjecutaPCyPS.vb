' Reads and writes rows of DisennoyPlanEjecucionPruebas, each identified by stage (idEtapa), study
' (idEstudio) and selected technique (idTecnicaAuditoriaSeleccionada), and lists the people who
' can be assigned to that work. Every method gets an IDataBase from LocalizadorAccesoDatos, builds
' parameterized SQL text, runs it and returns either a filled DataSet or the affected-row count.
' GuardarDisennodePlanPruebas is the only method that can insert a row.
' GuardarRecursosdePlanPruebas and GuardarPlaneaciondePlanPruebas only UPDATE, so they change
' nothing until that row exists for the same key. The write methods close the connection in
' Finally and turn any exception into -1. The read methods have no Try and let exceptions reach
' the caller.
Option Strict On
Imports Com.Alvozo.AccesoDatos
Namespace audEjecutarAuditoria

    ''' <summary>
    ''' Has no fields, so instances hold no state between calls, and each method opens its own
    ''' database service.
    ''' </summary>
    Public Class audDaoDisenoyPlanEjecutaPCyPS

        ''' <summary>
        ''' Returns one UNION of two row sets with the same six columns. The first half lists
        ''' auditors recorded on plan rows for the technique, minus anyone already in
        ''' asignarresponsabilidad for this study and company under profile 14, 16, 18 or 19, with
        ''' porcentaje and costoHora forced to 0. The second half lists users with a responsibility
        ''' for this study and company under profile 16 or 18, with their stored percentage and
        ''' hourly cost. Example: auditor 7 on a plan row who holds profile 16 in
        ''' asignarresponsabilidad is dropped from the first half and appears only in the second.
        ''' </summary>
        Public Function consultarAsignaciondeResponsabilidadesRevisan(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal idEtapa As String, ByVal idtecnicaAuditoriaSeleccionada As Integer) As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()

            ' UNION (not UNION ALL) also removes identical rows across the halves. The trailing
            ' ORDER BY belongs to the whole UNION, not only to the last SELECT. In both halves the
            ' WHERE on usuarioEstudio.idPerfil, and the INNER JOIN to asignarresponsabilidad on
            ' usuarioEstudio.idUsuario, drop users who have no usuarioEstudio row, even though
            ' that table is LEFT JOINed. In the second half, isnull turns a NULL porcentaje or
            ' costohora into 0, so callers never see NULL in those two columns.
            query = "    " & vbTab & "SELECT DISTINCT idAuditor as idUsuario ,nombreUsuario+' '+apellidoUsuario as Auditor,      " &
                vbTab & "texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad      " &
                vbTab & ",0 as porcentaje,0 as costoHora      " &
                vbTab & "FROM DisennoyPlanEjecucionPruebas      " &
                vbTab & "INNER JOIN Usuario ON DisennoyPlanEjecucionPruebas.idAuditor=Usuario.idUsuario      " &
                vbTab & "INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario     " &
                vbTab & "INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil     " &
                vbTab & "INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion       " &
                vbTab & "Where DisennoyPlanEjecucionPruebas.idTecnicaAuditoriaSeleccionada=@idTecnicaAuditoriaSeleccionada        AND DisennoyPlanEjecucionPruebas.idAuditor NOT IN (      " &
                vbTab & "  SELECT DISTINCT usuario.idUsuario     " &
                vbTab & "  FROM usuario     " &
                vbTab & "  LEFT JOIN usuarioEstudio ON      " &
                vbTab & "  usuario.idUsuario = usuarioEstudio.idUsuario     " &
                vbTab & "  INNER JOIN asignarresponsabilidad ON        " &
                vbTab & "  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario       " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEstudio = @idEstudio       " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEmpresa = @idEmpresa      " &
                vbTab & "  WHERE usuarioEstudio.idPerfil IN (14,16,18,19)       " &
                vbTab & ")      " &
                vbTab & "UNION      " &
                vbTab & vbTab & "SELECT DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor,    " &
                vbTab & vbTab & "  texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad     " &
                vbTab & vbTab & "  , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje      " &
                vbTab & vbTab & "  ,isnull(asignarresponsabilidad.costohora,0) as costohora      " &
                vbTab & vbTab & "  FROM usuario     " &
                vbTab & vbTab & "  LEFT JOIN usuarioEstudio ON        " &
                vbTab & vbTab & "  usuario.idUsuario = usuarioEstudio.idUsuario      " &
                vbTab & vbTab & "  LEFT JOIN perfil ON       " &
                vbTab & vbTab & "  usuarioEstudio.idPerfil = perfil.idPerfil       " &
                vbTab & vbTab & "  LEFT JOIN descripcionModificada ON      " &
                vbTab & vbTab & "  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion     " &
                vbTab & vbTab & "  INNER JOIN asignarresponsabilidad ON      " &
                vbTab & vbTab & "  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario    " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEstudio = @idEstudio    " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEmpresa = @idEmpresa    " &
                vbTab & vbTab & "WHERE usuarioEstudio.idPerfil IN (16,18)       " &
                vbTab & vbTab & "ORDER BY usuarioEstudio.idPerfil  "


            ds = New DataSet()
            ' In VB the number in CmdParameter(3) is the upper bound, so the array has four slots,
            ' 0 to 3, and each one is filled before the query runs.
            cmdParams = New CmdParameter(3) {}
            cmdParams(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmdParams(1) = New CmdParameter("@idEstudio", IdEstudio)
            cmdParams(2) = New CmdParameter("@idEtapa", idEtapa)
            cmdParams(3) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idtecnicaAuditoriaSeleccionada)
            ' The rows come back in the DataSet passed in, not as a return value of ExecuteQuery,
            ' so ds must be created first.
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)

            Return ds

        End Function

        Public Function consultarAsignaciondeResponsabilidadesyAuditoresRegionalesEjecutan(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal idEtapa As String, ByVal idtecnicaAuditoriaSeleccionada As Integer) As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()

            ' Every concatenated fragment begins or ends with spaces or a tab, which keeps
            ' keywords such as UNION and FROM apart once the pieces are joined. Removing that
            ' padding would glue tokens together and break the SQL.
            query = "    SELECT DISTINCT AR.idUsuario " &
                "  ,nombreUsuario+' '+apellidoUsuario as Auditor," &
                "    texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad" &
                "    ,0 as porcentaje,0 as costoHora" &
                "    FROM AuditoresRegionalesporestudio AR" &
                "    INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional" &
                "    INNER JOIN Usuario ON AR.idUsuario=Usuario.idUsuario" &
                "    INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario" &
                "    INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil" &
                "    INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion" &
                "    WHERE ER.idEstudio= @idEstudio    " &
                "    AND ER.idEtapa= @idEtapa" &
                "      UNION      " &
                vbTab & "SELECT DISTINCT idAuditor as idUsuario ,nombreUsuario+' '+apellidoUsuario as Auditor,      " &
                vbTab & "texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad      " &
                vbTab & ",0 as porcentaje,0 as costoHora      " &
                vbTab & "FROM DisennoyPlanEjecucionPruebas      " &
                vbTab & "INNER JOIN Usuario ON DisennoyPlanEjecucionPruebas.idAuditor=Usuario.idUsuario      " &
                vbTab & "INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario     " &
                vbTab & "INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil     " &
                vbTab & "INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion       " &
                vbTab & "Where DisennoyPlanEjecucionPruebas.idTecnicaAuditoriaSeleccionada=@idTecnicaAuditoriaSeleccionada        AND DisennoyPlanEjecucionPruebas.idAuditor NOT IN (      " &
                vbTab & "  SELECT DISTINCT usuario.idUsuario     " &
                vbTab & "  FROM usuario     " &
                vbTab & "  LEFT JOIN usuarioEstudio ON      " &
                vbTab & "  usuario.idUsuario = usuarioEstudio.idUsuario     " &
                vbTab & "  INNER JOIN asignarresponsabilidad ON        " &
                vbTab & "  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario       " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEstudio = @idEstudio       " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEmpresa = @idEmpresa      " &
                vbTab & "  WHERE usuarioEstudio.idPerfil IN (14,16,18,19)       " &
                vbTab & ")      " &
                vbTab & "UNION      " &
                vbTab & vbTab & "SELECT DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor,    " &
                vbTab & vbTab & "  texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad     " &
                vbTab & vbTab & "  , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje      " &
                vbTab & vbTab & "  ,isnull(asignarresponsabilidad.costohora,0) as costohora      " &
                vbTab & vbTab & "  FROM usuario     " &
                vbTab & vbTab & "  LEFT JOIN usuarioEstudio ON        " &
                vbTab & vbTab & "  usuario.idUsuario = usuarioEstudio.idUsuario      " &
                vbTab & vbTab & "  LEFT JOIN perfil ON       " &
                vbTab & vbTab & "  usuarioEstudio.idPerfil = perfil.idPerfil       " &
                vbTab & vbTab & "  LEFT JOIN descripcionModificada ON      " &
                vbTab & vbTab & "  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion     " &
                vbTab & vbTab & "  INNER JOIN asignarresponsabilidad ON      " &
                vbTab & vbTab & "  asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario    " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEstudio = @idEstudio    " &
                vbTab & vbTab & "AND asignarresponsabilidad.idEmpresa = @idEmpresa    " &
                vbTab & vbTab & "WHERE usuarioEstudio.idPerfil IN (14,16,18,19)       " &
                vbTab & vbTab & "ORDER BY usuarioEstudio.idPerfil  "


            ' Four slots again. Here @idEtapa is actually referenced by the regional branch, so
            ' its value decides which regional auditors are included.
            ds = New DataSet()
            cmdParams = New CmdParameter(3) {}
            cmdParams(0) = New CmdParameter("@idEmpresa", idEmpresa)
            cmdParams(1) = New CmdParameter("@idEstudio", IdEstudio)
            cmdParams(2) = New CmdParameter("@idEtapa", idEtapa)
            cmdParams(3) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idtecnicaAuditoriaSeleccionada)
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)

            Return ds

        End Function

        ''' <summary>
        ''' Returns every column of the plan rows that match stage, study and technique. The
        ''' optional idDisennoyPlanPruebas narrows the result to one plan row. When it is left out,
        ''' the isnull in the last condition compares the column with itself, which matches every
        ''' row whose id is not NULL.
        ''' </summary>
        Public Function ReporteDisenoyPlanEjecucionPruebas(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, Optional ByVal idDisennoyPlanPruebas As String = "") As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()


            ' The row filter isnull(@idDisennoyplanPruebas, idDisennoyPlanPruebas) works like
            ' this. With NULL sent, the test becomes idDisennoyPlanPruebas =
            ' idDisennoyPlanPruebas. With a value sent, it becomes an equality test against that
            ' value.
            query = " SELECT * " &
                " FROM DisennoyPlanEjecucionPruebas " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada " &
                " AND idDisennoyPlanPruebas=isnull(@idDisennoyplanPruebas,idDisennoyPlanPruebas) "

            ds = New DataSet()
            cmdParams = New CmdParameter(3) {}
            ' In VB, comparing Nothing with "" gives True, so both a missing argument and Nothing
            ' send DBNull, and the filter then matches all plan rows for the key.
            If idDisennoyPlanPruebas = "" Then
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", DBNull.Value)
            Else
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", idDisennoyPlanPruebas)
            End If
            cmdParams(1) = New CmdParameter("@idEtapa ", idEtapa)
            cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada ", idTecnicaAuditoriaSeleccionada)
            cmdParams(3) = New CmdParameter("@idEstudio ", idEstudio)
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)
            Return ds
        End Function

        ''' <summary>
        ''' Same filter as ReporteDisenoyPlanEjecucionPruebas, but it returns only four columns and
        ''' the technique is optional too. Example: idTecnicaAuditoriaSeleccionada = 0 with no
        ''' idDisennoyPlanPruebas returns the procedure text of every plan row for that stage and
        ''' study, across all techniques.
        ''' </summary>
        Function ConsultardatosDisenoPrueba(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, Optional ByVal idDisennoyPlanPruebas As String = "") As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()


            query = " SELECT idEtapa,idEstudio,idDisennoyPlanPruebas,procedimientoaplicarprueba " &
                " FROM DisennoyPlanEjecucionPruebas " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= isnull(@idTecnicaAuditoriaSeleccionada,idTecnicaAuditoriaSeleccionada) " &
                " AND idDisennoyPlanPruebas=isnull(@idDisennoyplanPruebas,idDisennoyPlanPruebas) "

            ds = New DataSet()
            cmdParams = New CmdParameter(3) {}
            If idDisennoyPlanPruebas = "" Then
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", DBNull.Value)
            Else
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", idDisennoyPlanPruebas)
            End If
            cmdParams(1) = New CmdParameter("@idEtapa ", idEtapa)
            ' Technique 0 is the "any technique" marker. It becomes DBNull, so the isnull in the
            ' query falls back to the column itself. Any other number filters exactly.
            If idTecnicaAuditoriaSeleccionada = 0 Then
                cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada ", DBNull.Value)
            Else
                cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada ", idTecnicaAuditoriaSeleccionada)
            End If
            cmdParams(3) = New CmdParameter("@idEstudio ", idEstudio)
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)
            Return ds
        End Function

        ''' <summary>
        ''' Upserts the procedure text for one stage, study and technique in a single batch. If no
        ''' row exists it inserts one, and the other columns get whatever the table defines for
        ''' them. Otherwise it overwrites only procedimientoaplicarprueba. The other Guardar methods
        ''' depend on this row already existing.
        ''' </summary>
        Function GuardarDisennodePlanPruebas(ByVal idEtapa As String, ByVal procedimientoaplicarprueba As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer) As Integer
            Dim cmdparams As CmdParameter()
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String
            Dim res As Integer
            ' The IF NOT EXISTS test and the INSERT or UPDATE run as separate statements in one
            ' command text, using the same three key parameters for the lookup and the write.
            query = " IF NOT EXISTS ( " &
                " SELECT TOP 1 1 " &
                " FROM DisennoyPlanEjecucionPruebas " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada " &
                " ) " &
                " INSERT INTO DisennoyPlanEjecucionPruebas (idEtapa,idEstudio,procedimientoaplicarprueba,idTecnicaAuditoriaSeleccionada) " &
                " VALUES (@idEtapa, @idEstudio, @procedimientoaplicarprueba,@idTecnicaAuditoriaSeleccionada) " &
                " ELSE " &
                " UPDATE DisennoyPlanEjecucionPruebas " &
                " SET procedimientoaplicarprueba = @procedimientoaplicarprueba " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada "
            ' The result is the count reported by ExecuteNonQuery for the batch. Any exception is
            ' swallowed and becomes -1, so callers must check for -1 instead of catching an
            ' exception.
            Try
                cmdparams = New CmdParameter(3) {}
                cmdparams(0) = New CmdParameter("@idEtapa ", idEtapa)
                cmdparams(1) = New CmdParameter("@idEstudio", idEstudio)
                cmdparams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
                cmdparams(3) = New CmdParameter("@procedimientoaplicarprueba", procedimientoaplicarprueba)

                Dim arg As Integer = db.ExecuteNonQuery(query, CommandType.Text, cmdparams)
                res = arg
            Catch
                res = -1
            Finally
                ' Finally closes the database on success and on failure alike, which is also why
                ' the Catch only sets res and does not return early.
                db.Close()
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Returns the four resource text columns (informacion, Hardware, software, otros) for the
        ''' matching plan rows. The optional plan id behaves as in
        ''' ReporteDisenoyPlanEjecucionPruebas.
        ''' </summary>
        Function ConsultardatosRecursosdeDisennoyPlanPrueba(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, Optional ByVal idDisennoyPlanPruebas As String = "") As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()


            query = " SELECT  informacion, Hardware, software,otros " &
                " FROM DisennoyPlanEjecucionPruebas " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada " &
                " AND idDisennoyPlanPruebas=isnull(@idDisennoyplanPruebas,idDisennoyPlanPruebas) "

            ds = New DataSet()
            cmdParams = New CmdParameter(3) {}
            If idDisennoyPlanPruebas = "" Then
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", DBNull.Value)
            Else
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", idDisennoyPlanPruebas)
            End If
            cmdParams(1) = New CmdParameter("@idEtapa ", idEtapa)
            cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada ", idTecnicaAuditoriaSeleccionada)
            cmdParams(3) = New CmdParameter("@idEstudio ", idEstudio)
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)
            Return ds
        End Function

        ''' <summary>
        ''' Overwrites the four resource columns on the row for stage, study and technique, and
        ''' returns the affected count as a string. It gives "0" when no such row exists, because
        ''' there is no insert here, and "-1" when an exception was caught.
        ''' </summary>
        Function GuardarRecursosdePlanPruebas(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, ByVal informacion As String, ByVal Hardware As String, ByVal software As String, ByVal otros As String) As String
            Dim cmdparams As CmdParameter()
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String
            Dim res As String
            ' All four columns are always written, so an empty string passed in replaces the
            ' stored text. It does not mean "keep the old value".
            query = " UPDATE DisennoyPlanEjecucionPruebas " &
                " SET informacion=@informacion , " &
                " Hardware=@Hardware , " &
                " software=@software , " &
                " otros=@otros " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada "
            Try
                ' Upper bound 6 gives seven slots: three key values and four resource texts.
                cmdparams = New CmdParameter(6) {}
                cmdparams(0) = New CmdParameter("@idEtapa ", idEtapa)
                cmdparams(1) = New CmdParameter("@idEstudio", idEstudio)
                cmdparams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
                cmdparams(3) = New CmdParameter("@informacion", informacion)
                cmdparams(4) = New CmdParameter("@Hardware", Hardware)
                cmdparams(5) = New CmdParameter("@software", software)
                cmdparams(6) = New CmdParameter("@otros", otros)
                Dim arg As Integer = db.ExecuteNonQuery(query, CommandType.Text, cmdparams)
                res = CStr(arg)
            Catch
                res = CStr(-1)
            Finally
                db.Close()
            End Try
            Return res
        End Function


        ''' <summary>
        ''' Returns the planning columns for the matching plan rows. These are duration, start, end,
        ''' design and review dates, auditor and reviewer. The optional plan id works as in
        ''' ReporteDisenoyPlanEjecucionPruebas.
        ''' </summary>
        Function ConsultardatosPlaneaciondeDisennoyPlanPrueba(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, Optional ByVal idDisennoyPlanPruebas As String = "") As DataSet
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String = String.Empty
            Dim ds As DataSet
            Dim cmdParams As CmdParameter()


            query = " SELECT  DuracionEstimada, fechaInicial, FechaFinal, idAuditor, FechaDisenno, Revisadopor, FechaRevision " &
                " FROM DisennoyPlanEjecucionPruebas " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada " &
                " AND idDisennoyPlanPruebas=isnull(@idDisennoyplanPruebas,idDisennoyPlanPruebas) "

            ds = New DataSet()
            cmdParams = New CmdParameter(3) {}
            If idDisennoyPlanPruebas = "" Then
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", DBNull.Value)
            Else
                cmdParams(0) = New CmdParameter("@idDisennoyplanPruebas ", idDisennoyPlanPruebas)
            End If
            cmdParams(1) = New CmdParameter("@idEtapa ", idEtapa)
            cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada ", idTecnicaAuditoriaSeleccionada)
            cmdParams(3) = New CmdParameter("@idEstudio ", idEstudio)
            db.ExecuteQuery(ds, query, CommandType.Text, cmdParams)
            Return ds
        End Function

        ''' <summary>
        ''' Updates the planning columns of the row for stage, study and technique, and returns the
        ''' affected count as a string, or "-1" when an exception is caught. Three of the date
        ''' columns are optional: a blank argument leaves the stored value unchanged. Duration,
        ''' auditor, reviewer and design date are always written.
        ''' </summary>
        Function GuardarPlaneaciondePlanPruebas(ByVal idEtapa As String, ByVal idEstudio As Integer, ByVal idTecnicaAuditoriaSeleccionada As Integer, ByVal DuracionEstimada As String, ByVal fechaInicial As String, ByVal FechaFinal As String, ByVal idAuditor As String, ByVal FechaDisenno As String, ByVal Revisadopor As String, ByVal FechaRevision As String) As String
            Dim cmdParams As CmdParameter()
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim query As String
            Dim retorno As String
            ' The SET list is built in pieces. DuracionEstimada always comes first and idAuditor,
            ' FechaDisenno and Revisadopor always come last, so every optional piece can end with
            ' a comma. The list stays valid in every combination.
            query = " UPDATE DisennoyPlanEjecucionPruebas " &
                " SET DuracionEstimada=@DuracionEstimada , "
            ' A blank fechaInicial, FechaFinal or FechaRevision keeps its column out of SET.
            ' Example: with only fechaInicial filled, the SET holds DuracionEstimada,
            ' fechaInicial, idAuditor, FechaDisenno and Revisadopor, and the stored final and
            ' review dates stay as they were.
            If fechaInicial <> "" Then query += " fechaInicial=@fechaInicial , "
            If FechaFinal <> "" Then query += " fechaFinal=@fechaFinal , "
            If FechaRevision <> "" Then query += " FechaRevision=@FechaRevision, "

            query += " idAuditor=@idAuditor , " &
                " FechaDisenno=@FechaDisenno , " &
                " Revisadopor=@Revisadopor  " &
                " WHERE idEtapa=@idEtapa " &
                " AND idEstudio=@idEstudio " &
                " AND idTecnicaAuditoriaSeleccionada= @idTecnicaAuditoriaSeleccionada "
            ' All ten slots are filled even when a date column was left out of SET. The unused
            ' date parameters are sent as DBNull and nothing in the text refers to them.
            Try
                cmdParams = New CmdParameter(9) {}
                cmdParams(0) = New CmdParameter("@idEtapa ", idEtapa)
                cmdParams(1) = New CmdParameter("@idEstudio", idEstudio)
                cmdParams(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
                cmdParams(3) = New CmdParameter("@DuracionEstimada", DuracionEstimada)
                If fechaInicial <> "" Then
                    ' CDate parses the text under the current culture. Rebuilding the value with
                    ' New Date(year, month, day) drops any time part, so only the calendar date is
                    ' stored. Text CDate cannot read throws here, and the Catch returns "-1".
                    cmdParams(4) = New CmdParameter("@fechaInicial", New Date(Year(CDate(fechaInicial)), Month(CDate(fechaInicial)), Day(CDate(fechaInicial))))
                Else
                    cmdParams(4) = New CmdParameter("@fechaInicial", DBNull.Value)
                End If
                If FechaFinal <> "" Then
                    cmdParams(5) = New CmdParameter("@FechaFinal", New Date(Year(CDate(FechaFinal)), Month(CDate(FechaFinal)), Day(CDate(FechaFinal))))
                Else
                    cmdParams(5) = New CmdParameter("@FechaFinal", DBNull.Value)
                End If

                ' idAuditor and Revisadopor are passed as the strings given, so a blank value is
                ' written to the row as well.
                cmdParams(6) = New CmdParameter("@idAuditor", idAuditor)
                ' A blank FechaDisenno is saved as NULL. A non-blank date that CDate cannot read
                ' under the current culture makes CDate throw and the Catch returns "-1" with
                ' nothing updated.
                If FechaDisenno <> "" Then
                    cmdParams(7) = New CmdParameter("@FechaDisenno", New Date(Year(CDate(FechaDisenno)), Month(CDate(FechaDisenno)), Day(CDate(FechaDisenno))))
                Else
                    cmdParams(7) = New CmdParameter("@FechaDisenno", DBNull.Value)
                End If
                cmdParams(8) = New CmdParameter("@Revisadopor", Revisadopor)
                If FechaRevision <> "" Then
                    cmdParams(9) = New CmdParameter("@FechaRevision", New Date(Year(CDate(FechaRevision)), Month(CDate(FechaRevision)), Day(CDate(FechaRevision))))
                Else
                    cmdParams(9) = New CmdParameter("@FechaRevision", DBNull.Value)
                End If

                ' Returns "0" when no row matches the three key values, because this method never
                ' inserts. GuardarDisennodePlanPruebas must create the row first.
                Dim res As Integer = db.ExecuteNonQuery(query, CommandType.Text, cmdParams)
                retorno = CStr(res)
            Catch
                retorno = CStr(-1)
            Finally
                ' Closing happens in Finally, so the connection is released even when a date fails
                ' to parse before the query runs.
                db.Close()
            End Try
            Return retorno
        End Function

    End Class

End Namespace
