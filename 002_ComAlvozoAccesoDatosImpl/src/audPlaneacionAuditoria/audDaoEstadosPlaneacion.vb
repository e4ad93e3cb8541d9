' Data access for the annual audit-planning workflow, with parallel "internas" methods keyed by
' audit type and "externas" methods keyed by sector. Every method gets an IDataBase from
' LocalizadorAccesoDatos, builds a parameterized SQL text command and runs it. Read methods return
' the DataSet they filled, and write methods return an integer that is -1 when any exception
' occurs. The class keeps no state between calls. The Insertar methods seed the per-menu rows that
' the Existencia and Maximopaso queries read, and the Cerrar methods set the terminado flag that
' the EstadoDeplan queries read.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

#End Region

Namespace audPlaneacionAuditoria

''' <summary>
''' Has no fields, so any instance behaves the same. Each call gets a fresh connection object from
''' the locator, and calls may come in any order except where one method reads rows another writes.
''' </summary>
Public Class audDaoEstadosPlaneacion

    ''' <summary>
    ''' Returns risk factors linked to the given audit type that have no answer at all in
    ''' respuestafactor.
    ''' </summary>
    Public Function ConsultarFactordeRiesgosinRespuestasInternas(ByVal idTipoAuditoria As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The NOT IN subquery checks respuestafactor as a whole, not only this audit type, so one
        ' answer anywhere excludes the factor. If that subquery ever yields a NULL idFactorRiesgo,
        ' NOT IN matches no row and the result is empty.
        Dim sql As String = "" _
                            & "  SELECT *" _
                            & "  FROM factorRiesgo " _
                            & "  WHERE idFactorRiesgo not in " _
                            & "  ( " _
                            & "  SELECT DISTINCT idFactorRiesgo " _
                            & "  FROM respuestafactor  " _
                            & "  ) and idFactorriesgo in " _
                            & "  ( " _
                            & "  SELECT idFactorRiesgo " _
                            & "  FROM factorRiesgoTipoAuditoriaClase " _
                            & "  where idTipoAuditoria= @idTipoAuditoria " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(0) As CmdParameter
        ' The name must match the @idTipoAuditoria placeholder in the SQL text. The integer is
        ' bound as a parameter and is never concatenated into the query.
        params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function

    ''' <summary>
    ''' The sector twin of the method above. It has the same no-answer filter, but the candidate
    ''' factors come from factorRiesgoSectorClase for idSector.
    ''' </summary>
    Public Function ConsultarFactordeRiesgosinRespuestasExternas(ByVal idSector As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' For example, if factors 7 and 9 are linked to the sector and only 9 has a
        ' respuestafactor row, the DataSet holds the full factorRiesgo row for 7 only.
        Dim sql As String = "" _
                            & "  SELECT *" _
                            & "  FROM factorRiesgo " _
                            & "  WHERE idFactorRiesgo not in " _
                            & "  ( " _
                            & "  SELECT DISTINCT idFactorRiesgo " _
                            & "  FROM respuestafactor  " _
                            & "  ) and idFactorriesgo in " _
                            & "  ( " _
                            & "  SELECT idFactorRiesgo " _
                            & "  FROM factorRiesgoSectorClase " _
                            & "  where idSector= @idSector " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idSector", idSector)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Returns one row per factorRiesgoSector entry for the factor. An empty table means the factor
    ''' is not tied to any sector row, so a caller can test the row count.
    ''' </summary>
    Public Function ConsultarFactordeRiesgoAsociadoconimpacto(ByVal idFactorRiesgo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & "  SELECT idfactorRiesgo " _
                            & "  FROM factorRiesgoSector" _
                            & " Where idFactorRiesgo=@idFactorriesgo"
        Dim ds As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idFactorriesgo", idFactorRiesgo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' The internal counterpart. It counts links in factorRiesgoTipoAuditoria instead of
    ''' factorRiesgoSector and returns one idfactorRiesgo row per link.
    ''' </summary>
    Public Function ConsultarFactordeRiesgoAsociadoconimpactointernas(ByVal idFactorRiesgo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & "  SELECT idfactorRiesgo " _
                            & "  FROM factorRiesgoTipoAuditoria" _
                            & " Where idFactorRiesgo=@idFactorriesgo"
        Dim ds As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idFactorriesgo", idFactorRiesgo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Looks up whether a risk category is used through FactorRiesgoCategoria for a given fiscal
    ''' year and auditing company.
    ''' </summary>
    Public Function ConsultarCategoriasdeRiesgoAsociadoconimpacto(ByVal idCategoriaRiesgo As Integer, _
                                                                  ByVal annofiscal As Integer, _
                                                                  ByVal idEmpresaAuditora As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The WHERE clause tests m.annoFiscal and m.idempresa, so factor rows with no matching
        ' modelocategoria are dropped and the left join behaves as an inner join. DISTINCT
        ' collapses the many factor rows that share a category.
        Dim sql As String = "" _
                            & "  select distinct m.idCategoriaRiesgo " _
                            & " from FactorRiesgoCategoria f " _
                            & " left  join modelocategoria m on m.idmodelocategoria=f.idModeloCategoria " _
                            & " where idCategoriaRiesgo=@idCategoriaRiesgo " _
                            & " and  m.annoFiscal = @annoFiscal " _
                            & " and m.idempresa= @idEmpresa"
        Dim ds As New DataSet()
        ' Dim params(2) gives three slots, because VB array bounds are upper indexes. One slot is
        ' needed per placeholder, so adding a placeholder means raising the bound.
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
        params(1) = New CmdParameter("@annoFiscal", annofiscal)
        params(2) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Same lookup as the previous method, but against FactorRiesgoCategoriainternas. The year and
    ''' company filters still apply through the joined modelocategoria row.
    ''' </summary>
    Public Function ConsultarCategoriasdeRiesgoAsociadoconimpactointernas(ByVal idCategoriaRiesgo As Integer, _
                                                                 ByVal annofiscal As Integer, _
                                                                 ByVal idEmpresaAuditora As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & "  select distinct m.idCategoriaRiesgo " _
                            & " from FactorRiesgoCategoriainternas f " _
                            & " left  join modelocategoria m on m.idmodelocategoria=f.idModeloCategoria " _
                            & " where idCategoriaRiesgo=@idCategoriaRiesgo " _
                            & " and  m.annoFiscal = @annoFiscal " _
                            & " and m.idempresa= @idEmpresa"
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
        params(1) = New CmdParameter("@annoFiscal", annofiscal)
        params(2) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Lists each answer of the factor that is already recorded in RespuestaFactorRiesgoEntidadAud.
    ''' </summary>
    Public Function ConsultarRespuestasquenoestanencuestionariosexternas(ByVal idFactorRiesgo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The WHERE keeps only rows whose left join to rta matched. As a result, ISNULL never
        ' falls back to 0 here and enrespuesta equals the answer id. The extra join to
        ' FactorRiesgoEntidadAuditada adds no columns and can repeat rows, which DISTINCT removes.
        Dim sql As String = "" _
                            & "  select distinct f.idFactorriesgo,r.idRespuestafactor,isnull(Rta.idRespuestaFactor,0) as enrespuesta " _
                            & "  from factorRiesgo f " _
                            & "  inner join respuestafactor r on f.idfactorriesgo=r.idFactorRiesgo " _
                            & "  left join RespuestaFactorRiesgoEntidadAud rta on r.idrespuestafactor=rta.idRespuestaFactor  " _
                            & "  left join FactorRiesgoEntidadAuditada fa on fa.idFactorriesgo=f.idFactorriesgo " _
                            & "  where Rta.idRespuestaFactor Is Not null " _
                            & "  and f.idFactorriesgo=@idFactorRiesgo"
        Dim ds As New DataSet()

        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idFactorriesgo", idFactorRiesgo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Internal counterpart that checks answers against RespuestaFactorRiesgoTrabajoAud.
    ''' </summary>
    Public Function ConsultarRespuestasquenoestanencuestionariosinternas(ByVal idFactorRiesgo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The join also requires rta.idFactorriesgoproceso to equal the factor, so an answer
        ' recorded under a different factor does not count. As above, the IS NOT NULL filter
        ' leaves only matched answers.
        Dim sql As String = "" _
                            & "  select distinct f.idFactorriesgo,r.idRespuestafactor,isnull(Rta.idRespuestaFactor,0) as enrespuesta " _
                            & "  from factorRiesgo f " _
                            & "  inner join respuestafactor r on f.idfactorriesgo=r.idFactorRiesgo " _
                            & "  left join RespuestaFactorRiesgoTrabajoAud rta on r.idrespuestafactor=rta.idRespuestaFactor  " _
                            & "  and r.idFactorriesgo=rta.idFactorriesgoproceso " _
                            & "  where Rta.idRespuestaFactor Is Not null " _
                            & "  and f.idFactorriesgo=@idFactorRiesgo"
        Dim ds As New DataSet()

        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idFactorriesgo", idFactorRiesgo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds


    End Function
    ''' <summary>
    ''' Returns model categories of the company, year and planning module that no factor uses in
    ''' factorRiesgoCategoria for that company and year, regardless of sector.
    ''' </summary>
    Public Function Consultarcategoriassinimpactoexternasuno(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal modulo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The outer query filters on idEmpresa, while the subquery filters on idEmpresaAuditora.
        ' The same @idEmpresa value feeds both columns.
        Dim sql As String = "" _
                            & " select idModeloCategoria from modelocategoria where idEmpresa= @idEmpresa" _
                            & " and annofiscal=@annofiscal and idModuloplaneacion= @modulo " _
                            & " and idModeloCategoria not in( " _
                            & " select distinct idModeloCategoria from factorRiesgoCategoria " _
                            & "where idEmpresaAuditora= @idEmpresa and annofiscal=@annofiscal  " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@modulo", modulo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    
    Public Function Consultarcategoriassinimpactoexternas(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal modulo As Integer, ByVal idSector As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' For example, say category 4 has factor rows only for sector 2. Called with sector 5,
        ' category 4 is returned, while the method without a sector parameter would exclude it.
        Dim sql As String = "" _
                            & " select idModeloCategoria from modelocategoria where idEmpresa= @idEmpresa" _
                            & " and annofiscal=@annofiscal and idModuloplaneacion= @modulo " _
                            & " and idModeloCategoria not in( " _
                            & " select distinct idModeloCategoria from factorRiesgoCategoria " _
                            & "where idEmpresaAuditora= @idEmpresa and annofiscal=@annofiscal and idSector=@idsector " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(3) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@modulo", modulo)
        params(3) = New CmdParameter("@idSector", idSector)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Internal variant of the year-wide check, against factorRiesgoCategoriainternas, which
    ''' filters by idEmpresa rather than idEmpresaAuditora.
    ''' </summary>
    Public Function Consultarcategoriassinimpactointernasuno(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal modulo As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " select idModeloCategoria from modelocategoria where idEmpresa= @idEmpresa" _
                            & " and annofiscal=@annofiscal and idModuloplaneacion= @modulo " _
                            & " and idModeloCategoria not in( " _
                            & " select distinct idModeloCategoria from factorRiesgoCategoriainternas " _
                            & "where idEmpresa= @idEmpresa and annofiscal=@annofiscal  " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@modulo", modulo)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Internal variant limited to one audit type. A category weighted only under another audit
    ''' type still counts as unused for this one.
    ''' </summary>
    Public Function Consultarcategoriassinimpactointernas(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal modulo As Integer, ByVal idTipoAuditoria As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " select idModeloCategoria from modelocategoria where idEmpresa= @idEmpresa" _
                            & " and annofiscal=@annofiscal and idModuloplaneacion= @modulo " _
                            & " and idModeloCategoria not in( " _
                            & " select distinct idModeloCategoria from factorRiesgoCategoriainternas " _
                            & "where idEmpresa= @idEmpresa and annofiscal=@annofiscal and idTipoAuditoria=@idTipoAuditoria " _
                            & "  ) "
        Dim ds As New DataSet()
        Dim params(3) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@modulo", modulo)
        params(3) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns the ids of factors assigned to the sector for the year and company that have no row
    ''' yet in FactorRiesgoCategoria for the same triple. It yields ids, not a numeric sum.
    ''' </summary>
    Public Function Consultarlasumadeponderacionporsector(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idSector As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The subquery repeats all three filters. A factor already weighted in another sector or
        ' year therefore still appears. An empty table means every assigned factor has a category
        ' row.
        Dim sql As String = "" _
                            & " Select idFactorRiesgo " _
                            & " from dbo.FactorRiesgoSector " _
                            & " where annoFiscal = @annoFiscal " _
                            & " and idSector= @idSector" _
                            & " and idEmpresa= @idEmpresa" _
                            & " and idFactorRiesgo not in( " _
                            & " select distinct idFactorriesgo" _
                            & " from FactorRiesgoCategoria " _
                            & " where annoFiscal = @annoFiscal" _
                            & " and idSector= @idSector" _
                            & " and idEmpresaAuditora= @idEmpresa" _
                            & " ) "
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@idSector", idSector)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Internal counterpart keyed by audit type. It compares FactorRiesgoTipoAuditoria against
    ''' FactorRiesgoCategoriaInternas with the same year, type and company filters on both sides.
    ''' </summary>
    Public Function ConsultarlasumadeponderacionporTipoAuditoria(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idTipoAuditoria As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " Select idFactorRiesgo " _
                            & " from dbo.FactorRiesgoTipoAuditoria " _
                            & " where annoFiscal = @annoFiscal " _
                            & " and idTipoAuditoria= @idTipoAuditoria" _
                            & " and idEmpresa= @idEmpresa" _
                            & " and idFactorRiesgo not in( " _
                            & " select distinct idFactorriesgo" _
                            & " from FactorRiesgoCategoriaInternas " _
                            & " where annoFiscal = @annoFiscal" _
                            & " and idTipoAuditoria= @idTipoAuditoria" _
                            & " and idEmpresa= @idEmpresa" _
                            & " ) "
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Finds the highest idMenu marked 'T' in the internal planning-state rows for the company and
    ''' year.
    ''' </summary>
    Public Function ConsultarMaximopasoTerminadointernas(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' An aggregate with no GROUP BY always returns exactly one row. When no step has 'T',
        ' maximo is DBNull rather than an empty table, so callers must test for DBNull instead of
        ' for a row count.
        Dim sql As String = "" _
                            & " SELECT max(idMenu) as maximo " _
                            & " FROM MenuEstadosPlaneacionAnualInternas " _
                            & " WHERE estado='T' " _
                            & " AND idEmpresa=@idEmpresa " _
                            & " AND annoFiscal=@annoFiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' External counterpart reading MenuEstadosPlaneacionAnualExternas. It has the same one-row
    ''' result, with DBNull when no step is finished.
    ''' </summary>
    Public Function ConsultarMaximopasoTerminadoexternas(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT max(idMenu) as maximo " _
                            & " FROM MenuEstadosPlaneacionAnualExternas " _
                            & " WHERE estado='T' " _
                            & " AND idEmpresa=@idEmpresa " _
                            & " AND annoFiscal=@annoFiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns the HistoricoNivelSeguridad ids for the auditing company.
    ''' </summary>
    Public Function ConsultarHistorico(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The value passed as annoFiscal is compared with idPlanAnualAuditoria, so callers must
        ' pass whatever number that column holds.
        Dim sql As String = "" _
                            & " SELECT idHistoricoNivelSeguridad " _
                            & " FROM HistoricoNivelSeguridad " _
                            & " WHERE  idPlanAnualAuditoria=@annoFiscal  " _
                            & " AND idEmpresaAuditora=@idEmpresa"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Counts follow-up rows for the year and company.
    ''' </summary>
    Public Function ConsultarSihayseguimientos(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' COUNT without GROUP BY returns one row even with no matches, so numeroseguimientos is 0,
        ' never missing.
        Dim sql As String = "" _
                            & " SELECT COUNT(idSeguimiento) AS numeroseguimientos " _
                            & " FROM seguimientoEmpresas" _
                            & " WHERE  annofiscal=@annoFiscal " _
                            & " AND idEmpresaAuditora=@idEmpresa"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Pairs each company selected in the annual program with a matching TrabajoAudCandidato
    ''' company, if one exists.
    ''' </summary>
    Public Function ConsultarSiEmpresasTienenProgramacion(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The left join matches on company, year and selected company. Where no candidate job
        ' exists, idempresaauditada is DBNull, which is how a selected company without programming
        ' shows up.
        Dim sql As String = "" _
                            & " SELECT distinct EmpresasSeleccionadasPlanAnualPrograma.idempresaSel,TrabajoAudCandidato.idempresaauditada" _
                            & " FROM EmpresasSeleccionadasPlanAnualPrograma" _
                            & " left join TrabajoAudCandidato on EmpresasSeleccionadasPlanAnualPrograma.idempresa=TrabajoAudCandidato.idEmpresaAuditora " _
                            & " and EmpresasSeleccionadasPlanAnualPrograma.annoFiscal=TrabajoAudCandidato.annoFiscal" _
                            & " and EmpresasSeleccionadasPlanAnualPrograma.idempresasel=TrabajoAudCandidato.idEmpresaAuditada" _
                            & " WHERE idEmpresa = @idEmpresa" _
                            & " And EmpresasSeleccionadasPlanAnualPrograma.annoFiscal=@annoFiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Lists each audit type selected for prioritizing, paired with the type again if it has
    ''' weighting rows in FactorRiesgoCategoriaInternas, or 0 if not.
    ''' </summary>
    Public Function ConsultarSiTipoAuditoriaEstaConPonderacion(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The company and year filters for the weighting table sit in the ON clause. If they were
        ' in WHERE, unmatched types would be dropped instead of getting 0. For example, with types
        ' 3 and 5 selected and only 3 weighted, the result is (3,3) and (5,0).
        Dim sql As String = "" _
                            & " SELECT DISTINCT TrabajoAuditoriaSeleccionadoparaPriorizar.idTipoAuditoria,ISNULL(FactorRiesgoCategoriaInternas.idTipoAuditoria,0) as idTipoAuditoriaConValores  " _
                            & " FROM TrabajoAuditoriaSeleccionadoparaPriorizar " _
                            & " LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idEmpresa=@idempresa  " _
                            & " AND FactorRiesgoCategoriaInternas.annoFiscal=@annoFiscal and  " _
                            & " TrabajoAuditoriaSeleccionadoparaPriorizar.idTipoAuditoria = FactorRiesgoCategoriaInternas.idTipoAuditoria " _
                            & " WHERE TrabajoAuditoriaSeleccionadoparaPriorizar.annofiscal=@annofiscal " _
                            & " and TrabajoAuditoriaSeleccionadoparaPriorizar.idEmpresa=@idempresa " _
                            & " "
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Sector version of the previous check. It pairs each sector of the selected companies with
    ''' itself when FactorRiesgoCategoria has rows for it, or with 0 otherwise.
    ''' </summary>
    Public Function ConsultarSiSectoresEstanConPonderacion(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT DISTINCT EmpresasSeleccionadasPlanAnual.idSector,ISNULL(FactorRiesgoCategoria.idSector,0) as idSectorConValores " _
                            & " FROM EmpresasSeleccionadasPlanAnual " _
                           & " LEFT JOIN FactorRiesgoCategoria ON FactorRiesgoCategoria.idEmpresaAuditora=@idempresa " _
                           & " AND FactorRiesgoCategoria.annoFiscal=@annoFiscal and  EmpresasSeleccionadasPlanAnual.idSector = FactorRiesgoCategoria.idSector " _
                           & " WHERE EmpresasSeleccionadasPlanAnual.annofiscal=@annofiscal " _
                           & " and EmpresasSeleccionadasPlanAnual.idEmpresa=@idempresa  " _
                           & " "
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns every internal planning-state row of the company and year, so an empty table shows
    ''' the states were never seeded.
    ''' </summary>
    Public Function ConsultarExistenciadeEstadosenPlaneacionanualInterna(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT idMenu,idEmpresa,annofiscal,Estado " _
                            & " FROM MenuEstadosPlaneacionAnualInternas " _
                            & " WHERE idEmpresa=@idEmpresa" _
                            & " AND annoFiscal=@annofiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        ' A zero year is sent as DBNull. An equality test against NULL matches no row under the
        ' usual ANSI null rules, so zero yields an empty table.
        If annoFiscal = 0 Then
            params(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        End If
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' External counterpart of the state lookup, reading MenuEstadosPlaneacionAnualExternas.
    ''' </summary>
    Public Function ConsultarExistenciadeEstadosenPlaneacionanualExterna(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT idMenu,idEmpresa,annofiscal,Estado " _
                            & " FROM MenuEstadosPlaneacionAnualExternas" _
                            & " WHERE idEmpresa=@idEmpresa" _
                            & " AND annoFiscal=@annofiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        ' Same zero-to-DBNull mapping as the internal lookup, so a zero year returns no rows.
        If annoFiscal = 0 Then
            params(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        End If
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Seeds the external planning states. It inserts one row per matching menu entry, with state
    ''' 'P', for the company and year.
    ''' </summary>
    Public Function InsertarEstadosInicialmentePlaneacionAnualExternas(ByVal idEmpresa As Integer, ByVal AnnoFiscal As String) As Integer
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim resultado As Integer
        Dim sql As String
        ' INSERT ... SELECT copies every menu row whose idMenu starts with '040201'. For example,
        ' '04020103' is copied and '04020201' is not. Running it twice for the same company and
        ' year inserts the rows again unless a database constraint stops it.
        sql = "" _
              & " INSERT INTO MenuEstadosPlaneacionAnualExternas" _
              & " (idMenu, idEmpresa, annoFiscal, estado) " _
              & " SELECT idMenu,@idEmpresa,@annoFiscal,'P' " _
              & " FROM menu " _
              & " WHERE idMenu like '040201%' " _
              & " "
        ' The year arrives as a String and is bound as given, unlike the read methods, which take
        ' an Integer.
        Try
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", AnnoFiscal)
            resultado = conexion.ExecuteNonQuery(sql, CommandType.Text, params)
        Catch
            resultado = -1
        Finally
            ' Finally closes the connection on both success and failure, after resultado has been
            ' set.
            conexion.Close()
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Internal seeding. Same as the external version, but it copies menu ids starting with
    ''' '040202' into MenuEstadosPlaneacionAnualInternas.
    ''' </summary>
    Public Function InsertarEstadosInicialmentePlaneacionAnualInternas(ByVal idEmpresa As Integer, ByVal AnnoFiscal As String) As Integer
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim resultado As Integer
        Dim sql As String
        sql = "" _
              & " INSERT INTO MenuEstadosPlaneacionAnualInternas" _
              & " (idMenu, idEmpresa, annoFiscal, estado) " _
              & " SELECT idMenu,@idEmpresa,@annoFiscal,'P'" _
              & " FROM menu " _
              & " WHERE idMenu like '040202%' " _
              & " "
        Try
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", AnnoFiscal)
            resultado = conexion.ExecuteNonQuery(sql, CommandType.Text, params)
        Catch
            resultado = -1
        Finally
            conexion.Close()
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Marks all internal audit jobs of the company and year as finished by setting terminado to 1.
    ''' It returns the ExecuteNonQuery result, or -1 on any exception.
    ''' </summary>
    Public Function CerrarPlanAnualInternas(ByVal idEmpresa As Integer, ByVal AnnoFiscal As String) As Integer
        Dim resultado As Integer
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The update has no condition on the current value, so repeating it is harmless for the
        ' flag itself.
        Dim sql = " UPDATE TrabajoAuditoriaSeleccionado " _
                    & " SET terminado = 1 " _
                    & " WHERE idEmpresa=@idempresa " _
                    & " AND annoFiscal=@annoFiscal"
        Try
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", AnnoFiscal)
            resultado = conexion.ExecuteNonQuery(sql, CommandType.Text, params)
        Catch
            resultado = -1
        Finally
            conexion.Close()
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Returns the distinct terminado values for the company's internal jobs in the year. For
    ''' example, a single row with 1 means all are closed, while rows for 0 and 1 mean a mix.
    ''' </summary>
    Public Function ConsultarEstadoDeplanInterno(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT DISTINCT terminado " _
                            & " FROM TrabajoAuditoriaSeleccionado  " _
                            & " WHERE idEmpresa=@idempresa " _
                            & " AND annoFiscal=@annoFiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        ' A zero year maps to DBNull, as in the state lookups, and therefore matches no rows.
        If annoFiscal = 0 Then
            params(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        End If
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Closes the external plan by setting terminado to 1 on every selected-company program row of
    ''' the company and year. It follows the same -1-on-exception pattern.
    ''' </summary>
    Public Function CerrarPlanAnualExternas(ByVal idEmpresa As Integer, ByVal AnnoFiscal As String) As Integer
        Dim resultado As Integer
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql = " UPDATE EmpresasSeleccionadasPlanAnualprograma " _
                    & " SET terminado = 1 " _
                    & " WHERE idEmpresa=@idempresa " _
                    & " AND annoFiscal=@annoFiscal"
        Try
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", AnnoFiscal)
            resultado = conexion.ExecuteNonQuery(sql, CommandType.Text, params)
        Catch
            resultado = -1
        Finally
            conexion.Close()
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' External counterpart of the plan-status check over EmpresasSeleccionadasPlanAnualprograma.
    ''' An empty table means no program rows exist.
    ''' </summary>
    Public Function ConsultarEstadoDeplanExternas(ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim conexion As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "" _
                            & " SELECT DISTINCT terminado " _
                            & " FROM EmpresasSeleccionadasPlanAnualprograma  " _
                            & " WHERE idEmpresa=@idempresa " _
                            & " AND annoFiscal=@annoFiscal"
        Dim ds As New DataSet()
        Dim params(1) As CmdParameter
        ' A zero year becomes DBNull here too, so it returns an empty table rather than every
        ' year.
        If annoFiscal = 0 Then
            params(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            params(0) = New CmdParameter("@annoFiscal", annoFiscal)
        End If
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        conexion.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
End Class

End Namespace
