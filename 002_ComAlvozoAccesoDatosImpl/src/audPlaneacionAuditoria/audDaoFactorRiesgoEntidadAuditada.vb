Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria


    ''' <summary>
    ''' Holds no fields, so each call is independent and works only with the database instance it
    ''' locates or is given.
    ''' </summary>
    Public Class audDaoFactorRiesgoEntidadAuditada
        Implements IaudDaoFactorRiesgoEntidadAuditada

        ''' <summary>
        ''' Returns the row for a single factor of an audit type, with its weighted score for one
        ''' audit job. The score is the sum of the pesoRespuestas values stored on that job's saved
        ''' answer rows. For example, ponderacionFactor 30 and a summed score of 4 give pesoFactor =
        ''' 30 * 4 / 100.0 = 1.20, rounded to two decimals by the CONVERT. With no saved answers the
        ''' LEFT JOIN yields null, and ISNULL turns it into 0, so the factor still comes back with
        ''' puntajeRta 0 and pesoFactor 0.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoProcesoPesoUnidad(ByVal idTipoAuditoria As Integer, idTrabajo As Integer, idFactor As Integer, annoFiscal As Integer, empresa As Integer) As DsFactorRiesgoCategoriaProceso Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoProcesoPesoUnidad
            ' The service locator returns an object that is cast to IDataBase; the same lookup
            ' opens most methods in this class.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoCategoriaProceso
            Dim consulta As String
            ' Raw rows land here first and are copied into the typed table afterwards, so the
            ' typed dataset's schema need not match the query exactly.
            Dim dsresultado = New DataSet()
            ' PuntajeMaximoPosible is the highest pesoRespuesta among the factor's answer options.
            ' Because that subquery is joined with INNER JOIN, a factor with no options in
            ' RespuestaFactor produces no row at all. Company and year filter the configuration
            ' row in the ON clause and the saved answers inside the subquery.
            consulta = "  SELECT f.idFactorRiesgo,f.descripcionFactor,rf.ponderacionFactor,   " _
                       & " pmp.PuntajeMaximoPosible, isnull(puntajeobtenido.puntajerta, 0) as puntajeRta , " _
                       & " CONVERT(decimal(18, 2), ( rf.ponderacionFactor * isnull(puntajeobtenido.puntajerta, 0)  ) / 100.0 ) as pesoFactor " _
                       & " FROM FactorRiesgoTipoAuditoria rf  " _
                       & " JOIN FactorRiesgo f ON f.idFactorRiesgo = rf.idFactorRiesgo " _
                       & " AND rf.annoFiscal=@annoFiscal " _
                       & " AND rf.idEmpresa=@idempresa" _
                       & " INNER JOIN ( SELECT idFactorRiesgo, MAX(pesoRespuesta) as PuntajeMaximoPosible" _
                       & "             FROM RespuestaFactor " _
                       & " GROUP BY idFactorRiesgo) as pmp  " _
                       & " ON pmp.idFactorRiesgo = rf.idFactorRiesgo " _
                       & " 	LEFT JOIN (SELECT idFactorRiesgoProceso ," _
                       & "               sum(pesoRespuestas) as puntajerta " _
                       & "            FROM RespuestaFactorRiesgoTrabajoAud   " _
                       & "               WHERE idTrabajoAuditoria=@idTrabajoauditoria  " _
                       & "                 AND idEmpresa=@idEmpresa  " _
                       & "                 AND annofiscal=@annoFiscal  " _
                       & "               GROUP BY idFactorRiesgoProceso  " _
                       & "               ) AS puntajeobtenido " _
                       & " ON puntajeobtenido.idFactorRiesgoProceso = rf.idFactorRiesgo " _
                       & " WHERE rf.idTipoAuditoria = @idTipoAuditoria AND f.idFactorRiesgo=@idFactor "
            ' Five parameters bind the values that the SQL uses. @idEmpresa and @annoFiscal each
            ' appear twice in the text, and one parameter serves both places.
            Dim params(4) As CmdParameter
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@idTrabajoauditoria", idTrabajo)
            params(2) = New CmdParameter("@idFactor", idFactor)
            params(3) = New CmdParameter("@idEmpresa", empresa)
            params(4) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ' Only the first result table is read; Merge copies its rows into
            ' TblFactorRiesgoCategoria, matching columns by name.
            ds.TblFactorRiesgoCategoria.Merge(dsresultado.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns every factor configured for an audit type, company and fiscal year, each with
        ''' its weighted score for one audit job. Unlike ConsultarFactoresRiesgoProcesoPesoUnidad,
        ''' the score is computed by joining each saved answer back to RespuestaFactor and summing
        ''' the option's current pesoRespuesta, not a value stored on the saved row. Factors without
        ''' saved answers still appear, with puntajeRta and pesoFactor of 0.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoProcesoPeso(ByVal idTipoAuditoria As Integer, idTrabajo As Integer, annoFiscal As Integer, idEmpresa As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoProcesoPeso
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim consulta As String

            Dim dsresultado = New DataSet()
            ' Worked case: a factor with ponderacionFactor 50 and two saved answers whose options
            ' weigh 2 and 3 gives puntajeRta 5 and pesoFactor 50 * 5 / 100.0 = 2.50. The INNER
            ' JOIN to the max-score subquery drops factors that have no answer options.
            consulta = "SELECT f.idFactorRiesgo,f.descripcionFactor,rf.ponderacionFactor,   " _
                   & " pmp.PuntajeMaximoPosible, isnull(puntajeobtenido.puntajerta, 0) as puntajeRta , " _
                   & "  CONVERT(decimal(18, 2), ( rf.ponderacionFactor * isnull(puntajeobtenido.puntajerta, 0)  ) / 100.0 ) as pesoFactor " _
                   & " FROM FactorRiesgoTipoAuditoria rf " _
                   & " JOIN FactorRiesgo f ON f.idFactorRiesgo = rf.idFactorRiesgo " _
                   & " INNER JOIN ( SELECT idFactorRiesgo, MAX(pesoRespuesta) as PuntajeMaximoPosible " _
                   & " FROM RespuestaFactor  " _
                   & "  group by idFactorRiesgo) as pmp  " _
                   & "  on pmp.idFactorRiesgo = rf.idFactorRiesgo " _
                   & "  	left join (SELECT idFactorRiesgoProceso , " _
                   & " sum(pesoRespuesta) as puntajerta " _
                   & " FROM RespuestaFactorRiesgoTrabajoAud  " _
                   & "  INNER JOIN RespuestaFactor on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor" _
                   & " AND RespuestaFactorRiesgoTrabajoAud.idEmpresa=@idEmpresa" _
                   & " AND RespuestaFactorRiesgoTrabajoAud.annofiscal= @annofiscal  and idTrabajoAuditoria=@idTrabajoAuditoria " _
                   & " group by idFactorRiesgoProceso " _
                   & "  ) as puntajeobtenido  " _
                   & "  on puntajeobtenido.idFactorRiesgoProceso = rf.idFactorRiesgo " _
                   & "  WHERE rf.idTipoAuditoria = @idTipoAuditoria  AND rf.idEmpresa=@idEmpresa AND rf.annofiscal= @annofiscal   "
            ' The SQL refers to both @annofiscal and @annoFiscal, and both are served by the
            ' @annoFiscal parameter below.
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@idTrabajoAuditoria", idTrabajo)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            params(3) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ' The result goes into TblFactorRiesgoProceso, the same typed table that most
            ' job-level queries in this class fill.
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Returns the configured factors of an audit type, followed by three marker rows appended
        ''' with UNION ALL: 'Totales' with id -1, 'Ponderacion de clase de riesgos' with -2 and
        ''' 'Ranking clases de riesgo' with -3. Each marker fills the nine columns with its negative
        ''' id, the detail 'x' and unicaRespuesta 'true'. A column added to the first SELECT needs a
        ''' matching literal in each marker SELECT, or UNION ALL rejects the query for a
        ''' column-count mismatch.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoporTipoAuditoriaInterna(ByVal idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoporTipoAuditoriaInterna
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim consulta As String

            Dim dsresultado = New DataSet()
            ' The comma join with f.idFactorRiesgo = rf.idFactorRiesgo in the WHERE clause behaves
            ' as an inner join. A configuration row whose factor is missing from FactorRiesgo is
            ' therefore left out.
            consulta = "SELECT f.idFactorRiesgo,f.idEmpresa, f.descripcionFactor,  " _
                & " f.detalleFactor, rf.ponderacionFactor, f.unicaRespuesta, rf.idTipoAuditoria, rf.idFactorRiesgo, " _
                & " rf.idEmpresa FROM FactorRiesgoTipoAuditoria rf, FactorRiesgo f WHERE rf.idTipoAuditoria = @idTipoAuditoria AND f.idFactorRiesgo = rf.idFactorRiesgo " _
                & " AND rf.idEmpresa=@idEmpresa " _
                & " AND rf.annoFiscal=@annoFiscal" _
                & " UNION ALL SELECT -1, -1,'Totales','x',-1,'true',-1, -1,-1" _
                & " UNION ALL SELECT -2, -2,'Ponderacion de clase de riesgos','x',-2,'true',-2, -2,-2" _
                & " UNION ALL SELECT -3, -3,'Ranking clases de riesgo','x',-3,'true',-3, -3,-3 "
            ' Three parameters: audit type, company and fiscal year, all applied to
            ' FactorRiesgoTipoAuditoria.
            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Same factor list and filters as ConsultarFactoresRiesgoporTipoAuditoriaInterna, but
        ''' without the three negative-id marker rows.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(ByVal idTipoAuditoria As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoporTipoAuditoriaInternasinX
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim consulta As String

            Dim dsresultado = New DataSet()
            consulta = "SELECT f.idFactorRiesgo,f.idEmpresa, f.descripcionFactor,  " _
                & " f.detalleFactor, rf.ponderacionFactor, f.unicaRespuesta, rf.idTipoAuditoria, rf.idFactorRiesgo, " _
                & " rf.idEmpresa FROM FactorRiesgoTipoAuditoria rf, FactorRiesgo f WHERE rf.idTipoAuditoria = @idTipoAuditoria AND f.idFactorRiesgo = rf.idFactorRiesgo " _
                & " AND rf.idEmpresa=@idEmpresa " _
                & " AND rf.annoFiscal=@annoFiscal "

            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Deletes one saved job answer. It is matched by the row's idFactorRiesgo, stored in the
        ''' idFactorRiesgoProceso column, and by its idRespuestaFactor, together with job, company
        ''' and year. The caller supplies db, so this delete runs on whatever database instance the
        ''' caller is using. Reading a typed row property whose value is DBNull throws, so both ids
        ''' must be set on the row.
        ''' </summary>
        Public Sub EliminarRespuestaSeleccionadaPorFactorProceso(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow, ByVal idTrabajoAuditoria As Integer, _
                                                                 ByVal db As IDataBase, idEmpresa As Integer, annoFiscal As Integer) Implements IaudDaoFactorRiesgoEntidadAuditada.EliminarRespuestaSeleccionadaPorFactorProceso
            Dim consulta = "DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idFactorRiesgoProceso = @idFactorRiesgoEntidad AND idRespuestaFactor = @idRespuestaFactor AND idTrabajoAuditoria = @idTrabajoAuditoria AND idEmpresa= @idEmpresa AND annoFiscal= @annofiscal"
            Dim parametros(4) As CmdParameter
            parametros(0) = New CmdParameter("@idFactorRiesgoEntidad", dsGuiaRespuesta.idFactorRiesgo)
            parametros(1) = New CmdParameter("@idRespuestaFactor", dsGuiaRespuesta.idRespuestaFactor)
            parametros(2) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)
            parametros(3) = New CmdParameter("@idEmpresa", idEmpresa)
            parametros(4) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteCommand(consulta, CommandType.Text, parametros)
        End Sub
        ''' <summary>
        ''' Inserts one saved job answer. The row's idProceso is written into the idTrabajoAuditoria
        ''' column, and its idTipoAuditoria is stored with it. pesoRespuestas comes from the
        ''' argument, not the row; ConsultarFactoresRiesgoProcesoPesoUnidad later sums this stored
        ''' value. The identity returned by SCOPE_IDENTITY is not kept, since the result of
        ''' ExecuteScalar is discarded.
        ''' </summary>
        Public Sub GuardarRespuestaSeleccionadaPorFactorInternas(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow, ByVal db As IDataBase, idEmpresa As Integer, annofiscal As Integer, pesoRespuestas As Integer) Implements IaudDaoFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactorInternas
            Dim consulta = "INSERT INTO RespuestaFactorRiesgoTrabajoAud (idFactorRiesgoProceso,	idRespuestaFactor,idTrabajoAuditoria,idEmpresa,annoFiscal,pesoRespuestas,idTipoAuditoria ) VALUES(@idFactorRiesgoEntidad,	@idRespuestaFactor,	@idProceso,@idEmpresa,@annoFiscal,@pesoRespuestas,@idTipoAuditoria); SELECT SCOPE_IDENTITY(); "
            Dim parametros(6) As CmdParameter
            parametros(0) = New CmdParameter("@idFactorRiesgoEntidad", dsGuiaRespuesta.idFactorRiesgo)
            parametros(1) = New CmdParameter("@idRespuestaFactor", dsGuiaRespuesta.idRespuestaFactor)
            parametros(2) = New CmdParameter("@idProceso", dsGuiaRespuesta.idProceso)
            parametros(3) = New CmdParameter("@idEmpresa", idEmpresa)
            parametros(4) = New CmdParameter("@annoFiscal", annofiscal)
            parametros(5) = New CmdParameter("@pesoRespuestas", pesoRespuestas)
            parametros(6) = New CmdParameter("@idTipoAuditoria", dsGuiaRespuesta.idTipoAuditoria)
            db.ExecuteScalar(consulta, CommandType.Text, parametros)

        End Sub


        ''' <summary>
        ''' Lists a factor's answer options next to that factor's saved job answers, with
        ''' respondidos set to 1 when a saved row matched and 0 when none did. Company and year sit
        ''' in the ON clause, but idFactorRiesgoProceso and idTrabajoAuditoria are tested in WHERE.
        ''' An option with no saved row has nulls in those columns and is filtered out, so only
        ''' options saved for this factor and job come back. Runs on the caller's db.
        ''' </summary>
        Public Function ConsultarRespuestasSeleccionadasPorFactorInternas(ByVal idFactorRiesgoProceso As Integer, ByVal idTrabajo As Integer, ByVal db As IDataBase, annofiscal As Integer, idempresa As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorInternas
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim consulta = "  SELECT RespuestaFactor.idRespuestaFactor,RespuestaFactor.idFactorRiesgo,RespuestaFactor.descripcionRespuesta, " _
                               & " RespuestaFactor.pesoRespuesta,RespuestaFactor.seleccion, RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor,  " _
                               & " CASE WHEN RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor IS NULL THEN 0  " _
                               & " ELSE 1  " _
                               & " END AS respondidos" _
                               & "              FROM RespuestaFactor " _
                               & " LEFT JOIN RespuestaFactorRiesgoTrabajoAud  " _
                               & "   ON RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor  " _
                               & "  AND RespuestaFactorRiesgoTrabajoAud.idempresa=@idEmpresa " _
                               & " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal=@annofiscal " _
                               & " WHERE idFactorRiesgoProceso = @idFactorRiesgo  " _
                               & "  AND idTrabajoAuditoria = @idTrabajoAuditoria "
            ' Four parameters. @idFactorRiesgo carries the idFactorRiesgoProceso argument.
            Dim dsresultado = New DataSet()
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgoProceso)
            params(1) = New CmdParameter("@idTrabajoAuditoria", idTrabajo)
            params(2) = New CmdParameter("@annoFiscal", annofiscal)
            params(3) = New CmdParameter("@idEmpresa", idempresa)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Lists every answer option of a factor from RespuestaFactor, each with a respondidos
        ''' flag. The join matches saved answers of any audit job for the given company and year. An
        ''' option saved in more than one job therefore appears once per saved row, and an option
        ''' never saved appears once with respondidos 0. Returns the typed dataset typed as a plain
        ''' DataSet.
        ''' </summary>
        Public Function RespuestasProcesoCuestionario(idFactorRiesgoProceso As Integer, idProceso As Integer, annofiscal As Integer, idempresa As Integer) As DataSet Implements IaudDaoFactorRiesgoEntidadAuditada.RespuestasProcesoCuestionario
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim consulta = "select RespuestaFactor.*, RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor,  " _
                & " case when RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor is null then 0  " _
                & " else 1  " _
                & " end as respondidos  from RespuestaFactor  left join RespuestaFactorRiesgoTrabajoAud  " _
                & " on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor " _
                & " AND RespuestaFactorRiesgoTrabajoAud.idempresa=@idEmpresa " _
                & " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal=@annofiscal " _
                & " WHERE idFactorRiesgo= @idFactorRiesgo "
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim dsresultado = New DataSet()
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgoProceso)
            params(1) = New CmdParameter("@idProceso", idProceso)
            params(2) = New CmdParameter("@annoFiscal", annofiscal)
            params(3) = New CmdParameter("@idEmpresa", idempresa)

            ' The result is merged into TblFactorRiesgoProceso; the DataSet return type does not
            ' change the dataset's actual class.
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))

            Return ds
        End Function


        ''' <summary>
        ''' Like RespuestasProcesoCuestionario, but the idProceso argument is matched against
        ''' idTrabajoAuditoria inside the ON clause. respondidos therefore reflects only answers
        ''' saved for that one job, and every option of the factor still appears because the filter
        ''' is not in WHERE. Returns only RespuestaFactor columns plus the flag.
        ''' </summary>
        Public Function ConsultarRespuestaFactorRiesgoProceso(ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, idEmpresa As Integer, ByVal idProceso As Integer, annoFiscal As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestaFactorRiesgoProceso
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado
            Dim consulta As String
            consulta = "select RespuestaFactor.*,  " _
                & " case when RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor is null then 0  " _
                & " else 1  " _
                & " end as respondidos  from RespuestaFactor  left join RespuestaFactorRiesgoTrabajoAud  " _
                & " on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor and idTrabajoAuditoria = @idProceso " _
                & " AND RespuestaFactorRiesgoTrabajoAud.idempresa=@idEmpresa " _
                & " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal=@annofiscal " _
                & " WHERE idFactorRiesgo= @idFactorRiesgo  "
            ' Five parameters are bound; the SQL text refers to @idFactorRiesgo, @idProceso,
            ' @idEmpresa and @annofiscal.
            Dim dsresultado = New DataSet()
            Dim params(4) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(3) = New CmdParameter("@idProceso", idProceso)
            params(4) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)

            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Counts the relation rows linking an audited company, an auditing company, a factor and a
        ''' fiscal year. 0 means no relation exists. The insert in
        ''' GuardarRelacionFactorEmpresaAuditada makes no such check itself, so checking here first
        ''' is what keeps the same combination from being inserted twice.
        ''' </summary>
        Public Function ConsultarExistenciaRelacionFactorEmpresaAuditada(ByVal idEmpresaAuditada As Integer, ByVal idFactorRiesgo As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarExistenciaRelacionFactorEmpresaAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim consulta = "SELECT COUNT(*) FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditada = @idEmpresaAuditada and  idEmpresaAuditora = @idEmpresaAuditora AND idFactorRiesgo = @idFactorRiesgo AND annoFiscal= @annoFiscal "
            Dim parametros(3) As CmdParameter
            parametros(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            parametros(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            parametros(2) = New CmdParameter("@annoFiscal", annoFiscal)
            parametros(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            ' COUNT(*) always yields exactly one row, so the scalar is never empty and converts
            ' directly to Integer.
            Return CType(db.ExecuteScalar(consulta, CommandType.Text, parametros), Integer)
        End Function
        ''' <summary>
        ''' Creates a relation row for audited company, factor, year and auditing company, and
        ''' returns the new identity. Other methods in this class key entity answers and scores on
        ''' that identity.
        ''' </summary>
        Public Function GuardarRelacionFactorEmpresaAuditada(ByVal idEmpresaAuditada As Integer, ByVal idFactorRiesgo As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoEntidadAuditada.GuardarRelacionFactorEmpresaAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim idfactorGenerado As Integer
            Dim consulta = "INSERT INTO FactorRiesgoEntidadAuditada (idEmpresaAuditada,	idFactorRiesgo,annoFiscal,idEmpresaAuditora) VALUES(@idEmpresaAuditada,	@idFactorRiesgo,@annoFiscal, @idEmpresaAuditora); SELECT SCOPE_IDENTITY(); "
            Dim parametros(3) As CmdParameter
            parametros(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            parametros(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            parametros(2) = New CmdParameter("@annoFiscal", annoFiscal)
            parametros(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            ' SCOPE_IDENTITY returns a numeric value. CType narrows it to Integer and throws
            ' OverflowException if the identity exceeds Int32.MaxValue.
            idfactorGenerado = CType(db.ExecuteScalar(consulta, CommandType.Text, parametros), Integer)
            Return idfactorGenerado
        End Function

        ''' <summary>
        ''' Lists the factors configured for an audit type, year and auditing company. Each row
        ''' carries its unicarespuesta flag, detail and ponderacionFactor, with no scores or
        ''' answers.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoTipoAuditoria(ByVal idTipoAuditoria As Integer, annoFiscal As Integer, idempresaAuditora As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoTipoAuditoria
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado
            ' The comma join keeps only configuration rows whose factor exists in FactorRiesgo.
            Dim consulta = "SELECT f.unicarespuesta, rf.idFactorRiesgo,f.idEmpresa,f.descripcionFactor,f.detallefactor ,rf.ponderacionFactor FROM FactorRiesgoTipoAuditoria rf, FactorRiesgo f WHERE rf.idTipoAuditoria = @idTipoAuditoria and rf.annofiscal=@annoFiscal and rf.idEmpresa=@idEmpresa AND f.idFactorRiesgo = rf.idFactorRiesgo"
            Dim dsresultado = New DataSet()
            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idempresa", idempresaAuditora)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' For an audited company in a sector, returns each factor listed in FactorRiesgoSector for
        ''' that sector and year, with its sector weighting and any stored score. The IN subquery
        ''' does not filter by company, while the fs join does. A factor listed only under another
        ''' company therefore appears with null ponderacion. Because the FactorRiesgoEntidadAuditada
        ''' join chains off fs, its scores then also fall to 0 through ISNULL. A factor without a
        ''' relation row gets puntajeobtenidoFactor and pesoobtenidoFactor of 0.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal idSector As Integer, annoFiscal As Integer, idEmpresa As Integer) As DsFactorRiesgoEntidadAuditada Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoEntidadAuditada
            Dim consulta = " SELECT  f.idFactorRiesgo,f.descripcionFactor,fs.ponderacion,unicaRespuesta ,isnull(rf.puntajeobtenidoFactor,0) as puntajeobtenidoFactor ,isnull(rf.pesoobtenidoFactor ,0) as pesoobtenidoFactor " _
                         & " FROM FactorRiesgo f  " _
                         & " left JOIN FactorRiesgoSector fs ON f.idFactorRiesgo=fs.idFactorRiesgo  " _
                         & " AND idSector=@idSector and fs.annoFiscal=@annoFiscal and fs.idempresa=@idEmpresa " _
                         & " left JOIN  FactorRiesgoEntidadAuditada rf  ON fs.idFactorRiesgo = rf.idFactorRiesgo " _
                         & " and rf.idEmpresaAuditada = @idEmpresaAuditada  and fs.annoFiscal=rf.annofiscal and rf.idempresaAuditora=@idEmpresa" _
                           & "             WHERE    f.idfactorRiesgo in (   " _
                        & " Select idFactorRiesgo   " _
                         & " FROM  FactorRiesgoSector " _
                         & " WHERE idSector=@idSector AND annoFiscal=@annofiscal " _
                         & " ) "
            ' Four parameters. @idEmpresa is the auditing company and is used for both the sector
            ' row and the relation's idempresaAuditora.
            Dim dsresultado = New DataSet()
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            params(1) = New CmdParameter("@idSector", idSector)
            params(2) = New CmdParameter("@idEmpresa", idEmpresa)
            params(3) = New CmdParameter("@annoFiscal", annoFiscal)

            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)

            ' Merged into TblFactorRiesgoEntidadAuditada, the table used by the company-level
            ' methods in this class.
            ds.TblFactorRiesgoEntidadAuditada.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Lists every answer option of a factor. Each row carries the idFactorriesgoEntidad of the
        ''' relation for the given audited company (the idEmpresa argument), auditing company and
        ''' year. When no relation exists, the LEFT JOIN yields null and ISNULL returns 0, so 0
        ''' stands for no relation. If several relation rows matched, each option would repeat once
        ''' per match.
        ''' </summary>
        Public Function ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(ByVal idFactorRiesgo As Integer, idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsFactorRiesgoEntidadAuditada Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora

            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoEntidadAuditada
            Dim consulta = " SELECT   rf.idRespuestaFactor, rf.descripcionRespuesta, rf.pesoRespuesta , isnull(ea.idFactorriesgoEntidad,0) as idFactorriesgoEntidad " _
                         & " FROM RespuestaFactor rf " _
                         & " left JOIN FactorRiesgoEntidadAuditada ea on rf.idFactorRiesgo=ea.idFactorRiesgo  and idEmpresaAuditada=@idEmpresa" _
                         & " and idEmpresaAuditora=@idEmpresaAuditora  " _
                         & " and  annofiscal=@annoFiscal " _
                         & " where rf.idFactorRiesgo=@idFactorRiesgo "
            ' Four parameters. @idEmpresa here is the audited company, not the auditor.
            Dim dsresultado = New DataSet()
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            params(2) = New CmdParameter("@annoFiscal", annoFiscal)
            params(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoEntidadAuditada.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Returns every column of the saved company-level answers for one relation identity,
        ''' limited to a fiscal year and company.
        ''' </summary>
        Public Function ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada(ByVal idFactorRiesgoEntidad As Integer, annoFiscal As Integer, idEmpresa As Integer) As DsFactorRiesgoEntidadAuditada Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoEntidadAuditada
            Dim consulta = "SELECT * FROM RespuestaFactorRiesgoEntidadAud rfe WHERE idFactorRiesgoEntidad = @idFactorRiesgoEntidad and annofiscal=@annofiscal and idempresa=@idEmpresa"
            Dim dsresultado As New DataSet
            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgoEntidad", idFactorRiesgoEntidad)
            params(1) = New CmdParameter("@annofiscal", annoFiscal)
            params(2) = New CmdParameter("@idempresa", idEmpresa)
            ' Runs the single-table query; the result is merged into the entity table like the
            ' other company-level reads.
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoEntidadAuditada.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Updates pesoObtenidoFactor and puntajeObtenidoFactor on one relation row, then returns
        ''' that row's idFactorRiesgoEntidad. Only the first row of the passed table is read. An
        ''' empty table makes the index access throw before any update runs. A relation id that
        ''' matches no row for that year and auditor updates nothing, and the id is still returned.
        ''' </summary>
        Public Function GuardarPesoObtenidoPorFactorEnEntidadAuditada(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada, annoFiscal As Integer, idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoEntidadAuditada.GuardarPesoObtenidoPorFactorEnEntidadAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim consulta = "UPDATE FactorRiesgoEntidadAuditada SET pesoObtenidoFactor = @pesoObtenidoFactor, puntajeObtenidoFactor = @puntajeObtenidoFactor WHERE idFactorRiesgoEntidad = @idFactorRiesgoEntidad and Annofiscal=@annoFiscal and idEmpresaAuditora=@idEmpresaAuditora "
            Dim parametros(4) As CmdParameter
            ' The id, weight and score all come from row 0, so the caller must put the target
            ' relation first.
            parametros(0) = New CmdParameter("@idFactorRiesgoEntidad", dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad)
            parametros(1) = New CmdParameter("@pesoObtenidoFactor", dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).pesoObtenidoFactor)
            parametros(2) = New CmdParameter("@puntajeObtenidoFactor", dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).puntajeObtenidoFactor)
            parametros(3) = New CmdParameter("@annofiscal", annoFiscal)
            parametros(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            db.ExecuteCommand(consulta, CommandType.Text, parametros)
            Return dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad
        End Function

        ''' <summary>
        ''' Inserts one saved company-level answer against a relation identity. The row's
        ''' idEmpresaAuditora is stored in the idEmpresa column, matching how
        ''' EliminarRespuestaSeleccionadaPorFactor and
        ''' ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada filter it. Runs on the
        ''' caller's db, and the identity from SCOPE_IDENTITY is discarded.
        ''' </summary>
        Public Sub GuardarRespuestaSeleccionadaPorFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow, ByVal db As IDataBase, annoFiscal As Integer) Implements IaudDaoFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactor
            Dim consulta = "INSERT INTO RespuestaFactorRiesgoEntidadAud (idFactorRiesgoEntidad,	idRespuestaFactor,annoFiscal,idEmpresa) VALUES(@idFactorRiesgoEntidad,	@idRespuestaFactor, @annoFiscal,@idEmpresa); SELECT SCOPE_IDENTITY(); "
            Dim parametros(3) As CmdParameter
            parametros(0) = New CmdParameter("@idFactorRiesgoEntidad", dsGuiaRespuesta.idFactorRiesgoEntidad)
            parametros(1) = New CmdParameter("@idRespuestaFactor", dsGuiaRespuesta.idRespuestaFactor)
            parametros(2) = New CmdParameter("@annoFiscal", annoFiscal)
            parametros(3) = New CmdParameter("@idEmpresa", dsGuiaRespuesta.idEmpresaAuditora)
            db.ExecuteScalar(consulta, CommandType.Text, parametros)

        End Sub


        ''' <summary>
        ''' Deletes the saved company-level answer matched by relation identity, answer id, year and
        ''' auditing company. Here the auditor comes from the argument rather than from the row,
        ''' unlike the insert above.
        ''' </summary>
        Public Sub EliminarRespuestaSeleccionadaPorFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow, ByVal db As IDataBase, annoFiscal As Integer, idempresaAuditora As Integer) Implements IaudDaoFactorRiesgoEntidadAuditada.EliminarRespuestaSeleccionadaPorFactor
            Dim consulta = "DELETE FROM RespuestaFactorRiesgoEntidadAud WHERE idFactorRiesgoEntidad = @idFactorRiesgoEntidad AND idRespuestaFactor = @idRespuestaFactor AND annoFiscal=@annoFiscal and idempresa=@idempresa "
            Dim parametros(3) As CmdParameter
            parametros(0) = New CmdParameter("@idFactorRiesgoEntidad", dsGuiaRespuesta.idFactorRiesgoEntidad)
            parametros(1) = New CmdParameter("@idRespuestaFactor", dsGuiaRespuesta.idRespuestaFactor)
            parametros(2) = New CmdParameter("@annoFiscal", annoFiscal)
            parametros(3) = New CmdParameter("@idEmpresa", idempresaAuditora)
            db.ExecuteCommand(consulta, CommandType.Text, parametros)
        End Sub

        ''' <summary>
        ''' Lists a factor's answer options joined to saved job answers, returning
        ''' idTrabajoAuditoria and the respondidos flag. The job, year and company conditions are in
        ''' WHERE on columns that only the saved rows supply. Options without a saved answer for
        ''' that job, year and company are therefore dropped, and the rows returned carry
        ''' respondidos 1.
        ''' </summary>
        Public Function ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(ByVal idFactorRiesgo As Integer, ByVal idTrabajoAuditoria As Integer, idEmpresa As Integer, annofiscal As Integer) As DsFactorRiesgoProcesoAuditado Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoProcesoAuditado

            Dim consulta = "select RespuestaFactor.idFactorRiesgo,RespuestaFactor.descripcionRespuesta, RespuestaFactor.pesoRespuesta, RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor, " _
                                   & " case when RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor is null then 0  " _
                                   & " else 1  " _
                                   & " end as respondidos , idTrabajoAuditoria  from RespuestaFactor  left join RespuestaFactorRiesgoTrabajoAud  " _
                                   & " on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor  " _
                                   & " WHERE idFactorRiesgo = @idFactorRiesgo " _
                                   & " and idTrabajoAuditoria=@idTrabajoAuditoria " _
                                   & " AND annoFiscal=@annoFiscal and idempresa=@idempresa "

            ' Four parameters, with @idempresa carrying the idEmpresa argument.
            Dim dsresultado = New DataSet()
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            params(1) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)
            params(2) = New CmdParameter("@annoFiscal", annofiscal)
            params(3) = New CmdParameter("@idempresa", idEmpresa)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)

            ' Merged into TblFactorRiesgoProceso so the result has the same shape as the other
            ' job-level answer queries.
            ds.TblFactorRiesgoProceso.Merge(dsresultado.Tables(0))

            Return ds
        End Function

        ''' <summary>
        ''' Returns the answer options of a factor that were saved for an audited company. The path
        ''' runs from RespuestaFactor through the saved entity answers to the relation row. The
        ''' conditions on fr.idEmpresaAuditada and fr.idFactorRiesgo in WHERE drop any option
        ''' without such a chain, so only saved options remain. Only RespuestaFactor columns are
        ''' selected.
        ''' </summary>
        Public Function ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(ByVal idFactorRiesgo As Integer, ByVal idEmpresaAuditada As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsFactorRiesgoEntidadAuditada Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim ds As New DsFactorRiesgoEntidadAuditada
            Dim consulta = "SELECT rf.* FROM RespuestaFactor rf " _
                & "left join RespuestaFactorRiesgoEntidadAud rfe on  " _
                & " rf.idRespuestaFactor = rfe.idRespuestaFactor and rfe.annofiscal=@annofiscal and rfe.idEmpresa=@idempresa" _
                & " left join FactorRiesgoEntidadAuditada fr on fr.idFactorRiesgoEntidad = rfe.idFactorRiesgoEntidad and fr.annoFiscal=@annofiscal and fr.idempresaAuditora=@idEmpresa" _
                & " WHERE rf.idFactorRiesgo = @idFactorRiesgo AND fr.idEmpresaAuditada = @idEmpresaAuditada AND fr.idFactorRiesgo = rf.idFactorRiesgo "
            Dim dsresultado = New DataSet()
            ' The auditing company is bound as @idEmpresa and filters both the saved answers and
            ' the relation row.
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            params(1) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            params(2) = New CmdParameter("@annofiscal", annoFiscal)
            params(3) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
            db.ExecuteQuery(dsresultado, consulta, CommandType.Text, params)
            ds.TblFactorRiesgoEntidadAuditada.Merge(dsresultado.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Sums pesoObtenidoFactor over all relation rows of an audited company for a year and
        ''' auditing company. For example, weights 1.20, 2.50 and null add up to 3.70, since SUM
        ''' skips nulls. With no rows, or only nulls, SUM is null and ISNULL returns 0. The alias
        ''' says puntajeObtenidoFactor, but the value is the weight total.
        ''' </summary>
        Public Function ConsultarSumatoriaPesoFactoresPorEntidadAuditada(ByVal idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Decimal Implements IaudDaoFactorRiesgoEntidadAuditada.ConsultarSumatoriaPesoFactoresPorEntidadAuditada
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim consulta = "SELECT ISNULL(SUM(pesoObtenidoFactor), 0) as puntajeObtenidoFactor FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditada = @idEmpresa and annoFiscal= @annoFiscal and idEmpresaAuditora=@idEmpresaAuditora"
            Dim parametros(2) As CmdParameter
            parametros(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parametros(1) = New CmdParameter("@annoFiscal", annoFiscal)
            parametros(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            ' The single scalar is converted to Decimal; the ISNULL guarantees it is never DBNull.
            Return CType(db.ExecuteScalar(consulta, CommandType.Text, parametros), Decimal)
        End Function

    End Class
End Namespace
