' Reads and writes the audit-planning tables for audit jobs (TrabajoAuditoria), the jobs chosen
' for prioritisation in a fiscal year, the jobs finally selected, and the companies chosen for the
' annual plan. Each method gets an IDataBase from LocalizadorAccesoDatos, builds a parameterised
' SQL text, and runs it. The query methods then either merge the first result table into a typed
' dataset (DsTrabajosAuditoria, DsHistoricoPlan, DsEmpresaAuditoria) or return the raw DataSet for
' reports. GuardartrabajosSeleccionados and EliminarTrabajosSeleccionados insert and delete rows
' in TrabajoAuditoriaSeleccionadoparaPriorizar, keyed by company, fiscal year, audit type and job,
' and several queries read those rows back. No state is kept between calls, so the methods can be
' called in any order.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria
''' <summary>
''' Holds no fields; every method resolves its own database service on each call, so the class can
''' be used as a stateless instance behind IaudDaoTrabajoAuditoria.
''' </summary>
Public Class audDaoTrabajoAuditoria

    Implements IaudDaoTrabajoAuditoria


    ''' <summary>
    ''' Returns jobs that have a prioritisation-selection row for the given fiscal year, limited to
    ''' jobs owned by idEmpresa and, optionally, to one audit type. The selection join does not
    ''' filter on company, only on year, so selection rows from any company for that year can match
    ''' a job. Because the WHERE clause tests TrabajoAuditoria columns, selection rows with no
    ''' matching job are dropped even though the join is a RIGHT JOIN.
    ''' </summary>
    Public Function ConsultarTrabajosAuditoriaseleccionadosparaplan(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaseleccionadosparaplan
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        ' ISNULL turns a missing selection company or job id into 0. This means
        ' trabajoseleccionplan is the job id when it was selected and 0 otherwise. The aliases
        ' must match the column names of TblTrabajosAuditoria so Merge places the values in the
        ' typed columns.
        consulta = " SELECT TrabajoAuditoria.idTrabajoAuditoria, TrabajoAuditoria.NombreTrabajoAuditoria, " & _
        "TrabajoAuditoria.idTipoAuditoria, ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa,0) as idEmpresa, " & _
        " TrabajoAuditoria.DetalleTrabajoAuditoria, TrabajoAuditoria.idProcesoEmpresa,   TrabajoAuditoriaSeleccionadoparaPriorizar.AnnoFiscal, " & _
        "ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria,0) as trabajoseleccionplan " & _
            "FROM TrabajoAuditoria " & _
            "RIGHT JOIN TrabajoAuditoriaSeleccionadoparaPriorizar " & _
            " ON TrabajoAuditoria.idTrabajoAuditoria=TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria AND TrabajoAuditoriaSeleccionadoparaPriorizar.annoFiscal=@annofiscal " & _
        " WHERE TrabajoAuditoria.idTipoAuditoria = isnull(@idTipoAuditoria, TrabajoAuditoria.idTipoAuditoria) " & _
        "AND TrabajoAuditoria.idEmpresa = @idEmpresa "

        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim Parametros(2) As CmdParameter

        ' A 0 type is sent as DBNull, so isnull(@idTipoAuditoria,
        ' TrabajoAuditoria.idTipoAuditoria) compares the column with itself and any type matches.
        ' For example, idTipoAuditoria 0 returns the selected jobs of every type, while 3 returns
        ' only type 3. Rows whose idTipoAuditoria is NULL still fail, because NULL = NULL is not
        ' true.
        If idTipoAuditoria = 0 Then
            Parametros(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
        Else
            Parametros(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        End If
        Parametros(1) = New CmdParameter("@idEmpresa", idEmpresa)
        Parametros(2) = New CmdParameter("@AnnoFiscal", AnnoFiscal)

        ' ExecuteQuery fills ds, and only its first table is merged. DataTable.Merge matches
        ' columns by name and by default adds any column the typed table lacks.
        bd.ExecuteQuery(ds, consulta, CommandType.Text, Parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Deletes the prioritisation-selection row that matches all four keys and returns the
    ''' affected-row count from ExecuteNonQuery. Passing the same values used by
    ''' GuardartrabajosSeleccionados removes exactly that row, and a key combination with no row
    ''' gives 0.
    ''' </summary>
    Public Function EliminarTrabajosSeleccionados(ByVal IdEmpresa As Integer, ByVal annofiscal As Integer, ByVal idTipoAuditoria As Integer, ByVal idTrabajoAuditoria As Integer) As Integer Implements IaudDaoTrabajoAuditoria.EliminarTrabajosSeleccionados
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consulta = "DELETE FROM TrabajoAuditoriaSeleccionadoparaPriorizar WHERE  IdEmpresa = @idEmpresa AND annoFiscal = @annofiscal AND idTipoauditoria=@idTipoauditoria AND idTrabajoAuditoria=@idTrabajoAuditoria "

        ' Any exception while building or running the command is swallowed and reported as -1.
        ' Callers can therefore tell a failure apart from 0 rows deleted only by the sign.
        Try
            Dim ParameterArray(3) As CmdParameter

            ParameterArray(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            ParameterArray(1) = New CmdParameter("@annofiscal", annofiscal)
            ParameterArray(2) = New CmdParameter("@idTipoauditoria", idTipoAuditoria)
            ParameterArray(3) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)

            Return bd.ExecuteNonQuery(consulta, CommandType.Text, ParameterArray)
        Catch
            Return -1
        Finally
            ' The Finally block closes bd whether the delete returns a count or -1. It runs after
            ' the Return value has been computed.
            bd.Close()
        End Try

    End Function
    ''' <summary>
    ''' Inserts one prioritisation-selection row. The job id and audit type come from the typed row,
    ''' and the company and fiscal year come from the arguments. There is no Try here, so a database
    ''' error such as a key violation propagates to the caller instead of becoming -1. The company
    ''' stored is idEmpresaAuditora, and the later queries filter on that same idEmpresa column.
    ''' </summary>
    Public Function GuardartrabajosSeleccionados(ByVal fila As DsTrabajosAuditoria.TblTrabajosAuditoriaRow, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements IaudDaoTrabajoAuditoria.GuardartrabajosSeleccionados
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consulta As String = "INSERT INTO TrabajoAuditoriaSeleccionadoparaPriorizar " & _
      "      (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria) VALUES" & _
      "(@idTrabajoAuditoria, @idEmpresa, @annoFiscal, @idTipoAuditoria); " & _
      " "

        Dim Parametros(3) As CmdParameter

        ' Parameters are bound by name, not by position, so the array order differing from the
        ' VALUES list does not matter.
        Parametros(0) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
        Parametros(1) = New CmdParameter("@annoFiscal", annoFiscal)
        Parametros(2) = New CmdParameter("@idTrabajoAuditoria", fila.idTrabajoAuditoria)
        Parametros(3) = New CmdParameter("@idTipoAuditoria", fila.idTipoAuditoria)

        Return bd.ExecuteNonQuery(consulta, CommandType.Text, Parametros)
    End Function
    ''' <summary>
    ''' Computes, per job, company and fiscal year, the weighted risk total for one risk category.
    ''' It returns that total in DsHistoricoPlan.TblHistoricoPlan.
    ''' </summary>
    Public Function ConsultarPriorizacionInternaporTrabajo(ByVal idCategoriariesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajoAuditoria As Integer, ByVal moduloplaneacion As Integer) As DsHistoricoPlan Implements IaudDaoTrabajoAuditoria.ConsultarPriorizacionInternaporTrabajo
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        ' The inner query groups answers per risk factor and job. It computes pesoFactor =
        ' ponderacionfactor * SUM(pesoRespuestas) / 100 and Resultado = pesoCategoriaFactor / 100
        ' * pesoFactor. The outer query sums Resultado per category and job, converts it to
        ' decimal(10,2), and keeps only the requested category through HAVING. For example,
        ' ponderacionfactor 40 with answer weights summing to 5 gives pesoFactor 2.00, and a
        ' category weight of 50 turns that into Resultado 1.00. Two such factors in one category
        ' give total 2.00.
        consulta = "  SELECT idTrabajoAuditoria, idCategoriaRiesgo, " & _
    "CONVERT(decimal(10,2), SUM(resultado)) AS total, idEmpresa, annoFiscal " & _
  "  FROM " & _
  "(   SELECT idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, " & _
    "FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " & _
    " ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / " & _
    "100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo,  " & _
    " FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / " & _
    "100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado  " & _
  " FROM RespuestaFactorRiesgoTrabajoAud " & _
  " LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo  " & _
  " LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso  " & _
  " LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria  " & _
  " LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo  " & _
  " LEFT JOIN TrabajoAuditoria  " & _
  " ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  " & _
  " WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa  " & _
  " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal  " & _
  " AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa  " & _
  " AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal  " & _
  " AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal  " & _
  " AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa  " & _
  " AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria = IsNull(@idTrabajoauditoria, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria)  " & _
  " AND FactorRiesgoCategoriaInternas.idTipoAuditoria = trabajoAuditoria.idTipoAuditoria  " & _
  " AND factorRiesgoTipoAuditoria.idTipoAuditoria = trabajoAuditoria.idTipoAuditoria  " & _
  " GROUP BY idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, " & _
  "  ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo ,  " & _
  " FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal) AS MatrizDePlaneacion  " & _
  " GROUP BY idCategoriaRiesgo, idTrabajoAuditoria, idEmpresa, annoFiscal " & _
  "  HAVING idcategoriaRiesgo=@idCategoriaRiesgo "


        Dim tbl As New DsHistoricoPlan
        Dim ds As New DataSet
        Dim Parametros(5) As CmdParameter

        ' @idTrabajoAuditoria always receives the integer argument, never DBNull, so the IsNull
        ' fallback in the SQL is not reached from here. A job id of 0 matches only rows whose job
        ' id is 0.
        Parametros(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        Parametros(1) = New CmdParameter("@idEmpresa", idEmpresa)
        Parametros(2) = New CmdParameter("@annoFiscal", annoFiscal)
        Parametros(3) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)
        Parametros(4) = New CmdParameter("@idcategoriaRiesgo", idCategoriariesgo)
        Parametros(5) = New CmdParameter("@moduloplaneacion", moduloplaneacion)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, Parametros)
        tbl.TblHistoricoPlan.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Lists every company in the annual-plan selection table with its name, with no filter. Each
    ''' selected id must exist in empresa to appear, because the join is an INNER JOIN.
    ''' </summary>
    Public Function ConsultarEmpresasSeleccionadas() As DsEmpresaAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarEmpresasSeleccionadas
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        consulta = " SELECT es.idEmpresaSel,e.idEmpresa,e.NombreEmpresa" & _
                    " FROM  empresasseleccionadasplanAnual  es " & _
                    " INNER JOIN empresa e " & _
                    " ON e.idempresa=es.idempresaSel "

        Dim tbl As New DsEmpresaAuditoria
        Dim ds As New DataSet

        ' This ExecuteQuery overload is called without a parameter array because the SQL has no
        ' placeholders.
        bd.ExecuteQuery(ds, consulta, CommandType.Text)
        tbl.TblEmpresaAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Returns the plan-selection rows for one company. The result has zero rows if the company is
    ''' not selected, and more than one if it was selected more than once. Because the join equates
    ''' e.idempresa with es.idempresaSel, filtering on e.idEmpresa is the same as filtering on the
    ''' selection id.
    ''' </summary>
    Public Function ConsultarEmpresasSeleccionadasporId(ByVal idEmpresa As Integer) As DsEmpresaAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarEmpresasSeleccionadasporId
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        consulta = " SELECT es.idEmpresaSel,e.NombreEmpresa" & _
                    " FROM  empresasseleccionadasplanAnual  es " & _
                    " INNER JOIN empresa e " & _
                    " ON e.idempresa=es.idempresaSel " & _
                    " Where e.idEmpresa=@idEmpresa "


        Dim tbl As New DsEmpresaAuditoria
        Dim ds As New DataSet
        Dim parametros(0) As CmdParameter

        parametros(0) = New CmdParameter("@idempresa", idEmpresa)
        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblEmpresaAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Like ConsultarTrabajosAuditoriaseleccionadosparaplan, but the prioritisation join is tied to
    ''' the company as well as the year. The audit type is required, since 0 is sent as a value and
    ''' not as DBNull. It also reports whether each job is in the final selection table.
    ''' </summary>
    Public Function ConsultarTrabajosparaestimacion(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal annofiscal As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarTrabajosparaestimacion
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        ' The LEFT OUTER JOIN to TrabajoAuditoriaSeleccionado ts keeps prioritised jobs that were
        ' never finally selected. ISNULL then gives trabajoSeleccionado 0 for them and the job id
        ' for selected ones. For example, a prioritised job 12 without a ts row for the year
        ' yields trabajoseleccionplan 12 and trabajoSeleccionado 0.
        consulta = "  SELECT TrabajoAuditoria.idTrabajoAuditoria, TrabajoAuditoria.NombreTrabajoAuditoria, " &
                   "   TrabajoAuditoria.idTipoAuditoria, ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa,0) as idEmpresa, " &
                   "  TrabajoAuditoria.DetalleTrabajoAuditoria, TrabajoAuditoria.idProcesoEmpresa,   " &
                   "   TrabajoAuditoriaSeleccionadoparaPriorizar.AnnoFiscal,  " &
                   "  ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria,0) as trabajoseleccionplan  " &
                   "  ,ISNULL(ts.idTrabajoAuditoria,0) as trabajoSeleccionado           " &
                   "  FROM TrabajoAuditoria " &
                   "  RIGHT JOIN TrabajoAuditoriaSeleccionadoparaPriorizar  " &
                   "   ON TrabajoAuditoria.idTrabajoAuditoria=TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria  " &
                   "  AND TrabajoAuditoriaSeleccionadoparaPriorizar.annoFiscal=@annofiscal  and TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa=@idEmpresa " &
                   " LEFT OUTER JOIN TrabajoAuditoriaSeleccionado ts  " &
                   " ON TrabajoAuditoriaSeleccionadoparaPriorizar.idtrabajoAuditoria=ts.idtrabajoAuditoria  " &
                   "  AND ts.annoFiscal=@annofiscal  " &
                   "  AND ts.idEmpresa=@idempresa  " &
                   "   WHERE TrabajoAuditoria.idTipoAuditoria = @idTipoAuditoria  " &
                   "  AND TrabajoAuditoria.idEmpresa = @idEmpresa "


        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim Parametros(2) As CmdParameter

        Parametros(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        Parametros(1) = New CmdParameter("@idempresa", idEmpresa)
        Parametros(2) = New CmdParameter("@annoFiscal", annofiscal)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, Parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function

    ''' <summary>
    ''' Returns the jobs of one type and company that have a prioritisation row for the year under
    ''' the same company as the job. The WHERE clause on TrabajoAuditoria drops the RIGHT JOIN's
    ''' unmatched selection rows, so only selected jobs come back.
    ''' </summary>
    Public Function ConsultarTrabajosparamatriz(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarTrabajosparamatriz
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String


        consulta = " SELECT TrabajoAuditoria.idTrabajoAuditoria, TrabajoAuditoria.NombreTrabajoAuditoria, " & _
       "TrabajoAuditoria.idTipoAuditoria, ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa,0) as idEmpresa, " & _
       " TrabajoAuditoria.DetalleTrabajoAuditoria, TrabajoAuditoria.idProcesoEmpresa,   TrabajoAuditoriaSeleccionadoparaPriorizar.AnnoFiscal, " & _
       "ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria,0) as trabajoseleccionplan " &
            "FROM TrabajoAuditoria " & _
            "RIGHT JOIN TrabajoAuditoriaSeleccionadoparaPriorizar " & _
            " ON TrabajoAuditoria.idTrabajoAuditoria=TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria AND TrabajoAuditoriaSeleccionadoparaPriorizar.annoFiscal=@annofiscal " & _
            " AND TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa = TrabajoAuditoria.idEmpresa" & _
       " WHERE TrabajoAuditoria.idTipoAuditoria = @idTipoAuditoria " & _
       "AND TrabajoAuditoria.idEmpresa = @idEmpresa "

        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(2) As CmdParameter

        parametros(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        parametros(1) = New CmdParameter("@idEmpresa", idEmpresa)
        parametros(2) = New CmdParameter("@AnnoFiscal", AnnoFiscal)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function

    ''' <summary>
    ''' Uses the same SQL as ConsultarTrabajosparamatriz except for a LEFT JOIN. Every job of the
    ''' type and company is returned, and trabajoseleccionplan is the job id when it was prioritised
    ''' for the year and 0 when it was not. AnnoFiscal is then NULL for unselected jobs.
    ''' </summary>
    Public Function ConsultarTrabajosAuditoriaPoridTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaPoridTipoAuditoria
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String


        consulta = " SELECT TrabajoAuditoria.idTrabajoAuditoria, TrabajoAuditoria.NombreTrabajoAuditoria, " & _
       "TrabajoAuditoria.idTipoAuditoria, ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa,0) as idEmpresa, " & _
       " TrabajoAuditoria.DetalleTrabajoAuditoria, TrabajoAuditoria.idProcesoEmpresa,   TrabajoAuditoriaSeleccionadoparaPriorizar.AnnoFiscal, " & _
       "ISNULL(TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria,0) as trabajoseleccionplan " & _
            "FROM TrabajoAuditoria " & _
            "LEFT JOIN TrabajoAuditoriaSeleccionadoparaPriorizar " & _
            " ON TrabajoAuditoria.idTrabajoAuditoria=TrabajoAuditoriaSeleccionadoparaPriorizar.idTrabajoAuditoria AND TrabajoAuditoriaSeleccionadoparaPriorizar.annoFiscal=@annofiscal " & _
            " AND TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa = TrabajoAuditoria.idEmpresa" & _
       " WHERE TrabajoAuditoria.idTipoAuditoria = @idTipoAuditoria " & _
       "AND TrabajoAuditoria.idEmpresa = @idEmpresa "

        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(2) As CmdParameter

        parametros(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        parametros(1) = New CmdParameter("@idEmpresa", idEmpresa)
        parametros(2) = New CmdParameter("@AnnoFiscal", AnnoFiscal)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function

    ''' <summary>
    ''' Loads one job by id. A missing idProcesoEmpresa is returned as 0, so the typed row's process
    ''' column is not left as DBNull. An unknown id yields an empty table.
    ''' </summary>
    Public Function CargarTrabajo(ByVal idTrabajoAuditoria As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.CargarTrabajo
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        consulta = "select idTrabajoAuditoria,nombretrabajoauditoria,idTipoAuditoria,idempresa,detalletrabajoAuditoria,isNull(idProcesoEmpresa,0) as idProcesoEmpresa    " & _
            "from TrabajoAuditoria " & _
            " where idTrabajoAuditoria = @idTrabajo "

        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(0) As CmdParameter

        parametros(0) = New CmdParameter("@idTrabajo", idTrabajoAuditoria)
        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)

        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function

    ''' <summary>
    ''' Returns the jobs of one audit type that have risk-factor answers recorded for the company
    ''' and fiscal year. For each one, trabajoSeleccionado is its id when it is in
    ''' TrabajoAuditoriaSeleccionado for that company and year, and 0 otherwise.
    ''' </summary>
    Public Function ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(ByVal TipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String


        ' The IN subquery only decides which job ids qualify; its pesoFactor and
        ' PuntajeMaximoPosible columns are not returned. puntajeobtenido sums answer weights per
        ' factor and job for the company and year, and it is left-joined to the factors of the
        ' type. A job id from it that is NULL joins no TrabajoAuditoria row and then fails
        ' ta.idTipoAuditoria = @tipoAuditoria. As a result, only jobs with at least one answer to
        ' a factor of that type pass. For example, ponderacionFactor 30 and puntajeRta 7 give
        ' pesoFactor 2.10 inside the subquery.
        consulta = "SELECT t.idTrabajoAuditoria,t.nombretrabajoAuditoria,isnull(ts.idTrabajoAuditoria,0) as trabajoSeleccionado " & _
            "FROM TrabajoAuditoria t  " & _
            "left outer join TrabajoAuditoriaSeleccionado ts  " & _
            "on t.idtrabajoAuditoria=ts.idtrabajoAuditoria " & _
            "AND ts.annoFiscal=@annofiscal AND ts.idEmpresa=@idEmpresa " & _
            "Where t.idTipoAuditoria= @tipoAuditoria " & _
            "and  t.idtrabajoAuditoria in ( " & _
            " Select ta.idTrabajoAuditoria " & _
            " from trabajoAuditoria ta " & _
            " right join ( " & _
            " SELECT puntajeobtenido.idTrabajoAuditoria,f.idFactorRiesgo,f.descripcionFactor,ponderacionFactor,   " & _
            " pmp.PuntajeMaximoPosible, isnull(puntajeobtenido.puntajerta, 0) as puntajeRta ,  " & _
            " CONVERT(decimal(18, 2), ( ponderacionFactor * isnull(puntajeobtenido.puntajerta, 0)  ) / 100.0 ) as pesoFactor " & _
            " FROM FactorRiesgoTipoAuditoria rf " & _
            " JOIN FactorRiesgo f ON f.idFactorRiesgo = rf.idFactorRiesgo " & _
            " inner join (" & _
            " SELECT idFactorRiesgo, MAX(pesoRespuesta) as PuntajeMaximoPosible       " & _
            "FROM RespuestaFactor        " & _
            "group by idFactorRiesgo) as pmp " & vbTab & vbTab & _
            "on pmp.idFactorRiesgo = rf.idFactorRiesgo " & vbTab & _
            "left join (SELECT idFactorRiesgoProceso ,idTrabajoAuditoria, " & vbTab & vbTab & _
            "sum(pesoRespuesta) as puntajerta        " & _
            "FROM RespuestaFactorRiesgoTrabajoAud   " & _
            "inner join RespuestaFactor on RespuestaFactor.idRespuestaFactor = RespuestaFactorRiesgoTrabajoAud.idRespuestaFactor " & _
            "AND RespuestaFactorRiesgoTrabajoAud.idEmpresa=@idEmpresa AND RespuestaFactorRiesgoTrabajoAud.annofiscal= @annofiscal        " & _
            "group by idFactorRiesgoProceso,idTrabajoAuditoria " & _
            " ) as puntajeobtenido " & _
            " on puntajeobtenido.idFactorRiesgoProceso = rf.idFactorRiesgo " & _
            " WHERE rf.idTipoAuditoria = @tipoAuditoria " & _
            " ) as peso on peso.idTrabajoAuditoria = ta.idTrabajoAuditoria " & _
            " where ta.idTipoAuditoria = @tipoAuditoria" & _
            " group by nombreTrabajoAuditoriA,ta.idtrabajoAuditoria " & _
            ") "

        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(2) As CmdParameter

        ' @tipoAuditoria appears three times in the SQL, but a single named parameter serves every
        ' occurrence. The same holds for @idEmpresa and @annofiscal.
        parametros(0) = New CmdParameter("@tipoAuditoria", TipoAuditoria)
        parametros(1) = New CmdParameter("@idEmpresa", idEmpresa)
        parametros(2) = New CmdParameter("@annofiscal", annoFiscal)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Lists the finally selected jobs of one company and fiscal year with their names, one row per
    ''' selection row. A job selected twice for the same year would appear twice.
    ''' </summary>
    Public Function ConsultartrabajosSeleccionados(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultartrabajosSeleccionados
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        consulta = " SELECT ts.idTrabajoAuditoria,t.NombreTrabajoAuditoria" & _
                   " FROM trabajoAuditoriaSeleccionado ts " & _
                   " INNER JOIN trabajoAuditoria t " & _
                   " ON t.idTrabajoAuditoria=ts.idTrabajoAuditoria " & _
                   " AND ts.annoFiscal=@annoFiscal " & _
                   " AND ts.idEmpresa=@idempresa "
        ''se hizo un cambio en la consulta, se agregó el id de la tabla intermedia
        ''para si se requiere acceder directamente tener el id a mano
        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(1) As CmdParameter
        parametros(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parametros(1) = New CmdParameter("@annoFiscal", annoFiscal)


        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function
    ''' <summary>
    ''' Loads one job with every column of TrabajoAuditoria. Columns not defined in
    ''' TblTrabajosAuditoria are added to it by Merge, instead of being discarded.
    ''' </summary>
    Public Function ConsultartrabajosporIdTrabajo(ByVal idTrabajoAuditoria As Integer) As DsTrabajosAuditoria Implements IaudDaoTrabajoAuditoria.ConsultartrabajosporIdTrabajo
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consulta As String

        consulta = "SELECT * FROM TrabajoAuditoria Where idTrabajoAuditoria= @idTrabajoAuditoria "
        Dim tbl As New DsTrabajosAuditoria
        Dim ds As New DataSet
        Dim parametros(0) As CmdParameter
        parametros(0) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, parametros)
        tbl.TblTrabajosAuditoria.Merge(ds.Tables(0))

        Return tbl
    End Function

    ''' <summary>
    ''' Builds a report DataSet of the jobs prioritised for a company and year, with the audit-type
    ''' description and the process description. The process description is '' when the job has no
    ''' process. Selection rows for other years or companies get no job from the LEFT JOIN and are
    ''' then removed by the INNER JOIN to TipoAuditoria and the WHERE on TrabajoAuditoria.idEmpresa.
    ''' The DataSet is returned as filled, without a typed wrapper.
    ''' </summary>
    Public Function ReporteTabajoAuditoria(ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DataSet Implements IaudDaoTrabajoAuditoria.ReporteTabajoAuditoria
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consulta As String = _
            "SELECT TipoAuditoria.descripcionAuditoria, TrabajoAuditoria.*, isnull(ProcesoEmpresa.descripcionProceso,'') as " & _
            " descripcionProceso FROM TrabajoAuditoriaseleccionadoparapriorizar LEFT JOIN" & _
            " TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria = TrabajoAuditoriaseleccionadoparapriorizar.idTrabajoAuditoria" & _
            " AND TrabajoAuditoriaseleccionadoparapriorizar.annofiscal=@annoFiscal" & _
            " AND  TrabajoAuditoriaseleccionadoparapriorizar.idEmpresa = @idEmpresa" & _
            " INNER JOIN TipoAuditoria ON TrabajoAuditoria.idTipoAuditoria = TipoAuditoria.idTipoAuditoria" & _
            " LEFT JOIN ProcesoEmpresa ON TrabajoAuditoria.idProcesoEmpresa = ProcesoEmpresa.idProcesoEmpresa" & _
            " WHERE TrabajoAuditoria.idEmpresa = @idEmpresa "


        Dim ds As New DataSet
        Dim parameterArray(1) As CmdParameter

        parameterArray(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameterArray(1) = New CmdParameter("@AnnoFiscal", AnnoFiscal)
        bd.ExecuteQuery(ds, consulta, CommandType.Text, parameterArray)

        Return ds
    End Function

    ''' <summary>
    ''' Returns the finished (terminado = 1) selected jobs of a company for the latest fiscal year
    ''' in which it has any finished selection. The subquery picks MAX(annoFiscal), so finished rows
    ''' from earlier years are left out. For example, finished selections in years 7 and 8 return
    ''' only the year-8 jobs. iniciada is 1 when an INT_AuditoriaEstudio row exists for the job and
    ''' that year, and 0 otherwise.
    ''' </summary>
    Public Function ConsultaAuditoriaVigente(ByVal idEmpresa As Integer) As DataSet Implements IaudDaoTrabajoAuditoria.ConsultaAuditoriaVigente
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consulta As String = _
            "SELECT TrabajoAuditoria.*, TrabajoAuditoriaSeleccionado.annoFiscal, TipoAuditoria.idTipoEstudio," & _
            " TipoAuditoria.proceso, CASE WHEN INT_AuditoriaEstudio.idEstudio" & _
            " IS NULL THEN 0 ELSE 1 END AS iniciada FROM TrabajoAuditoria INNER JOIN" & _
            " TrabajoAuditoriaSeleccionado ON TrabajoAuditoriaSeleccionado.idTrabajoAuditoria" & _
            " = TrabajoAuditoria.idTrabajoAuditoria AND TrabajoAuditoriaSeleccionado.idEmpresa" & _
            " = TrabajoAuditoria.idEmpresa INNER JOIN TipoAuditoria ON" & _
            " TipoAuditoria.idTipoAuditoria = TrabajoAuditoria.idTipoAuditoria LEFT JOIN" & _
            " INT_AuditoriaEstudio ON INT_AuditoriaEstudio.idTrabajo =" & _
            " TrabajoAuditoria.idTrabajoAuditoria AND INT_AuditoriaEstudio.annoFiscal =" & _
            " TrabajoAuditoriaSeleccionado.annoFiscal WHERE TrabajoAuditoria.idEmpresa =" & _
            " @idEmpresa AND TrabajoAuditoriaSeleccionado.terminado = 1 AND" & _
            " TrabajoAuditoriaSeleccionado.annoFiscal = (SELECT MAX(annoFiscal) FROM" & _
            " TrabajoAuditoriaSeleccionado WHERE idEmpresa = @idEmpresa AND terminado = 1)"

        Dim ds As New DataSet
        Dim parameterArray(0) As CmdParameter

        parameterArray(0) = New CmdParameter("@idEmpresa", idEmpresa)
        bd.ExecuteQuery(ds, consulta, CommandType.Text, parameterArray)

        Return ds
    End Function

    ''' <summary>
    ''' Report of the finally selected jobs for a company and year, with the audit-type and process
    ''' descriptions. Unlike ReporteTabajoAuditoria, descripcionProceso is not wrapped in isnull, so
    ''' it is DBNull for jobs without a process. The selection table is filtered only by year, while
    ''' the company filter applies to the job's own idEmpresa.
    ''' </summary>
    Public Function ReporteTrabajoSeleccionado(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DataSet Implements IaudDaoTrabajoAuditoria.ReporteTrabajoSeleccionado
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consulta As String = _
        "SELECT TipoAuditoria.descripcionAuditoria, TrabajoAuditoria.*, ProcesoEmpresa.descripcionProceso, " & _
        " TrabajoAuditoriaSeleccionado.annoFiscal FROM TrabajoAuditoria RIGHT JOIN" & _
        " TrabajoAuditoriaSeleccionado ON TrabajoAuditoriaSeleccionado.idTrabajoAuditoria=TrabajoAuditoria.idTrabajoAuditoria INNER JOIN TipoAuditoria ON TrabajoAuditoria.idTipoAuditoria = TipoAuditoria.idTipoAuditoria LEFT JOIN" & _
        " ProcesoEmpresa ON TrabajoAuditoria.idProcesoEmpresa = ProcesoEmpresa.idProcesoEmpresa" & _
        " WHERE TrabajoAuditoria.idEmpresa = @idEmpresa AND TrabajoAuditoriaSeleccionado.annoFiscal = @annoFiscal "

        Dim ds As New DataSet
        Dim parameterArray(1) As CmdParameter

        parameterArray(0) = New CmdParameter("@idEmpresa", idEmpresa)
        parameterArray(1) = New CmdParameter("@annoFiscal", annoFiscal)

        bd.ExecuteQuery(ds, consulta, CommandType.Text, parameterArray)

        Return ds
    End Function

End Class
End Namespace
