' Reads and writes HistoricoNivelSeguridad rows, each holding a score summary (maximum possible
' points, points obtained, percentage and security level) for an audited company under an annual
' audit plan and an auditing company. Each method takes its IDataBase from LocalizadorAccesoDatos,
' runs parameterized SQL text, and for queries merges the first result table into the typed
' DsHistoricoNivelSeguridad. Saving uses only the first row of TblHistoricoNivelSeguridad:
' GuardarHistoricoNivelSeguridad sends it to the insert or the update by its identity value, and
' the insert writes the new identity back onto that row. Two report queries rank companies of a
' sector by stored score and rank audit jobs by weighted risk answers.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Namespace audPlaneacionAuditoria
Public Class audDaoHistoricoNivelSeguridad
    Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad

    ''' <summary>
    ''' Looks up the history rows for one plan, audited company and auditing company, all three of
    ''' which must match. When nothing matches, the returned dataset holds an empty
    ''' TblHistoricoNivelSeguridad rather than Nothing.
    ''' </summary>
    Public Function ConsultarExistenciaHistoricoNivelSeguridad(ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoNivelSeguridad Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.ConsultarExistenciaHistoricoNivelSeguridad
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlSelect As String = "SELECT * FROM HistoricoNivelSeguridad WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresa and idEmpresaAuditora=@idEmpresaAuditora"
        Dim dsHistoricoNivel As New DsHistoricoNivelSeguridad
        Dim ds As New DataSet
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
        params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
        db.ExecuteQuery(ds, sqlSelect, CommandType.Text, params)
        ' The raw query result is untyped, so it is merged into the typed table so that callers
        ' can use the typed row accessors.
        dsHistoricoNivel.TblHistoricoNivelSeguridad.Merge(ds.Tables(0))
        Return dsHistoricoNivel
    End Function

    ''' <summary>
    ''' Decides between insert and update from row 0 alone. A null identity or one of 0 or less
    ''' inserts; for example, a new row with id 0 is inserted and gets a database id, while a row
    ''' with id 15 updates record 15. An empty table makes the row index access throw before any SQL
    ''' runs.
    ''' </summary>
    Public Function GuardarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad) As Object Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.GuardarHistoricoNivelSeguridad
        If Not historico.TblHistoricoNivelSeguridad(0).IsidHistoricoNivelSeguridadNull Then
            If historico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad > 0 Then
                Return ActualizarHistoricoNivelSeguridad(historico)
            Else
                Return InsertarHistoricoNivelSeguridad(historico)
            End If
        Else
            Return InsertarHistoricoNivelSeguridad(historico)
        End If
    End Function

    ''' <summary>
    ''' Inserts row 0 and returns the new identity as an Object boxing an Integer. Rows after the
    ''' first are ignored.
    ''' </summary>
    Public Function InsertarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad) As Object Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.InsertarHistoricoNivelSeguridad
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The SELECT SCOPE_IDENTITY() that follows the INSERT in the same batch makes SQL Server
        ' return the identity generated by this insert, which ExecuteScalar then reads.
        Dim sqlInsert As String = "INSERT INTO HistoricoNivelSeguridad (idPlanAnualAuditoria, idEmpresaAuditada, " & _
                                  "puntajeMaximoPosible, puntajeObtenido, porcentajeObtenido, idNivelSeguridad,idEmpresaAuditora) " & _
                                  "VALUES(@idPlanAnualAuditoria, @idEmpresaAuditada, @puntajeMaximoPosible, @puntajeObtenido, " & _
                                  "@porcentajeObtenido, @idNivelSeguridad,@idempresaAuditora)" & _
                                  "SELECT SCOPE_IDENTITY()"

        Dim params(6) As CmdParameter
        ' The column idPlanAnualAuditoria is filled from the typed column idPlanAuditoria.
        params(0) = New CmdParameter("@idPlanAnualAuditoria", historico.TblHistoricoNivelSeguridad(0).idPlanAuditoria)
        params(1) = New CmdParameter("@idEmpresaAuditada", historico.TblHistoricoNivelSeguridad(0).idEmpresaAuditada)
        params(2) = New CmdParameter("@puntajeMaximoPosible", historico.TblHistoricoNivelSeguridad(0).puntajeMaximoPosible)
        params(3) = New CmdParameter("@puntajeObtenido", historico.TblHistoricoNivelSeguridad(0).puntajeObtenido)
        params(4) = New CmdParameter("@porcentajeObtenido", historico.TblHistoricoNivelSeguridad(0).porcentajeObtenido)
        params(5) = New CmdParameter("@idNivelSeguridad", historico.TblHistoricoNivelSeguridad(0).idNivelSeguridad)
        params(6) = New CmdParameter("@idEmpresaAuditora", historico.TblHistoricoNivelSeguridad(0).idEmpresaAuditora)

        Dim id As Integer = CType(db.ExecuteScalar(sqlInsert, CommandType.Text, params), Integer)
        ' Writing the id back onto the row means a later call to GuardarHistoricoNivelSeguridad
        ' with the same dataset takes the update path instead of inserting a duplicate.
        historico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad = id
        Return id
    End Function

    ''' <summary>
    ''' Overwrites the stored values of the record whose idHistoricoNivelSeguridad equals row 0's
    ''' id. idEmpresaAuditora is not in the SET list, so the auditing company keeps the value it had
    ''' at insert time.
    ''' </summary>
    Public Function ActualizarHistoricoNivelSeguridad(ByVal historico As DsHistoricoNivelSeguridad) As Object Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.ActualizarHistoricoNivelSeguridad
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlUpdate As String = "UPDATE HistoricoNivelSeguridad SET idPlanAnualAuditoria = @idPlanAnualAuditoria, " & _
                                  "idEmpresaAuditada = @idEmpresaAuditada, puntajeMaximoPosible = @puntajeMaximoPosible, " & _
                                  "puntajeObtenido = @puntajeObtenido, porcentajeObtenido = @porcentajeObtenido, " & _
                                  "idNivelSeguridad = @idNivelSeguridad " & _
                                  "WHERE idHistoricoNivelSeguridad = @idHistoricoNivelSeguridad"
        Dim params(6) As CmdParameter
        params(0) = New CmdParameter("@idHistoricoNivelSeguridad", historico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad)
        params(1) = New CmdParameter("@idPlanAnualAuditoria", historico.TblHistoricoNivelSeguridad(0).idPlanAuditoria)
        params(2) = New CmdParameter("@idEmpresaAuditada", historico.TblHistoricoNivelSeguridad(0).idEmpresaAuditada)
        params(3) = New CmdParameter("@puntajeMaximoPosible", historico.TblHistoricoNivelSeguridad(0).puntajeMaximoPosible)
        params(4) = New CmdParameter("@puntajeObtenido", historico.TblHistoricoNivelSeguridad(0).puntajeObtenido)
        params(5) = New CmdParameter("@porcentajeObtenido", historico.TblHistoricoNivelSeguridad(0).porcentajeObtenido)
        params(6) = New CmdParameter("@idNivelSeguridad", historico.TblHistoricoNivelSeguridad(0).idNivelSeguridad)

        ' ExecuteScalar runs the UPDATE, but its result is not used, and the id returned comes
        ' from the row itself.
        db.ExecuteScalar(sqlUpdate, CommandType.Text, params)
        Dim id As Integer = historico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad

        historico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad = id

        Return id
    End Function

    ''' <summary>
    ''' Finds the NivelSeguridad whose inclusive range [limiteInferior, limiteSuperior] contains the
    ''' percentage. For example, 75.5 matches a level with limits 70 and 80, and also matches a
    ''' level whose bounds equal 75.5 exactly, because both comparisons use &lt;=.
    ''' </summary>
    Public Function ConsultarIdentificarNivelSeguridadPorRango(ByVal porcentaje As Decimal) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.ConsultarIdentificarNivelSeguridadPorRango

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * " & _
    " FROM NivelSeguridad WHERE limiteInferior <= @porcentaje AND @porcentaje <= limiteSuperior"
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@porcentaje", porcentaje)
        ' The scalar result of SELECT * is converted with CType, so whatever it yields must
        ' convert to an Integer, and a percentage that falls in no range leaves no row to convert.
        Return CType(db.ExecuteScalar(sql, CommandType.Text, params), Integer)

    End Function

    ''' <summary>
    ''' Lists the companies of one auditing company and one sector with their stored score and the
    ''' text of their security level, highest points obtained first.
    ''' </summary>
    Public Function ConsultarHistoricoNivelSeguridadPorEmpresaAuditoraAndSector(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsHistoricoNivelSeguridad Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.ConsultarHistoricoNivelSeguridadPorEmpresaAuditoraAndSector
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Because es.annoFiscal is tested in the WHERE clause, a company without a matching
        ' EmpresasSeleccionadasPlanAnual row for that year is dropped despite the LEFT JOIN.
        ' DISTINCT collapses the duplicates that repeated selection rows would otherwise produce.
        ' The same @annoFiscal value filters both es.annoFiscal and h.idPlanAnualAuditoria.
        Dim sql As String = "SELECT distinct e.idEmpresa, e.nombreEmpresa, h.puntajeMaximoPosible, h.puntajeObtenido, " &
            "h.porcentajeObtenido, d.texto as nivelSeguridad FROM  HistoricoNivelSeguridad h, NivelSeguridad n, " &
            "DescripcionModificada d ,Empresa e LEFT JOIN EmpresasSeleccionadasPlanAnual es ON e.idEmpresa=es.idEmpresaSel " &
            "WHERE e.idEmpresaAuditora = @idEmpresaAuditora AND e.idSector = @idSector AND e.idEmpresa = h.idEmpresaAuditada " &
            "AND h.idNivelSeguridad = n.idNivelSeguridad " &
            "AND n.idDescripcionModificada = d.idDescripcion AND es.annoFiscal = @annoFiscal and h.idPlanAnualAuditoria=@annoFiscal ORDER BY h.puntajeObtenido DESC"

        Dim dsHistoricoNivelSeguridad As New DsHistoricoNivelSeguridad
        Dim ds As New DataSet

        Dim params(2) As CmdParameter
        ' The idEmpresa argument is bound to @idEmpresaAuditora, so it is compared with
        ' e.idEmpresaAuditora, not with the audited company.
        params(0) = New CmdParameter("@idEmpresaAuditora", idEmpresa)
        params(1) = New CmdParameter("@idSector", idSector)
        params(2) = New CmdParameter("@annoFiscal", annoFiscal)

        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        dsHistoricoNivelSeguridad.TblHistoricoNivelSeguridad.Merge(ds.Tables(0))

        Return dsHistoricoNivelSeguridad

    End Function

    ''' <summary>
    ''' Ranks the audit jobs of one audit type by the weight of the risk answers recorded for one
    ''' company and fiscal year. For each factor of the type, pesoFactor = ponderacionFactor *
    ''' summed answer weight / 100, rounded to 2 decimals, and sumaimpactos adds these per job. For
    ''' example, a factor weighted 40 with answers summing 5 gives 2.00.
    ''' </summary>
    Public Function ConsultarHistoricoNivelSeguridadInterna(ByVal idTrabajo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As DsHistoricoNivelSeguridad Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoNivelSeguridad.ConsultarHistoricoNivelSeguridadInterna
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' ponderacion is a job's sumaimpactos as a percentage of the sum over all jobs of the
        ' type, computed again in the nested subquery. For example, jobs with 6 and 4 give 60 and
        ' 40. Only jobs whose count of distinct recorded answers is at least the number of factors
        ' configured for the type are kept. ORDER BY 4 sorts on ponderacion, the fourth column,
        ' from highest to lowest.
        Dim sql As String = "  SELECT ta.idTrabajoAuditoria,nombreTrabajoAuditoriA,    " & _
   "sum(peso.pesoFactor) as sumaimpactos," & _
   "   (   (sum(peso.pesoFactor)*100)/(" & _
   "     Select sum(suma.sumaimpactos)" & _
   "   from trabajoAuditoria ta   " & _
   vbTab & "left join   " & _
   vbTab & "(select ta.idTrabajoAuditoria,nombreTrabajoAuditoriA,sum(peso.pesoFactor) as sumaimpactos   " & _
   vbTab & vbTab & "from trabajoAuditoria ta   " & _
   vbTab & "right join (" & vbTab & "  " & _
   vbTab & "SELECT puntajeobtenido.idTrabajoAuditoria,f.idFactorRiesgo,f.descripcionFactor,rf.ponderacionFactor,   " & _
   vbTab & vbTab & "pmp.PuntajeMaximoPosible, isnull(puntajeobtenido.puntajerta, 0) as puntajeRta ,    " & _
   vbTab & vbTab & "CONVERT(decimal(18, 2), ( rf.ponderacionFactor * isnull(puntajeobtenido.puntajerta, 0)  ) / 100.0 ) as pesoFactor   " & _
   vbTab & "FROM FactorRiesgoTipoAuditoria rf  " & _
   vbTab & vbTab & "JOIN FactorRiesgo f ON f.idFactorRiesgo = rf.idFactorRiesgo  " & _
   vbTab & vbTab & "inner join ( SELECT idFactorRiesgo, MAX(pesoRespuesta) as PuntajeMaximoPosible  " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & "FROM RespuestaFactor   " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & "group by idFactorRiesgo) as pmp   " & _
   vbTab & vbTab & "on pmp.idFactorRiesgo = rf.idFactorRiesgo  " & _
   vbTab & vbTab & "left join (SELECT idFactorRiesgoProceso ,RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria ,  " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "sum(pesoRespuesta) as puntajerta  " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & "FROM RespuestaFactorRiesgoTrabajoAud   " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "inner join RespuestaFactor on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor AND RespuestaFactorRiesgoTrabajoAud.idEmpresa=@idEmpresa AND RespuestaFactorRiesgoTrabajoAud.annofiscal= @annofiscal   " & _
   vbTab & vbTab & vbTab & vbTab & vbTab & "group by idFactorRiesgoProceso,idTrabajoAuditoria  " & _
   vbTab & vbTab & vbTab & ") as puntajeobtenido  " & _
   vbTab & vbTab & "on puntajeobtenido.idFactorRiesgoProceso = rf.idFactorRiesgo  " & _
   vbTab & vbTab & "WHERE rf.idTipoAuditoria =  @idTipoAuditoria  " & _
   vbTab & ") as peso   " & _
   vbTab & vbTab & "on peso.idTrabajoAuditoria = ta.idTrabajoAuditoria   " & _
   vbTab & "where ta.idTipoAuditoria = @idTipoAuditoria  " & _
   vbTab & "group by nombreTrabajoAuditoriA,ta.idtrabajoAuditoria ) as suma  " & _
   vbTab & "on suma.idTrabajoAuditoria=ta.idTrabajoAuditoria  " & _
   vbTab & ")         " & _
") as ponderacion  " & _
"FROM trabajoAuditoria ta  " & _
"RIGHT JOIN (  " & _
vbTab & vbTab & vbTab & "SELECT puntajeobtenido.idTrabajoAuditoria,f.idFactorRiesgo,f.descripcionFactor,rf.ponderacionFactor,  " & _
vbTab & vbTab & vbTab & "  pmp.PuntajeMaximoPosible, isnull(puntajeobtenido.puntajerta, 0) as puntajeRta ,  " & _
vbTab & vbTab & vbTab & "CONVERT(decimal(18, 2), ( rf.ponderacionFactor * isnull(puntajeobtenido.puntajerta, 0)  ) / 100.0 ) as pesoFactor  " & _
vbTab & vbTab & "FROM FactorRiesgoTipoAuditoria rf  " & _
vbTab & vbTab & "JOIN FactorRiesgo f   " & _
vbTab & vbTab & "ON f.idFactorRiesgo = rf.idFactorRiesgo  " & _
vbTab & vbTab & "INNER JOIN ( SELECT idFactorRiesgo, MAX(pesoRespuesta) as PuntajeMaximoPosible  " & _
vbTab & vbTab & vbTab & vbTab & vbTab & " FROM RespuestaFactor  " & _
vbTab & vbTab & vbTab & vbTab & vbTab & " group by idFactorRiesgo) as pmp  " & _
vbTab & vbTab & "ON pmp.idFactorRiesgo = rf.idFactorRiesgo  " & _
vbTab & vbTab & "LEFT JOIN (SELECT idFactorRiesgoProceso ,RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria,  " & _
vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "  sum(pesoRespuesta) as puntajerta  " & _
vbTab & vbTab & vbTab & vbTab & "   FROM RespuestaFactorRiesgoTrabajoAud  " & _
vbTab & vbTab & vbTab & vbTab & "   INNER JOIN RespuestaFactor  " & _
vbTab & vbTab & vbTab & vbTab & "   ON RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor AND RespuestaFactorRiesgoTrabajoAud.idEmpresa=@idEmpresa AND RespuestaFactorRiesgoTrabajoAud.annofiscal= @annofiscal " & _
vbTab & vbTab & vbTab & vbTab & "group by idFactorRiesgoProceso,idTrabajoAuditoria) AS puntajeobtenido  ON puntajeobtenido.idFactorRiesgoProceso = rf.idFactorRiesgo  WHERE rf.idTipoAuditoria = @idTipoAuditoria ) AS peso  ON peso.idTrabajoAuditoria = ta.idTrabajoAuditoria  WHERE ta.idTipoAuditoria = @idTipoAuditoria  AND  " & _
"(   SELECT COUNT(DISTINCT(idRespuestaFactor)) " & _
"FROM RespuestaFactorRiesgoTrabajoAud   WHERE RespuestaFactorRiesgoTrabajoAud.IdtrabajoAuditoria = ta.idTrabajoAuditoria   AND ta.idTipoAuditoria=@idTipoAuditoria AND RespuestaFactorRiesgoTrabajoAud.idEmpresa=@idEmpresa AND RespuestaFactorRiesgoTrabajoAud.annofiscal= @annofiscal   GROUP BY RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  )  " & _
">=  (   SELECT COUNT(*) " & _
"FROM factorRiesgoTipoAuditoria   " & _
"WHERE factorRiesgoTipoAuditoria.idtipoAuditoria=ta.idTipoAuditoria   " & _
"AND factorRiesgoTipoAuditoria.idTipoAuditoria=@idTipoAuditoria  " & _
")  GROUP BY nombreTrabajoAuditoriA,ta.idtrabajoAuditoria  ORDER BY 4 DESC "

        sql = sql
        Dim dsHistoricoNivelSeguridad As New DsHistoricoNivelSeguridad
        Dim ds As New DataSet
        Dim params(3) As CmdParameter

        params(0) = New CmdParameter("@idProceso", idTrabajo)
        params(1) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        params(2) = New CmdParameter("@annoFiscal", annofiscal)
        ' The SQL refers to @idEmpresa, which is filled here from the idempresaAuditora argument
        ' and filters RespuestaFactorRiesgoTrabajoAud.idEmpresa.
        params(3) = New CmdParameter("@idEmpresa", idempresaAuditora)

        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        ' The result columns (job id, name, sumaimpactos, ponderacion) go through the same merge
        ' into TblHistoricoNivelSeguridad that the score queries use.
        dsHistoricoNivelSeguridad.TblHistoricoNivelSeguridad.Merge(ds.Tables(0))

        Return dsHistoricoNivelSeguridad
    End Function

End Class
End Namespace
