' Reads and writes the risk-exposure history used in audit planning, and ranks factors,
' categories, audited companies and audit jobs by weighted impact. Query methods get their own
' IDataBase from LocalizadorAccesoDatos. They weight each factor's impact by its category weight,
' sum the results per category, company or job, and number the rows with ROW_NUMBER from the
' highest total down. Save methods take an IDataBase from the caller and run in a fixed order.
' They insert or update a history row, and the insert writes the new identity back into row 0 of
' the typed DataSet. Later updates of porcentajeObtenido and ranking use that id as their key.
' Every statement is parameterised through CmdParameter arrays, and each query merges the first
' returned table into a typed DataSet.
Imports System.Data.Common
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria

    ''' <summary>
    ''' Objeto de acceso a datos para entidades
    ''' </summary>
    Public Class audDaoHistoricoExpoARiesgosFactor
        Implements IaudDaoHistoricoExpoARiesgosFactor
#Region "Consultar Auditorias"
        ''' <summary>
        ''' Ranks the risk categories for external audits of one auditing company, sector and plan.
        ''' The IMPACTO subquery takes the historic impact of each factor. The PESO subquery maps
        ''' each factor of the sector to a category and its weight. The outer query sums
        ''' impacto*peso/100 per category. Example: factor A with impact 40 and weight 25 gives 10.
        ''' Factor B with impact 30 and weight 50 gives 15. Their category totals 25.00 and gets
        ''' ranking 1 if no other category sums higher.
        ''' </summary>
        Public Function ConsultarPriorizacionporEmpresaExternas(ByVal idEmpresaAuditada As Integer, ByVal idEmpresaAuditora As Integer, ByVal idSector As Integer, ByVal AnnoFiscal As Integer) As System.Data.DataSet Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarPriorizacionporEmpresaExternas
            ' Each call asks the locator for the database service and keeps nothing in fields, so
            ' calls share no state through this class.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim Query As String
            Dim ConsultaSegunEmpresa As New DataSet

            ' One AnnoFiscal value fills @idPlanAnualAuditoria. It is compared with the history's
            ' plan id and with the AnnoFiscal columns of ModeloCategoria and
            ' FactorRiesgoCategoria, so plan id and year must hold the same number for rows to
            ' join. The year and auditor conditions sit in the ON clause of the LEFT JOIN. They
            ' decide which ModeloCategoria row attaches to each weight row, while only fc.idSector
            ' filters the weights themselves. The final INNER JOIN with CategoriaRiesgo then drops
            ' weights whose category stayed NULL.
            Query = "  SELECT  " _
        & "PESO.idCategoriaRiesgo , CategoriaRiesgo.descripcionCategoria ,ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total  " _
            & ",ROW_NUMBER() OVER(ORDER BY SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) DESC) as ranking  " _
        & " FROM  " _
         & "(    " _
           & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada " _
  & "   FROM HistoricoExpoARiesgosFactor " _
  & "   WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditora=@idEmpresaAuditora " _
  & "   AND idEmpresaAuditada = isnull(@idEmpresa , idEmpresaAuditada) " _
 & " ) AS IMPACTO " _
& " INNER JOIN " _
& "( " _
  & "    SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo ,mc.idCategoriaRiesgo " _
  & "    FROM FactorRiesgoCategoria fc  " _
  & "    LEFT JOIN ModeloCategoria mc  on fc.idModeloCategoria = mc.idModeloCategoria  and mc.AnnoFiscal=@idPlanAnualAuditoria " _
  & "    AND fc.AnnoFiscal=@idPlanAnualAuditoria and  fc.idEmpresaAuditora = @idEmpresaAuditora " _
  & "    WHERE  fc.idSector = @idSector " _
 & " ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo  " _
 & " INNER JOIN CategoriaRiesgo ON CategoriaRiesgo.idCategoriaRiesgo=PESO.idCategoriaRiesgo " _
 & " group by PESO.idCategoriaRiesgo, CategoriaRiesgo.descripcionCategoria " _
     & " ORDER BY CONVERT(decimal(10,2),ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2))   DESC "

            ' VB array bounds are upper indices, so arg(3) holds four parameters. Each name must
            ' match a placeholder in the query text, and the position in the array does not
            ' matter.
            Dim arg(3) As CmdParameter
            ' @idEmpresa feeds the isnull filter on idEmpresaAuditada. Whatever integer is bound
            ' here is compared with the audited company of each history row.
            arg(0) = New CmdParameter("@idEmpresa", idEmpresaAuditada)
            arg(1) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            arg(2) = New CmdParameter("@idSector", idSector)
            arg(3) = New CmdParameter("@idPlanAnualAuditoria", AnnoFiscal)
            ' ExecuteQuery fills the untyped DataSet passed in. Its first table holds
            ' idCategoriaRiesgo, descripcionCategoria, total and ranking, already sorted from the
            ' highest total down.
            db.ExecuteQuery(ConsultaSegunEmpresa, Query, CommandType.Text, arg)
            Return ConsultaSegunEmpresa
        End Function

        ''' <summary>
        ''' Ranks audited companies for external audits, optionally inside one risk category. It
        ''' uses the same impact and weight join as the category ranking, but groups by audited
        ''' company and takes the company name from Empresa. Example: company X with weighted
        ''' products 12 and 9 totals 21.00. Company Y with 30 totals 30.00. Y gets ranking 1 and X
        ''' gets ranking 2.
        ''' </summary>
        Public Function ConsultarPriorizacionporCategoriaExternas(ByVal idCategoriaRiesgo As Integer, ByVal idEmpresaAuditora As Integer, ByVal idSector As Integer, ByVal AnnoFiscal As Integer) As System.Data.DataSet Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarPriorizacionporCategoriaExternas
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim Query As String
            Dim ConsultaSegunEmpresa As New DataSet

            ' The category filter sits in the WHERE clause of PESO, not in the ON clause. A weight
            ' whose LEFT JOIN found no ModeloCategoria has a NULL category and is removed even
            ' when the parameter is NULL, because isnull then compares NULL with NULL. The column
            ' ponderacion is a constant 0.00 in every returned row. The INNER JOIN with Empresa
            ' keeps only history rows whose audited company exists there.
            Query = "  SELECT  " _
        & "idEmpresaAuditada ,nombreEmpresa  " _
        & ",ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total  " _
        & ",ROW_NUMBER() OVER(ORDER BY SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) DESC) as ranking " _
& ",0.00 as ponderacion  " _
        & "FROM  " _
        & "(    " _
              & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada " _
  & "   FROM HistoricoExpoARiesgosFactor " _
  & "   WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditora=@idEmpresaAuditora " _
& " ) AS IMPACTO " _
& " INNER JOIN " _
& "( " _
  & "    SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo ,mc.idCategoriaRiesgo " _
  & "    FROM FactorRiesgoCategoria fc " _
  & "    LEFT JOIN ModeloCategoria mc  on fc.idModeloCategoria = mc.idModeloCategoria  and mc.AnnoFiscal=@idPlanAnualAuditoria " _
  & "    AND fc.AnnoFiscal=@idPlanAnualAuditoria and  fc.idEmpresaAuditora = @idEmpresaAuditora " _
  & "    WHERE  mc.idCategoriaRiesgo = isnull(@idCategoriaRiesgo, mc.idCategoriaRiesgo) " _
  & "    AND fc.idSector = @idSector " _
  & " ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo " _
 & " INNER JOIN Empresa ON Empresa.idEmpresa=IMPACTO.idEmpresaAuditada " _
 & " GROUP BY idEmpresaAuditada,nombreEmpresa " _
     & " ORDER BY CONVERT(decimal(10,2),ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2))   DESC "

            ' Same four-parameter layout as the category ranking. Here @idCategoriaRiesgo takes
            ' the place of the audited company and is always bound to the integer received.
            Dim arg(3) As CmdParameter
            arg(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            arg(1) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            arg(2) = New CmdParameter("@idSector", idSector)
            arg(3) = New CmdParameter("@idPlanAnualAuditoria", AnnoFiscal)
            ' The returned DataSet's first table lists idEmpresaAuditada, nombreEmpresa, total,
            ' ranking and ponderacion, ordered by total descending.
            db.ExecuteQuery(ConsultaSegunEmpresa, Query, CommandType.Text, arg)
            Return ConsultaSegunEmpresa
        End Function

        ''' <summary>
        ''' Computes the impact of each risk factor on internal audit jobs from the answers stored
        ''' in RespuestaFactorRiesgoTrabajoAud. The inner query groups answers per factor and job
        ''' and turns the summed answer weights into pesofactor = ponderacionfactor*sum/100. It then
        ''' scales pesofactor by the category weight divided by 100. Example: ponderacion 50 and
        ''' answers summing 80 give pesofactor 40, and a category weight of 30 turns that into
        ''' 12.00. The outer query adds these results per factor and job and ranks them.
        ''' </summary>
        Public Function ConsultarResultadosExpoARiesgosFactor(ByVal idTrabajo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarResultadosExpoARiesgosFactor

            ' A new typed DsResultadosExpoRiesgos is built per call. The untyped ds only carries
            ' the raw query result until it is merged.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim DSResultado As New DsResultadosExpoRiesgos
            Dim ds As New DataSet
            Dim query As String
            ' The 100.00 literals make SQL Server divide in decimal, so fractional weights
            ' survive. CONVERT to decimal(10,2) only shapes the returned impacto, while the
            ' ranking uses the unrounded sum. Several WHERE conditions test columns of LEFT JOINed
            ' tables: company, year and type in factorRiesgotipoauditoria and
            ' FactorRiesgoCategoriaInternas. As a result, only answers whose factor has rows there
            ' for the same company and year reach the sums.
            query = "  SELECT factorRiesgo.idFactorRiesgo,factorRiesgo.descripcionFactor,idTrabajoAuditoria," _
                & "CONVERT(decimal(10,2),sum(resultado) ) as impacto " _
                & ",ROW_NUMBER() OVER(ORDER BY sum(resultado) DESC) as ranking " _
                & " FROM ( SELECT idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido," _
                & " (ponderacionfactor*sum(pesoRespuestas))/100.00 as pesofactor, TrabajoAuditoria.idTipoAuditoria,Modelocategoria.idCategoriaRiesgo ,CategoriaRiesgo.descripcionCategoria," _
                & " FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor/100.00)*((ponderacionfactor*sum(pesoRespuestas))/100.00 ) as resultado" _
                & " FROM RespuestaFactorRiesgoTrabajoAud" _
                & " LEFT JOIN factorRiesgotipoauditoria " _
                & " ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso=factorRiesgotipoauditoria.idFactorriesgo" _
                & " LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo=RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso" _
                & " LEFT JOIN Modelocategoria ON FactorRiesgoCategoriaInternas.idModelocategoria=Modelocategoria.idModelocategoria" _
                & " LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo=CategoriaRiesgo.idCategoriaRiesgo" _
                & " LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria" _
                & " WHERE RespuestaFactorRiesgoTrabajoAud.idempresa=@idEmpresa" _
                & " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal=@annofiscal" _
                & " AND factorRiesgotipoauditoria.idempresa=@idEmpresa" _
                & " AND factorRiesgotipoauditoria.annoFiscal=@annofiscal" _
                & " AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria=isnull(@idTrabajoAuditoria,RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria)" _
                & " AND factorRiesgotipoauditoria.idtipoAuditoria=isnull(@idtipoAuditoria,factorRiesgotipoauditoria.idTipoAuditoria)" _
                & " AND FactorRiesgoCategoriaInternas.annoFiscal=@annoFiscal" _
                & " AND FactorRiesgoCategoriaInternas.idEmpresa=@idEmpresa" _
                & " AND FactorRiesgoCategoriaInternas.idtipoAuditoria=isnull(@idtipoAuditoria,FactorRiesgoCategoriaInternas.idTipoAuditoria)" _
                & " GROUP BY idFactorRiesgoProceso, " _
                & " RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, " _
                & " RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,ponderacionfactor ,TrabajoAuditoria.idTipoAuditoria,Modelocategoria.idCategoriaRiesgo ,CategoriaRiesgo.descripcionCategoria," _
                & " FactorRiesgoCategoriaInternas.pesoCategoriaFactor ) AS ResultadoFinal " _
                & "LEFT JOIN FactorRiesgo ON FactorRiesgo.idFactorRiesgo=ResultadoFinal.idFactorRiesgoProceso " _
                & "GROUP BY factorRiesgo.idFactorRiesgo,factorRiesgo.descripcionFactor,idTrabajoAuditoria" _
                & " ORDER BY CONVERT(decimal(10,2),sum(resultado))   DESC"

            Dim args(3) As CmdParameter

            ' A zero job id means no job filter. It is sent as DBNull, so
            ' isnull(@idTrabajoAuditoria, column) compares the column with itself and every job
            ' with a value passes. Example: idTrabajo 0 covers all jobs, while 15 keeps only the
            ' answers of job 15.
            If idTrabajo = 0 Then
                args(0) = New CmdParameter("@idtrabajoAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idtrabajoAuditoria", idTrabajo)
            End If

            ' The same zero-to-DBNull rule applies to the audit type. A NULL type disables both
            ' type filters, the one on factorRiesgotipoauditoria and the one on
            ' FactorRiesgoCategoriaInternas.
            If idTipoAuditoria = 0 Then
                args(1) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            End If
            ' The single @idEmpresa filters answers, factor-to-type links and category weights
            ' alike, so all three tables must carry the same company id for a factor to count.
            args(2) = New CmdParameter("@idEmpresa", empresa)
            args(3) = New CmdParameter("@annoFiscal", annofiscal)
            db.ExecuteQuery(ds, query, CommandType.Text, args)

            ' DataTable.Merge copies rows by column name into the typed table. With Merge's
            ' default missing-schema action, result columns the typed table lacks are added to it.
            ' Only the first result table is used.
            DSResultado.TblResultadosExpoARiesgos.Merge(ds.Tables(0))
            Return DSResultado
        End Function

        ''' <summary>
        ''' Gives the same impact computation as the per-factor results, but sums per risk category
        ''' and job instead of per factor. No FactorRiesgo join is needed for this. Example: two
        ''' factors of one category with results 12.00 and 7.50 on the same job give impacto 19.50
        ''' for that category and job. The ranking orders these sums across all categories and jobs
        ''' returned.
        ''' </summary>
        Public Function ConsultarResultadosExpoARiesgosCategoria(ByVal idTrabajo As Integer, ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarResultadosExpoARiesgosCategoria

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim DSResultado As New DsResultadosExpoRiesgos
            Dim ds As New DataSet
            Dim query As String
            ' The inner query matches the per-factor version, including the decimal arithmetic and
            ' the company and year conditions on the joined tables. Only the outer grouping
            ' changes, to idCategoriaRiesgo, descripcionCategoria and idTrabajoAuditoria. The sum
            ' is cast to decimal(10,2) before ranking, so totals that differ only beyond two
            ' decimals tie for ordering.
            query = "   SELECT idCategoriaRiesgo,descripcionCategoria,idTrabajoAuditoria," _
              & "CAST( sum(resultado)  AS DECIMAL(10,2))  as impacto " _
                & "  ,ROW_NUMBER() OVER(ORDER BY CAST(sum(resultado) AS DECIMAL(10,2))  DESC) as ranking  " _
              & " FROM (  SELECT idFactorRiesgoProceso, " _
              & "RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, " _
              & " ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, " _
              & " (ponderacionfactor*sum(pesoRespuestas))/100.00 as pesofactor,             " _
              & "TrabajoAuditoria.idTipoAuditoria, " _
              & "Modelocategoria.idCategoriaRiesgo, CategoriaRiesgo.descripcionCategoria," _
              & "               FactorRiesgoCategoriaInternas.pesoCategoriaFactor,  " _
              & " (FactorRiesgoCategoriaInternas.pesoCategoriaFactor/100.00)*((ponderacionfactor*sum(pesoRespuestas))/100.00 ) as resultado " _
              & " FROM RespuestaFactorRiesgoTrabajoAud " _
              & " LEFT JOIN factorRiesgotipoauditoria  " _
              & " ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso=factorRiesgotipoauditoria.idFactorriesgo " _
              & " LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo=RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso " _
              & " LEFT JOIN Modelocategoria ON FactorRiesgoCategoriaInternas.idModelocategoria=Modelocategoria.idModelocategoria " _
              & " LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo=CategoriaRiesgo.idCategoriaRiesgo " _
              & " LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria " _
              & " WHERE RespuestaFactorRiesgoTrabajoAud.idempresa=@idEmpresa " _
              & " AND RespuestaFactorRiesgoTrabajoAud.annoFiscal=@annofiscal " _
              & " AND factorRiesgotipoauditoria.idempresa=@idEmpresa " _
              & " AND factorRiesgotipoauditoria.annoFiscal=@annofiscal " _
              & " AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria=isnull(@idTrabajoAuditoria,RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria) " _
              & " AND factorRiesgotipoauditoria.idtipoAuditoria=isnull(@idtipoAuditoria,factorRiesgotipoauditoria.idTipoAuditoria) " _
              & " AND FactorRiesgoCategoriaInternas.annoFiscal=@annoFiscal " _
              & " AND FactorRiesgoCategoriaInternas.idEmpresa=@idEmpresa " _
              & " AND FactorRiesgoCategoriaInternas.idtipoAuditoria=isnull(@idtipoAuditoria,FactorRiesgoCategoriaInternas.idTipoAuditoria) " _
              & " GROUP BY idFactorRiesgoProceso, " _
              & " RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria,  " _
              & " RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,ponderacionfactor  ,TrabajoAuditoria.idTipoAuditoria,Modelocategoria.idCategoriaRiesgo ,CategoriaRiesgo.descripcionCategoria," _
              & "              FactorRiesgoCategoriaInternas.pesoCategoriaFactor   ) AS ResultadoFinal " _
              & " GROUP BY idCategoriaRiesgo,descripcionCategoria,idTrabajoAuditoria " _
              & " ORDER BY CAST( sum(resultado) AS DECIMAL(10,2))    DESC"

            Dim args(3) As CmdParameter

            ' A zero job id becomes DBNull, which makes the isnull filter accept every job of the
            ' company and year.
            If idTrabajo = 0 Then
                args(0) = New CmdParameter("@idtrabajoAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idtrabajoAuditoria", idTrabajo)
            End If

            ' A zero audit type becomes DBNull and lifts the type filters on both the type link
            ' table and the internal category weights.
            If idTipoAuditoria = 0 Then
                args(1) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            End If
            ' Company and year are always bound as given. No zero check applies to them, so 0
            ' filters literally on company 0 or year 0.
            args(2) = New CmdParameter("@idEmpresa", empresa)
            args(3) = New CmdParameter("@annoFiscal", annofiscal)
            db.ExecuteQuery(ds, query, CommandType.Text, args)

            ' The category rows go into the same typed TblResultadosExpoARiesgos as the per-factor
            ' results. Result columns such as idCategoriaRiesgo are added by Merge if the typed
            ' table lacks them.
            DSResultado.TblResultadosExpoARiesgos.Merge(ds.Tables(0))
            Return DSResultado
        End Function

#End Region
#Region "Historico de Expo x factor"
        'AUD 24-3-11
        'consulta el historico de la exposicion a riesgos por factores 
        Public Function ConsultarExistenciaHistoricoFactorExpoARiesgoPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Integer) As DsHistoricoExpoARiesgosFactor Implements IaudDaoHistoricoExpoARiesgosFactor.ConsultarExistenciaHistoricoFactorExpoARiesgoPorFactor
            ' Looks up the history rows of one factor for one audited company, plan and auditing
            ' company. An empty result table means no history row exists yet for that combination.
            ' Several rows come back if more than one was stored.
            Dim query As String = "SELECT * FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idFactorRiesgo = @idFactorRiesgo AND idEmpresaAuditora=@idempresaAuditora "
            ' A fresh typed DataSet receives the rows found, so the input DataSet is only read
            ' here, never modified.
            Dim expoRiesgoFactorConsultado As New DsHistoricoExpoARiesgosFactor
            Dim entidadesAuditadasConsultadas As New DataSet
            Dim args(3) As CmdParameter

            ' Keys come only from row 0 of the input table, and any further rows are ignored. An
            ' empty input table makes this indexer throw before any query runs.
            args(0) = New CmdParameter("@idEmpresaAuditada", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idEmpresaAuditada)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idFactorRiesgo", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idFactorRiesgo)
            ' The auditing company comes from the argument rather than the row, because the row's
            ' own idEmpresaAuditora column is not read here.
            args(3) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)

            ' The caller's IDataBase is used instead of one from the locator. This lets the
            ' existence check run on the same database object as the save that follows.
            db.ExecuteQuery(entidadesAuditadasConsultadas, query, CommandType.Text, args)
            expoRiesgoFactorConsultado.TblHistoricoExpoARiesgosFactor.Merge(entidadesAuditadasConsultadas.Tables(0))
            Return expoRiesgoFactorConsultado

        End Function

        'AUD 24-3-11
        'guarda el historico de la expo de la empresa por factores
        Public Function GuardarExpoARiesgoPorFactorEnHistorico(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Integer) As Integer Implements IaudDaoHistoricoExpoARiesgosFactor.GuardarExpoARiesgoPorFactorEnHistorico
            ' Decides between update and insert from the id on row 0. A non-null id above 0
            ' updates that row. A NULL id, or one of 0 or less, inserts a new row. Example: id 57
            ' rewrites row 57, while a newly added row with no id is inserted and then receives
            ' its identity.
            If Not expoRiesgo.TblHistoricoExpoARiesgosFactor(0).IsidHistoricoExpoRiesgoFactorNull Then
                If expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor > 0 Then
                    Return ActualizarHistoricoExpoRiesgosPorFactor(expoRiesgo, db, idempresaAuditora)
                Else
                    Return InsertarHistoricoExpoRiesgosPorFactor(expoRiesgo, db, idempresaAuditora)
                End If
            Else
                Return InsertarHistoricoExpoRiesgosPorFactor(expoRiesgo, db, idempresaAuditora)
            End If
        End Function

        'AUD 24-3-11
        'Método que publicaliza la inserción de la exposición a riesgos por factores en el histórico
        Public Function InsertarHistoricoExpoRiesgosPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Integer)
            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch. The scalar returned is the
            ' identity generated by this insert, not by any other session. porcentajeObtenido and
            ' ranking are not set here and are written later by their own updates.
            Dim insert As String = "INSERT INTO HistoricoExpoARiesgosFactor (idPlanAnualAuditoria, idEmpresaAuditada, idFactorRiesgo, impactoExpoRiesgo,idEmpresaAuditora) VALUES(@idPlanAnualAuditoria, @idEmpresaAuditada, @idFactorRiesgo, @impactoExpoRiesgo, @idEmpresaAuditora)SELECT SCOPE_IDENTITY()"
            Dim args(4) As CmdParameter

            ' Every value except the auditing company comes from row 0 of the caller's table. The
            ' row must carry plan, audited company, factor and impacto before saving.
            args(0) = New CmdParameter("@idPlanAnualAuditoria", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idEmpresaAuditada)
            args(2) = New CmdParameter("@idFactorRiesgo", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idFactorRiesgo)
            args(3) = New CmdParameter("@impactoExpoRiesgo", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).impactoExpoRiesgo)
            args(4) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            Dim resultado As Integer
            ' The scalar identity is converted implicitly to Integer when assigned to resultado.
            resultado = db.ExecuteScalar(insert, CommandType.Text, args)
            ' Writing the new id back into the caller's row means a second save of the same
            ' DataSet takes the update branch instead of inserting again. It also gives
            ' GuardarPorcentajeObtenidoPorFactor the key it updates by.
            expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor = resultado
            Return resultado
        End Function

        'AUD 24-3-11
        'Método que publicaliza la actualizacion de la exposición a riesgos por factores en el histórico
        Public Function ActualizarHistoricoExpoRiesgosPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Integer)
            ' The update rewrites plan, audited company, auditing company, factor and impacto for
            ' the row keyed by idHistoricoExpoRiesgoFactor. The id itself cannot change through
            ' this statement.
            Dim update As String = "UPDATE HistoricoExpoARiesgosFactor SET idPlanAnualAuditoria = @idPlanAnualAuditoria, idEmpresaAuditada = @idEmpresaAuditada, idEmpresaAuditora = @idEmpresaAuditora, idFactorRiesgo = @idFactorRiesgo, impactoExpoRiesgo = @impactoExpoRiesgo WHERE idHistoricoExpoRiesgoFactor = @idHistoricoExpoRiesgoFactor"
            ' Six parameters for six placeholders. The key sits at position 0, but CmdParameter
            ' matching is by name.
            Dim args(5) As CmdParameter

            args(0) = New CmdParameter("@idHistoricoExpoRiesgoFactor", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditada", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idEmpresaAuditada)
            args(3) = New CmdParameter("@idFactorRiesgo", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idFactorRiesgo)
            args(4) = New CmdParameter("@impactoExpoRiesgo", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).impactoExpoRiesgo)
            args(5) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)
            Dim resultado As Integer
            ' ExecuteScalar only runs the UPDATE here, and its return value is not kept. The
            ' method's result is the id already on the row.
            db.ExecuteScalar(update, CommandType.Text, args)
            resultado = expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor
            expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor = resultado
            Return resultado
        End Function

        'consulta la sumatoria total de los impactos que recibieron todos los factores que se valoraron con respecto a una empresa en especifico, esto con el fin de poder ponderar el dato entre 0 y 100
        Public Function ConsultarSumatoriaDeImpactosDeFactoresPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idempresaAuditora As Integer) As Decimal Implements IaudDaoHistoricoExpoARiesgosFactor.ConsultarSumatoriaDeImpactosDeFactoresPorEntidadAuditada
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resutlado As Object
            ' Adds up the impacts of all factors stored for one audited company, auditing company
            ' and plan. isnull turns the NULL that SUM yields over zero rows into 0. Example:
            ' factors with impacts 20, 35 and 45 give 100, and a company with no history gives 0.
            Dim query As String = "SELECT isnull(SUM(impactoExpoRiesgo),0) FROM HistoricoExpoARiesgosFactor WHERE idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora AND idPlanAnualAuditoria = @idPlanAnualAuditoria"
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditora", idempresaAuditora)

            ' The scalar is held as Object and converted to Decimal on return.
            resutlado = db.ExecuteScalar(query, CommandType.Text, args)
            Return resutlado

        End Function

        'guarda el porcentaje ponderado entre 0 y 100 del índice de exposición a riesgos por factores en el histórico
        Public Function GuardarPorcentajeObtenidoPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase) As Integer Implements IaudDaoHistoricoExpoARiesgosFactor.GuardarPorcentajeObtenidoPorFactor

            Dim resultado As Integer
            ' Changes only porcentajeObtenido, leaving the impact and the keys as they are. Row 0
            ' must already carry the id from the insert or update and the computed percentage.
            Dim updatePorcentajeObtenido As String = "UPDATE HistoricoExpoARiesgosFactor SET porcentajeObtenido = @porcentajeObtenido WHERE idHistoricoExpoRiesgoFactor = @idHistoricoExpoRiesgoFactor "
            Dim args(1) As CmdParameter

            ' Without a prior insert or update, the id on row 0 is NULL or stale, and the
            ' statement updates no row or the wrong one.
            args(0) = New CmdParameter("@idHistoricoExpoRiesgoFactor", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor)
            args(1) = New CmdParameter("@porcentajeObtenido", expoRiesgo.TblHistoricoExpoARiesgosFactor(0).porcentajeObtenido)

            ' The scalar result of the UPDATE is ignored. The method returns the id read from row
            ' 0.
            db.ExecuteScalar(updatePorcentajeObtenido, CommandType.Text, args)
            resultado = expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor
            expoRiesgo.TblHistoricoExpoARiesgosFactor(0).idHistoricoExpoRiesgoFactor = resultado
            Return resultado
        End Function

        'consulta en el histórico las ponderaciones guardadas de exposición a riesgos por factores, con el fin de poder presentar una priorización de evaluación entre factores
        Public Function ConsultarPonderacionFactoresDesc(ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal db As IDataBase, ByVal idEmpresaAuditora As Integer) As DsHistoricoExpoARiesgosFactor Implements IaudDaoHistoricoExpoARiesgosFactor.ConsultarPonderacionFactoresDesc
            ' Returns every factor row of one audited company, plan and auditing company, highest
            ' porcentajeObtenido first. The position of a row in the returned table therefore
            ' follows the order a ranking would take.
            Dim query As String = "SELECT * FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora  " _
                                & " ORDER BY porcentajeObtenido DESC"

            Dim expoRiesgoFactorConsultado As New DsHistoricoExpoARiesgosFactor
            ' The untyped DataSet only carries the query result. Its first table is merged into
            ' the typed table and returned.
            Dim entidadesAuditadasConsultadas As New DataSet
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            ' Runs on the caller's IDataBase, like the other methods that save or read within the
            ' factor save sequence.
            db.ExecuteQuery(entidadesAuditadasConsultadas, query, CommandType.Text, args)
            expoRiesgoFactorConsultado.TblHistoricoExpoARiesgosFactor.Merge(entidadesAuditadasConsultadas.Tables(0))
            Return expoRiesgoFactorConsultado

        End Function

        'guarda en el histórico el ranking de posición entre factores para el proceso de evaluación en un plan anual de auditoria
        Public Function GuardarRankingObtenidoPorFactor(ByVal idHistoricoExpoRiesgoFactor As Integer, ByVal ranking As Integer, ByVal db As IDataBase) As Integer Implements IaudDaoHistoricoExpoARiesgosFactor.GuardarRankingObtenidoPorFactor

            Dim resultado As Integer
            ' Writes one ranking number into the history row with the given id. A nonexistent id
            ' updates nothing and raises no error from the SQL itself.
            Dim updateRankingObtenido As String = "UPDATE HistoricoExpoARiesgosFactor SET ranking = @ranking WHERE idHistoricoExpoRiesgoFactor = @idHistoricoExpoRiesgoFactor"
            Dim argRanking(1) As CmdParameter

            argRanking(0) = New CmdParameter("@idHistoricoExpoRiesgoFactor", idHistoricoExpoRiesgoFactor)
            argRanking(1) = New CmdParameter("@ranking", ranking)

            ' Unlike the other save methods, the value returned is the scalar result of the UPDATE
            ' command rather than the row id. The caller should not use it as a key.
            resultado = db.ExecuteScalar(updateRankingObtenido, CommandType.Text, argRanking)

            Return resultado

        End Function

        'consulta la sumatoria de los impactos que se obtuvieron en la evaluacion de exposicion a riesgos por factores, con el fin de poder ponderar los datos y por consiguiente presentarselos a una entidad en un Plan Anual de auditoria. Pondera el dato por sector y por empresa externa
        Public Function ConsultarSumatoriaDeImpactosDeEntidadesAuditadas(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal idPlanAnualAuditoria As Integer) As Decimal Implements IaudDaoHistoricoExpoARiesgosFactor.ConsultarSumatoriaDeImpactosDeEntidadesAuditadas
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resutlado As Object
            ' Adds up the impacts of every audited company in one sector for one auditing company
            ' and plan. The comma join with e.idEmpresa = h.idEmpresaAuditada acts as an inner
            ' join. @idEmpresa is compared both with the auditor recorded on the company and with
            ' the auditor on each history row. isnull returns 0 when no rows match.
            Dim query As String = "SELECT isnull(SUM(h.impactoExpoRiesgo),0) FROM HistoricoExpoARiesgosFactor h, Empresa e WHERE h.idPlanAnualAuditoria = @idPlanAnualAuditoria AND e.idEmpresa = h.idEmpresaAuditada AND e.idEmpresaAuditora = @idEmpresa AND h.idEmpresaAuditora = @idEmpresa AND e.idSector = @idSector"
            Dim args(2) As CmdParameter

            ' Only three parameters. @idEmpresa is reused for both auditor comparisons in the
            ' query.
            args(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idSector", idSector)

            resutlado = db.ExecuteScalar(query, CommandType.Text, args)
            Return resutlado

        End Function

#End Region
#Region "historico de expo x Entidad auditada"

        'consulta si existe o no un histórico de exposición a riesgos por entidad en un Plan Anual de auditoria correspondiente, para luego actualizar o insertar este
        Public Function ConsultarExistenciaHistoricoExpoARiesgoPorEntidadAuditada(ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer) As DsHistoricoExpoARiesgos Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarExistenciaHistoricoExpoARiesgoPorEntidadAuditada
            ' Fetches the per-entity history rows for one plan, audited company and auditing
            ' company. The placeholder is named @annoFiscal but receives the plan id, so the name
            ' carries no extra meaning here.
            Dim query As String = "SELECT * FROM HistoricoExpoARiesgos WHERE idPlanAnualAuditoria = @annoFiscal AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idempresaAuditora"
            Dim expoRiesgoFactorConsultado As New DsHistoricoExpoARiesgos
            Dim entidadesAuditadasConsultadas As New DataSet
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(1) = New CmdParameter("@annoFiscal", idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaauditora)

            db.ExecuteQuery(entidadesAuditadasConsultadas, query, CommandType.Text, args)
            ' The rows go into TblHistoricoExpoARiesgos of a fresh DsHistoricoExpoARiesgos. An
            ' empty table there means no per-entity history exists yet.
            expoRiesgoFactorConsultado.TblHistoricoExpoARiesgos.Merge(entidadesAuditadasConsultadas.Tables(0))
            Return expoRiesgoFactorConsultado
        End Function

        'AUD 24-3-11
        'guarda la exposición a riesgos por entidad, insertándola o actualizándola según sea necesario
        Public Function GuardarHistoricoExpoRiesgoPorEntidadAuditada(ByVal expoRiesgoEntidad As DsHistoricoExpoARiesgos, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer) As Integer Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.GuardarHistoricoExpoRiesgoPorEntidadAuditada
            ' Uses the same rule as the per-factor save, applied to idHistoricoExpoRiesgo. A
            ' non-null id above 0 updates the row, and NULL or 0 inserts. Example: id 12 updates
            ' row 12, while a row whose id was never set is inserted.
            If Not expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).IsidHistoricoExpoRiesgoNull Then
                If expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idHistoricoExpoRiesgo > 0 Then
                    Return ActualizarHistoricoExpoRiesgosPorEntidad(expoRiesgoEntidad, db, idEmpresaauditora)
                Else
                    Return InsertarHistoricoExpoRiesgosPorEntidad(expoRiesgoEntidad, db, idEmpresaauditora)
                End If
            Else
                Return InsertarHistoricoExpoRiesgosPorEntidad(expoRiesgoEntidad, db, idEmpresaauditora)
            End If
        End Function

        'AUD 24-3-11
        'Método que publicaliza la inserción de la exposición a riesgos por entidad en el histórico
        Public Function InsertarHistoricoExpoRiesgosPorEntidad(ByVal expoRiesgoEntidad As DsHistoricoExpoARiesgos, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer)
            ' Stores the maximum possible score, the obtained score and the percentage for one
            ' audited company in one plan. SCOPE_IDENTITY in the same batch returns the new row's
            ' id.
            Dim insert As String = "INSERT INTO HistoricoExpoARiesgos (idPlanAnualAuditoria, idEmpresaAuditada, puntajeMaximoPosible, puntajeObtenido, porcentajeObtenido,idEmpresaAuditora) VALUES(@idPlanAnualAuditoria, @idEmpresaAuditada, @puntajeMaximoPosible, @puntajeObtenido, @porcentajeObtenido,@idEmpresaAuditora)SELECT SCOPE_IDENTITY()"
            Dim args(5) As CmdParameter
            Dim resultado As Integer

            ' All stored values except the auditing company come from row 0 of the caller's table,
            ' so that row must be filled before saving.
            args(0) = New CmdParameter("@idPlanAnualAuditoria", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idEmpresaAuditada)
            args(2) = New CmdParameter("@puntajeMaximoPosible", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).puntajeMaximoPosible)
            args(3) = New CmdParameter("@puntajeObtenido", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).puntajeObtenido)
            args(4) = New CmdParameter("@porcentajeObtenido", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).porcentajeObtenido)
            args(5) = New CmdParameter("@idEmpresaAuditora", idEmpresaauditora)
            ' The returned identity is converted to Integer and then written back to the row
            ' below, so saving the same DataSet again updates instead of duplicating.
            resultado = db.ExecuteScalar(insert, CommandType.Text, args)
            expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idHistoricoExpoRiesgo = resultado
            Return resultado
        End Function

        'AUD 24-3-11
        'Método que publicaliza la actualización de la exposición a riesgos por entidad en el histórico
        Public Function ActualizarHistoricoExpoRiesgosPorEntidad(ByVal expoRiesgoEntidad As DsHistoricoExpoARiesgos, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer)
            ' Rewrites every stored column of the per-entity row keyed by idHistoricoExpoRiesgo,
            ' including plan and audited company. Changing those values on the row moves the
            ' history to another plan or company.
            Dim update As String = "UPDATE HistoricoExpoARiesgos SET idPlanAnualAuditoria = @idPlanAnualAuditoria, idEmpresaAuditada = @idEmpresaAuditada, puntajeMaximoPosible = @puntajeMaximoPosible, puntajeObtenido = @puntajeObtenido, porcentajeObtenido = @porcentajeObtenido, idEmpresaAuditora = @idempresaAuditora WHERE idHistoricoExpoRiesgo = @idHistoricoExpoRiesgo"
            Dim args(6) As CmdParameter
            Dim resultado As Integer

            args(0) = New CmdParameter("@idHistoricoExpoRiesgo", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idHistoricoExpoRiesgo)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditada", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idEmpresaAuditada)
            args(3) = New CmdParameter("@puntajeMaximoPosible", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).puntajeMaximoPosible)
            args(4) = New CmdParameter("@puntajeObtenido", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).puntajeObtenido)
            args(5) = New CmdParameter("@porcentajeObtenido", expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).porcentajeObtenido)
            args(6) = New CmdParameter("@idEmpresaAuditora", idEmpresaauditora)
            ' The UPDATE's scalar result is discarded. The id returned afterwards is the one read
            ' from the row.
            db.ExecuteScalar(update, CommandType.Text, args)
            resultado = expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idHistoricoExpoRiesgo
            expoRiesgoEntidad.TblHistoricoExpoARiesgos(0).idHistoricoExpoRiesgo = resultado
            Return resultado
        End Function

        'consulta la priorizacion de exposicion a riesgos por entidades con las que se cuenta, esta busqueda se realiza segun un plan anual de auditoria en particular, pertenecientes a un sector y empresa en particular
        Public Function ConsultarPriorizacionEntidadesSegunExpoRiesgos(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer) As DsHistoricoExpoARiesgos Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarPriorizacionEntidadesSegunExpoRiesgos
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ListadoHistorico As New DsHistoricoExpoARiesgos
            Dim Historico As New DataSet
            ' Returns the per-entity history for every company that the auditing company audits
            ' within one sector and plan, highest porcentajeObtenido first. h.* brings all history
            ' columns, and idEmpresa and nombreEmpresa are appended from Empresa. The same
            ' @idEmpresa restricts both the auditor recorded on the company and the auditor on the
            ' history row.
            Dim Query As String = "SELECT h.*, e.idEmpresa, e.nombreEmpresa FROM HistoricoExpoARiesgos h, Empresa e WHERE h.idPlanAnualAuditoria = @idPlanAnualAuditoria AND e.idEmpresa = h.idEmpresaAuditada AND e.idEmpresaAuditora = @idEmpresa AND e.idSector = @idSector AND h.idEmpresaAuditora = @idempresa ORDER BY h.porcentajeObtenido DESC"
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(2) = New CmdParameter("@idSector", idSector)
            db.ExecuteQuery(Historico, Query, CommandType.Text, args)
            ' Merge adds idEmpresa and nombreEmpresa to the typed table when its schema lacks
            ' them. Callers can then read the company name from the merged rows.
            ListadoHistorico.TblHistoricoExpoARiesgos.Merge(Historico.Tables(0))
            Return ListadoHistorico

        End Function
        'consulta el peso obtenido de un factor para un plan anual de auditoria en particular
        Public Function ConsultarPesoObtenidoPorFactorEnPlanActual(ByVal idEmpresa As Integer, ByVal idFactorRiesgo As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditora As Integer) As Decimal Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarPesoObtenidoPorFactorEnPlanActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resultado As Object
            ' Reads the stored impact of one factor for one audited company, plan and auditing
            ' company. The scalar is the first column of the first row, so with several matching
            ' rows only the first returned value is used.
            Dim query As String = "SELECT impactoExpoRiesgo FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora AND idFactorRiesgo = @idFactorRiesgo"
            Dim args(3) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(2) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            ' No isnull guards this scalar. The Object goes straight to the Decimal return
            ' conversion.
            resultado = db.ExecuteScalar(query, CommandType.Text, args)
            'retorna el valor del peso del factor
            Return resultado
        End Function

        'AUD 22-3-11
        'consulta la ponderacion que tuvo un factor para una entidad en un plan anual de auditoria
        Public Function ObtenerPonderacionFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditora As Integer) As Decimal Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ObtenerPonderacionFactorPorExpoARiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resultado As Object
            ' Reads porcentajeObtenido, the value written by GuardarPorcentajeObtenidoPorFactor,
            ' for one factor, company, plan and auditor. It therefore reflects the last percentage
            ' saved for that row.
            Dim query As String = "SELECT porcentajeObtenido FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora AND idFactorRiesgo = @idFactorRiesgo"
            Dim args(3) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(2) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            ' The percentage returns as Object and is converted to the declared Decimal on return.
            resultado = db.ExecuteScalar(query, CommandType.Text, args)
            'retorna el valor de la ponderación del factor
            Return resultado
        End Function

        'AUD 22-3-11
        'consulta el ranking que tuvo un factor para una entidad en un plan anual de auditoria
        Public Function ObtenerRankingFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, idEmpresaAuditora As Integer) As Integer Implements IaudDaoHistoricoExpoARiesgosFactor.ObtenerRankingFactorPorExpoARiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resultado As Object
            ' Reads the ranking stored by GuardarRankingObtenidoPorFactor for the same four keys.
            ' The Object result is converted to Integer on return.
            Dim query As String = "SELECT ranking FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora AND idFactorRiesgo = @idFactorRiesgo"
            Dim args(3) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(2) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            resultado = db.ExecuteScalar(query, CommandType.Text, args)
            'retorna el valor del ranking del factor
            Return resultado
        End Function

        Public Function ConsultarPonderacionFactoresDescParaReporte(ByVal IdEmpresa As Integer, ByVal IdPlanAnualAuditoria As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoExpoARiesgosFactor Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarPonderacionFactoresDescParaReporte
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DsHistoricoExpoARiesgosFactor
            Dim ds1 As New DataSet
            ' Report version of the descending factor list. It joins FactorRiesgo to add
            ' descripcionFactor and places the factor id ahead of the history columns. The join on
            ' h.idFactorRiesgo = f.idFactorRiesgo leaves out history rows whose factor is not in
            ' FactorRiesgo.
            Dim query As String = "SELECT f.idFactorRiesgo, f.descripcionFactor, h.* FROM HistoricoExpoARiesgosFactor h, FactorRiesgo f WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND h.idFactorRiesgo = f.idFactorRiesgo AND h.idEmpresaAuditora = @idEmpresaAuditora ORDER BY porcentajeObtenido DESC"
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idEmpresaAuditada", IdEmpresa)
            args(1) = New CmdParameter("@idPlanAnualAuditoria", IdPlanAnualAuditoria)
            args(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            ' Gets its own IDataBase from the locator rather than taking one from the caller, so
            ' it runs outside any save sequence.
            db.ExecuteQuery(ds1, query, CommandType.Text, args)
            ds.TblHistoricoExpoARiesgosFactor.Merge(ds1.Tables(0))
            Return ds

        End Function

        Public Function ObtenerImpactosFactorPorExpoARiesgo(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditora As Integer) As Decimal Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ObtenerImpactosFactorPorExpoARiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim resultado As Object
            ' Returns the stored impactoExpoRiesgo of one factor for the given audited company,
            ' plan and auditing company, using the same four-key lookup as the other scalar reads.
            Dim query As String = "SELECT impactoExpoRiesgo FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditada = @idEmpresaAuditada AND idEmpresaAuditora = @idEmpresaAuditora AND idFactorRiesgo = @idFactorRiesgo"
            Dim args(3) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", idPlanAnualAuditoria)
            args(1) = New CmdParameter("@idEmpresaAuditada", idEmpresa)
            args(2) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

            resultado = db.ExecuteScalar(query, CommandType.Text, args)
            'retorna el valor del impacto del factor
            Return resultado
        End Function

        Public Function ConsultarValoresMatrizPlanAnualporEmpresa(ByVal annoFiscal As Integer, ByVal idCategoria As Integer, ByVal idEmpresaporAuditar As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.ConsultarValoresMatrizPlanAnualporEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ConsultaSegunEmpresa As New DsHistoricoPlan
            Dim ds As New DataSet
            ' Computes one weighted total for a single audited company, category and sector in one
            ' plan. The SELECT has an aggregate and no GROUP BY, so it always returns exactly one
            ' row. That row's total is NULL when no factor joins. Example: impacts 40 and 30 with
            ' weights 25 and 50 give 25.00.
            Dim Query As String = " SELECT  " _
               & "ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total  " _
            & "FROM  " _
             & "(  " _
               & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada  " _
      & "FROM HistoricoExpoARiesgosFactor " _
      & " WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND idEmpresaAuditora=@idEmpresaAuditora   " _
      & "AND idEmpresaAuditada = @idEmpresa " _
     & " ) AS IMPACTO " _
     & "  INNER JOIN " _
     & "(  " _
      & "SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo   " _
      & " FROM FactorRiesgoCategoria fc  " _
      & "LEFT JOIN ModeloCategoria mc  on fc.idModeloCategoria = mc.idModeloCategoria  and mc.AnnoFiscal=@idPlanAnualAuditoria  " _
      & " and fc.AnnoFiscal=@idPlanAnualAuditoria and  fc.idEmpresaAuditora = @idEmpresaAuditora " _
      & " WHERE  mc.idCategoriaRiesgo = @idCategoriaRiesgo   " _
      & " AND fc.idSector = @idSector  " _
     & " ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo "
            ' Five parameters. Unlike the ranking queries, the category here is compared with =,
            ' so it must be a real id.
            Dim args(4) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", annoFiscal)
            args(1) = New CmdParameter("@idCategoriaRiesgo", idCategoria)
            args(2) = New CmdParameter("@idEmpresa", idEmpresaporAuditar)
            args(3) = New CmdParameter("@idSector", idSector)
            args(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            db.ExecuteQuery(ds, Query, CommandType.Text, args)
            ' The single total row is merged into TblHistoricoPlan of a typed DsHistoricoPlan.
            ConsultaSegunEmpresa.TblHistoricoPlan.Merge(ds.Tables(0))
            Return ConsultaSegunEmpresa

        End Function

        Public Function reporteConsultarValoresMatrizPlanAnualporEmpresa(ByVal annoFiscal As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporEmpresa
            'Propósito:Consulta la matriz que determina la prioridad de las empresas auditadas de un sector.
            'Recibe:año fiscal,id sector,id empresa auditora.
            'Retorna:Dataset con la información de las empresas y su orden de prioridad.
            'Creado:21/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ConsultaSegunEmpresa As New DsHistoricoPlan
            Dim ds As New DataSet
            ' Ranks every audited company of a sector by weighted total and adds the sector and
            ' company names. The sector filter is applied to Empresa inside IMPACTO and to the
            ' weights in PESO. The RIGHT JOIN with ModeloCategoria is followed by WHERE
            ' fc.idSector, which removes category rows without a matching weight. Example: company
            ' totals 40.00, 25.50 and 12.00 get rankings 1, 2 and 3.
            Dim Query As String = "   SELECT  impacto.idEmpresaAuditada, ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total ,  impacto.idSector,sectoreconomico.nombresector,empresa.nombreEmpresa,ROW_NUMBER() over(order by ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc) as ranking " _
            & "  FROM  " _
            & "(  " _
                & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada ,idSector " _
                      & " FROM HistoricoExpoARiesgosFactor " _
                      & " LEFT Join empresa ON empresa.idEmpresa=HistoricoExpoARiesgosFactor.idEmpresaAuditada " _
                      & " WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria AND HistoricoExpoARiesgosFactor.idEmpresaAuditora=@idEmpresaAuditora  " _
                      & "AND empresa.idSector = @idSector  " _
                      & ") AS IMPACTO " _
                      & " INNER JOIN " _
                      & "(  " _
                      & "SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo ,fc.idSector,mc.idCategoriaRiesgo " _
                      & " FROM FactorRiesgoCategoria fc " _
                      & " right JOIN ModeloCategoria mc " _
                      & " ON fc.idModeloCategoria = mc.idModeloCategoria " _
                      & " and mc.annoFiscal=@idPlanAnualAuditoria and fc.annoFiscal=@idPlanAnualAuditoria and fc.idEmpresaAuditora=@idEmpresaAuditora" _
                      & " WHERE fc.idSector = @idSector " _
                      & " ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo " _
                      & " LEFT JOIN sectoreconomico on impacto.idSector=sectoreconomico.idSector " _
                      & " LEFT JOIN empresa on impacto.idEmpresaAuditada=empresa.idEmpresa " _
                      & " group by impacto.idEmpresaAuditada,impacto.idSector,sectoreconomico.nombresector,empresa.nombreEmpresa " _
                      & " order by ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc "
            ' Three parameters. The same annoFiscal serves as plan id and as the year of both
            ' weight tables.
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idPlanAnualAuditoria", annoFiscal)
            args(1) = New CmdParameter("@idSector", idSector)
            args(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            ' The ranked companies are sorted by total descending and merged into the typed plan
            ' table.
            db.ExecuteQuery(ds, Query, CommandType.Text, args)
            ConsultaSegunEmpresa.TblHistoricoPlan.Merge(ds.Tables(0))
            Return ConsultaSegunEmpresa
        End Function

        Public Function reporteConsultarValoresMatrizPlanAnualporTrabajo(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajo
            'Propósito:Consulta la matriz que determina el trabajo de auditoria por categoria de riesgos para una empresa.
            'Recibe:id tipoauditoria,año fiscal,id empresa auditora.
            'Retorna:Dataset con la información de los trabajos de auditoria y su orden de prioridad.
            'Creado:22/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DsHistoricoPlan
            Dim ds1 As New DataSet
            ' Ranks the audit jobs of one audit type by total impact, in three levels. The
            ' innermost query weights each factor's answers per job and category. The middle query
            ' sums them per category and job, rounds to decimal(10,2) and keeps only jobs of the
            ' requested type through HAVING. The outer query adds the category totals per job and
            ' ranks. Example: categories at 19.50 and 8.25 give the job a Total of 27.75.
            Dim Query As String = "  	SELECT idTrabajoAuditoria,nombreTrabajoAuditoria,sum(Total) as Total,idTipoauditoria,nombreAuditoria,ROW_NUMBER() over(ORDER BY sum(Total) DESC) as ranking " _
                 & "	FROM " _
                 & "	( " _
                 & "		SELECT MatrizDePlaneacion.idTrabajoAuditoria,TrabajoAuditoria.nombretrabajoAuditoria, idCategoriaRiesgo,descripcionCategoria, CONVERT(decimal(10,2), SUM(resultado)) AS Total,  " _
                 & "		MatrizDePlaneacion.idEmpresa, annoFiscal  ,TrabajoAuditoria.idTipoAuditoria,tipoAuditoria.nombreAuditoria " _
                 & "		FROM (  " _
                 & "			 SELECT CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado  " _
                 & "			 FROM RespuestaFactorRiesgoTrabajoAud  " _
                 & "			 LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo  " _
                 & "			 LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso  " _
                 & "			 LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria  " _
                 & "			 LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo  " _
                 & "			 LEFT JOIN TrabajoAuditoria  " _
                 & "			 ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  " _
                 & "			 WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa  " _
                 & "			 AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal  " _
                 & "			 AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa  " _
                 & "			 AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 AND factorRiesgoTipoAuditoria.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 GROUP BY CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo ,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal " _
                 & "			 ) AS MatrizDePlaneacion  " _
                 & "		LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=MatrizDePlaneacion.idTrabajoAuditoria " _
                 & "		LEFT JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria=TrabajoAuditoria.idTipoAuditoria " _
                 & "		GROUP BY idCategoriaRiesgo, MatrizDePlaneacion.idTrabajoAuditoria, MatrizDePlaneacion.idEmpresa, annoFiscal , " _
                 & "				  TrabajoAuditoria.idTipoAuditoria ,TrabajoAuditoria.nombretrabajoAuditoria,tipoAuditoria.nombreAuditoria,descripcionCategoria " _
                 & "		HAVING TrabajoAuditoria.idTipoAuditoria=@idTipoAuditoria " _
                 & "	) AS MatrizDePlaneacionPorTrabajoAuditoria " _
                 & "	GROUP BY idTrabajoAuditoria,nombreTrabajoAuditoria,idTipoauditoria,nombreAuditoria " _
                 & "	ORDER BY  sum(Total) DESC "
            ' Three parameters. The placeholders used repeatedly in the query text are bound only
            ' once each.
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            ' The auditing company is bound to @idEmpresa, which these queries compare with the
            ' company stored on the answers, the type links and the internal category weights.
            args(1) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
            args(2) = New CmdParameter("@annoFiscal", annoFiscal)
            db.ExecuteQuery(ds1, Query, CommandType.Text, args)
            ds.TblHistoricoPlan.Merge(ds1.Tables(0))
            Return ds
        End Function

        Public Function SeleccionDeTrabajosporPrioridad(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.SeleccionDeTrabajosporPrioridad
            'Propósito:Consulta la matriz que determina el trabajo de auditoria por categoria de riesgos para una empresa.
            'Recibe:id tipoauditoria,año fiscal,id empresa auditora.
            'Retorna:Dataset con la información de los trabajos de auditoria y su orden de prioridad.
            'Creado:22/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DsHistoricoPlan
            Dim ds1 As New DataSet
            ' Builds the same job ranking as the per-job matrix and adds trabajoSeleccionado. The
            ' LEFT OUTER JOIN with TrabajoAuditoriaSeleccionado matches by job, year and company.
            ' ISNULL returns the job id when the job is selected and 0 when it is not. Example:
            ' job 8 listed as selected for that year and company shows 8, and an unlisted job
            ' shows 0. ts.idTrabajoAuditoria is part of the GROUP BY, so the flag does not merge
            ' rows of different jobs.
            Dim Query As String = "  	SELECT MatrizDePlaneacionPorTrabajoAuditoria.idTrabajoAuditoria,nombreTrabajoAuditoria,sum(Total) as Total,MatrizDePlaneacionPorTrabajoAuditoria.idTipoauditoria,nombreAuditoria,ROW_NUMBER() over(ORDER BY sum(Total) DESC) as ranking       ,ISNULL(ts.idTrabajoAuditoria,0) as trabajoSeleccionado " _
                 & "	FROM " _
                 & "	( " _
                 & "		SELECT MatrizDePlaneacion.idTrabajoAuditoria,TrabajoAuditoria.nombretrabajoAuditoria, idCategoriaRiesgo,descripcionCategoria, CONVERT(decimal(10,2), SUM(resultado)) AS Total,  " _
                 & "		MatrizDePlaneacion.idEmpresa, annoFiscal  ,TrabajoAuditoria.idTipoAuditoria,tipoAuditoria.nombreAuditoria " _
                 & "		FROM (  " _
                 & "			 SELECT CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado  " _
                 & "			 FROM RespuestaFactorRiesgoTrabajoAud  " _
                 & "			 LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo  " _
                 & "			 LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso  " _
                 & "			 LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria  " _
                 & "			 LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo  " _
                 & "			 LEFT JOIN TrabajoAuditoria  " _
                 & "			 ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  " _
                 & "			 WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa  " _
                 & "			 AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal  " _
                 & "			 AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa  " _
                 & "			 AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 AND factorRiesgoTipoAuditoria.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 GROUP BY CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo ,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal " _
                 & "			 ) AS MatrizDePlaneacion  " _
                 & "		LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=MatrizDePlaneacion.idTrabajoAuditoria " _
                 & "		LEFT JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria=TrabajoAuditoria.idTipoAuditoria " _
                 & "		GROUP BY idCategoriaRiesgo, MatrizDePlaneacion.idTrabajoAuditoria, MatrizDePlaneacion.idEmpresa, annoFiscal , " _
                 & "				  TrabajoAuditoria.idTipoAuditoria ,TrabajoAuditoria.nombretrabajoAuditoria,tipoAuditoria.nombreAuditoria,descripcionCategoria " _
                 & "		HAVING TrabajoAuditoria.idTipoAuditoria=@idTipoAuditoria " _
                 & "	) AS MatrizDePlaneacionPorTrabajoAuditoria " _
                 & "    LEFT OUTER JOIN TrabajoAuditoriaSeleccionado ts " _
                 & "      ON MatrizDePlaneacionPorTrabajoAuditoria.idtrabajoAuditoria=ts.idtrabajoAuditoria " _
                 & "   AND ts.annoFiscal=@annofiscal    " _
                 & "  AND ts.idEmpresa=@idempresa    " _
                 & "  WHERE MatrizDePlaneacionPorTrabajoAuditoria.idTipoAuditoria = @idTipoAuditoria    " _
                 & "  AND MatrizDePlaneacionPorTrabajoAuditoria.idEmpresa = @idEmpresa " _
                 & "	GROUP BY MatrizDePlaneacionPorTrabajoAuditoria.idTrabajoAuditoria,nombreTrabajoAuditoria,MatrizDePlaneacionPorTrabajoAuditoria.idTipoauditoria,nombreAuditoria ,ts.idTrabajoAuditoria " _
                 & "	ORDER BY  sum(Total) DESC "
            ' Same three parameters as the job matrix. The outer WHERE reuses @idTipoAuditoria and
            ' @idEmpresa on the derived table's columns.
            Dim args(2) As CmdParameter

            args(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            args(1) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
            args(2) = New CmdParameter("@annoFiscal", annoFiscal)
            ' The first table carries each job's Total, ranking and selection flag, ordered from
            ' the highest total down.
            db.ExecuteQuery(ds1, Query, CommandType.Text, args)
            ds.TblHistoricoPlan.Merge(ds1.Tables(0))
            Return ds
        End Function

        Public Function reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria(ByVal idTipoAuditoria As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idTrabajoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria
            'Propósito:Consulta la matriz que determina el trabajo de auditoria por categoria de riesgos para una empresa.
            'Recibe:id tipoauditoria,id categoria de riesgo,Id del trabajo de auditoria,año fiscal,id empresa auditora.
            'Retorna:Dataset con la información de las categorias y su orden de prioridad.
            'Creado:21/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DsHistoricoPlan
            Dim ds1 As New DataSet
            ' Uses the same three-level matrix but sums the category totals across all jobs of the
            ' audit type, giving one row per category. Example: a category at 10.00 in one job and
            ' 6.50 in another totals 16.50 and is ranked against the other categories.
            Dim Query As String = "  	SELECT idCategoriaRiesgo,descripcionCategoria,sum(Total) as Total,idTipoauditoria,nombreAuditoria,ROW_NUMBER() over(ORDER BY sum(Total) DESC) as ranking " _
                 & "	FROM " _
                 & "	( " _
                 & "		SELECT MatrizDePlaneacion.idTrabajoAuditoria,TrabajoAuditoria.nombretrabajoAuditoria, idCategoriaRiesgo,descripcionCategoria, CONVERT(decimal(10,2), SUM(resultado)) AS Total,  " _
                 & "		MatrizDePlaneacion.idEmpresa, annoFiscal  ,TrabajoAuditoria.idTipoAuditoria,tipoAuditoria.nombreAuditoria " _
                 & "		FROM (  " _
                 & "			 SELECT CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado  " _
                 & "			 FROM RespuestaFactorRiesgoTrabajoAud  " _
                 & "			 LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo  " _
                 & "			 LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso  " _
                 & "			 LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria  " _
                 & "			 LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo  " _
                 & "			 LEFT JOIN TrabajoAuditoria  " _
                 & "			 ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  " _
                 & "			 WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa  " _
                 & "			 AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal  " _
                 & "			 AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa  " _
                 & "			 AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 AND factorRiesgoTipoAuditoria.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 GROUP BY CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo ,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal " _
                 & "			 ) AS MatrizDePlaneacion  " _
                 & "		LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=MatrizDePlaneacion.idTrabajoAuditoria " _
                 & "		LEFT JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria=TrabajoAuditoria.idTipoAuditoria " _
                 & "		GROUP BY idCategoriaRiesgo, MatrizDePlaneacion.idTrabajoAuditoria, MatrizDePlaneacion.idEmpresa, annoFiscal , " _
                 & "				  TrabajoAuditoria.idTipoAuditoria ,TrabajoAuditoria.nombretrabajoAuditoria,tipoAuditoria.nombreAuditoria,descripcionCategoria " _
                 & "		HAVING TrabajoAuditoria.idTipoAuditoria=@idTipoAuditoria " _
                 & "	) AS MatrizDePlaneacionPorTrabajoAuditoria " _
                 & "	GROUP BY idCategoriaRiesgo,descripcionCategoria,idTipoauditoria,nombreAuditoria " _
                 & "	ORDER BY  sum(Total) DESC "
            Dim args(4) As CmdParameter

            ' A zero audit type is sent as DBNull. In this query the type is compared with =, so
            ' the value bound here decides which jobs and weights count.
            If idTipoAuditoria = 0 Then
                args(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            End If
            ' A zero job id or zero category becomes DBNull before binding, following the same
            ' zero-means-empty convention as the other report methods.
            If idTrabajoAuditoria = 0 Then
                args(1) = New CmdParameter("@idTrabajoAuditoria", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)
            End If
            If idCategoriaRiesgo = 0 Then
                args(2) = New CmdParameter("@idcategoriaRiesgo", DBNull.Value)
            Else
                args(2) = New CmdParameter("@idcategoriaRiesgo", idCategoriaRiesgo)
            End If

            ' Year and auditing company are always bound as given. The auditing company fills
            ' @idEmpresa.
            args(3) = New CmdParameter("@annoFiscal", annoFiscal)
            args(4) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
            db.ExecuteQuery(ds1, Query, CommandType.Text, args)
            ds.TblHistoricoPlan.Merge(ds1.Tables(0))
            Return ds
        End Function

        Public Function reporteConsultarValoresMatrizEspecificoPlanAnualporcategoriaRiesgo(ByVal idTipoAuditoria As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idTrabajoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizEspecificoPlanAnualporcategoriaRiesgo
            'Propósito:Consulta la matriz que determina el trabajo de auditoria por categoria de riesgos para una empresa.
            'Recibe:id tipoauditoria,id categoria de riesgo,Id del trabajo de auditoria,año fiscal,id empresa auditora.
            'Retorna:Dataset con la información de los trabajos de auditoria de la categoria y su orden de prioridad.
            'Creado:21/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DsHistoricoPlan
            Dim ds1 As New DataSet
            ' Lists the jobs of one risk category with that category's total in each job, ranked
            ' by Total. Rows are not summed across jobs here. Each row is one category-and-job
            ' pair taken from the middle level of the matrix. Example: the category scoring 12.00
            ' in job A and 9.75 in job B returns two rows ranked 1 and 2.
            Dim Query As String = "  	SELECT idCategoriaRiesgo,descripcionCategoria,idTrabajoauditoria,nombretrabajoauditoria,Total,idTipoauditoria,nombreAuditoria,ROW_NUMBER() over(ORDER BY Total DESC) as ranking " _
                 & " 	FROM " _
                 & "	( " _
                 & "		SELECT MatrizDePlaneacion.idTrabajoAuditoria,TrabajoAuditoria.nombretrabajoAuditoria, idCategoriaRiesgo,descripcionCategoria, CONVERT(decimal(10,2), SUM(resultado)) AS Total,  " _
                 & "		MatrizDePlaneacion.idEmpresa, annoFiscal  ,TrabajoAuditoria.idTipoAuditoria,tipoAuditoria.nombreAuditoria " _
                 & "		FROM (  " _
                 & "			 SELECT CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado  " _
                 & "			 FROM RespuestaFactorRiesgoTrabajoAud  " _
                 & "			 LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo  " _
                 & "			 LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso  " _
                 & "			 LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria  " _
                 & "			 LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo  " _
                 & "			 LEFT JOIN TrabajoAuditoria  " _
                 & "			 ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria  " _
                 & "			 WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa  " _
                 & "			 AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal  " _
                 & "			 AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa  " _
                 & "			 AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa  " _
                 & "			 AND FactorRiesgoCategoriaInternas.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 AND factorRiesgoTipoAuditoria.idTipoAuditoria = @idTipoAuditoria  " _
                 & "			 GROUP BY CategoriaRiesgo.descripcionCategoria,idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal,  " _
                 & "			 ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo ,  " _
                 & "			 FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal " _
                 & "			 ) AS MatrizDePlaneacion  " _
                 & "		LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria=MatrizDePlaneacion.idTrabajoAuditoria " _
                 & "		LEFT JOIN TipoAuditoria ON TipoAuditoria.idTipoAuditoria=TrabajoAuditoria.idTipoAuditoria " _
                 & "		GROUP BY idCategoriaRiesgo, MatrizDePlaneacion.idTrabajoAuditoria, MatrizDePlaneacion.idEmpresa, annoFiscal , " _
                 & "				  TrabajoAuditoria.idTipoAuditoria ,TrabajoAuditoria.nombretrabajoAuditoria,tipoAuditoria.nombreAuditoria,descripcionCategoria " _
                 & "		HAVING TrabajoAuditoria.idTipoAuditoria=@idTipoAuditoria " _
                 & "	) AS MatrizDePlaneacionPorTrabajoAuditoria " _
                 & "	WHERE idcategoriaRiesgo=@idCategoriaRiesgo " _
                 & "	ORDER BY  Total DESC  "


            ' Five parameters, prepared with the same zero-to-DBNull rules as the category matrix.
            Dim args(4) As CmdParameter
            If idTipoAuditoria = 0 Then
                args(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            End If
            If idTrabajoAuditoria = 0 Then
                args(1) = New CmdParameter("@idTrabajoAuditoria", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idTrabajoAuditoria", idTrabajoAuditoria)
            End If
            ' The category is compared with = in the outer WHERE. A DBNull from a zero category
            ' therefore matches no row there, since comparisons with NULL are never true.
            If idCategoriaRiesgo = 0 Then
                args(2) = New CmdParameter("@idcategoriaRiesgo", DBNull.Value)
            Else
                args(2) = New CmdParameter("@idcategoriaRiesgo", idCategoriaRiesgo)
            End If

            ' Year and auditing company are bound without any zero check.
            args(3) = New CmdParameter("@annoFiscal", annoFiscal)
            args(4) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
            db.ExecuteQuery(ds1, Query, CommandType.Text, args)
            ds.TblHistoricoPlan.Merge(ds1.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' Ranks the risk categories of a single audited company within a sector and plan. It also
        ''' returns the sector name. The comma join of FactorRiesgoCategoria and ModeloCategoria,
        ''' with the idModeloCategoria condition, acts as an inner join. With a NULL category,
        ''' ISNULL compares each category with itself and every category is included.
        ''' </summary>
        Public Function reporteExpoRiesgosporEmpresa(ByVal annoFiscal As Integer, ByVal idCategoriaRiesgo As Integer, _
            ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer, ByVal idEmpresa As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteExpoRiesgosporEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ConsultaSegunEmpresa As New DsHistoricoPlan
            Dim ds As New DataSet
            Dim Query As String = "   SELECT  peso.idCategoriaRiesgo, descripcionCategoria, ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total,  impacto.idSector ,sectoreconomico.nombresector,ROW_NUMBER() over(order by ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc) as ranking            " _
                 & " FROM  " _
                 & "(  " _
                 & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada ,idSector " _
                 & " FROM HistoricoExpoARiesgosFactor " _
                 & " LEFT Join empresa ON empresa.idEmpresa=HistoricoExpoARiesgosFactor.idEmpresaAuditada " _
                 & " WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria and HistoricoExpoAriesgosFactor.idempresaAuditora=@idEmpresaAuditora  " _
                 & " AND empresa.idSector = @idSector " _
                 & " ) AS IMPACTO  " _
                 & " INNER JOIN " _
                 & "(  " _
                 & " SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo ,fc.idSector,mc.idCategoriaRiesgo " _
                 & " FROM FactorRiesgoCategoria fc, ModeloCategoria mc  " _
                 & " WHERE  mc.idCategoriaRiesgo = ISNULL(@idCategoriaRiesgo , mc.idCategoriaRiesgo ) " _
                      & " AND fc.idSector = @idSector and fc.annoFiscal=@idPlanAnualAuditoria and mc.annoFiscal=@idPlanAnualAuditoria and fc.idEmpresaAuditora = @idEmpresaAuditora" _
                  & " AND fc.idModeloCategoria = mc.idModeloCategoria and fc.idEmpresaAuditora=@idEmpresaAuditora" _
 & "  ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo  " _
 & " LEFT JOIN sectoreconomico on impacto.idSector=sectoreconomico.idSector " _
 & " LEFT JOIN empresa on impacto.idEmpresaAuditada=empresa.idEmpresa " _
 & " LEFT JOIN categoriaRiesgo on peso.idCategoriaRiesgo=categoriariesgo.idCategoriaRiesgo " _
 & " WHERE impacto.idEmpresaAuditada=@idempresa " _
 & " GROUP BY PESO.idSector,peso.idCategoriaRiesgo,impacto.idSector,sectoreconomico.nombresector,descripcionCategoria " _
     & " ORDER BY ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc "


            ' Zero year, sector or category becomes DBNull. Year and sector are compared with = in
            ' the query, so only the category uses the NULL as a wildcard. The audited company is
            ' always bound as given.
            Dim args(4) As CmdParameter
            If annoFiscal = 0 Then
                args(0) = New CmdParameter("@idPlanAnualAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idPlanAnualAuditoria", annoFiscal)
            End If

            If idSector = 0 Then
                args(1) = New CmdParameter("@idSector", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idSector", idSector)
            End If
            If idCategoriaRiesgo = 0 Then
                args(2) = New CmdParameter("@idCategoriaRiesgo", DBNull.Value)
            Else
                args(2) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            End If
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            args(4) = New CmdParameter("@idEmpresa", idEmpresa)
            ' The ranked categories of the company are merged into TblHistoricoPlan of a fresh
            ' DsHistoricoPlan.
            db.ExecuteQuery(ds, Query, CommandType.Text, args)
            ConsultaSegunEmpresa.TblHistoricoPlan.Merge(ds.Tables(0))
            Return ConsultaSegunEmpresa
        End Function

        Public Function reporteConsultarValoresMatrizPlanAnualporEmpresaycategoria(ByVal annoFiscal As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.reporteConsultarValoresMatrizPlanAnualporEmpresaycategoria
            'Propósito:Consulta la matriz que determina la prioridad de las categorias de riesgo de un sector.
            'Recibe:año fiscal,id categoria de riesgo,id sector,id empresa auditora.
            'Retorna:Dataset con la información de las categorias y su orden de prioridad.
            'Creado:21/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ConsultaSegunEmpresa As New DsHistoricoPlan
            Dim ds As New DataSet
            ' Same category ranking as the per-company report but without the audited-company
            ' filter. Weighted impacts of every company in the sector are summed per category.
            ' Example: category C scoring 10 in one company and 14 in another totals 24.00.
            Dim Query As String = "   SELECT  peso.idCategoriaRiesgo, descripcionCategoria, ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) as total,  impacto.idSector ,sectoreconomico.nombresector,ROW_NUMBER() over(order by ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc) as ranking " _
                 & "            FROM  " _
                 & "(  " _
                 & "SELECT impactoExpoRiesgo ,idFactorRiesgo,idEmpresaAuditada ,idSector " _
                 & " FROM HistoricoExpoARiesgosFactor " _
                 & " LEFT Join empresa ON empresa.idEmpresa=HistoricoExpoARiesgosFactor.idEmpresaAuditada " _
                 & " WHERE idPlanAnualAuditoria = @idPlanAnualAuditoria and HistoricoExpoAriesgosFactor.idempresaAuditora=@idEmpresaAuditora " _
                 & "  AND empresa.idSector = @idSector " _
                 & " ) AS IMPACTO  " _
                 & " INNER JOIN " _
                 & "(  " _
                 & " SELECT fc.pesoCategoriaFactor ,fc.idFactorriesgo ,fc.idSector,mc.idCategoriaRiesgo " _
                 & " FROM FactorRiesgoCategoria fc, ModeloCategoria mc  " _
                 & " WHERE  mc.idCategoriaRiesgo = ISNULL(@idCategoriaRiesgo , mc.idCategoriaRiesgo ) " _
                 & " AND fc.idSector = @idSector and fc.annoFiscal=@idPlanAnualAuditoria and mc.annoFiscal=@idPlanAnualAuditoria and fc.idEmpresaAuditora = @idEmpresaAuditora" _
                 & " AND fc.idModeloCategoria = mc.idModeloCategoria and fc.idEmpresaAuditora=@idEmpresaAuditora" _
 & "  ) AS PESO on IMPACTO.idFactorRiesgo=PESO.idFactorRiesgo  " _
 & " LEFT JOIN sectoreconomico on impacto.idSector=sectoreconomico.idSector " _
 & " LEFT JOIN empresa on impacto.idEmpresaAuditada=empresa.idEmpresa " _
 & " LEFT JOIN categoriaRiesgo on peso.idCategoriaRiesgo=categoriariesgo.idCategoriaRiesgo " _
 & " group by PESO.idSector,peso.idCategoriaRiesgo,impacto.idSector,sectoreconomico.nombresector,descripcionCategoria " _
     & " order by ROUND( SUM((impactoexpoRiesgo*pesoCategoriaFactor)/100) ,2) desc "


            ' Four parameters. Zeros become DBNull following the same convention, and the category
            ' is the only parameter the query wraps in ISNULL.
            Dim args(3) As CmdParameter
            If annoFiscal = 0 Then
                args(0) = New CmdParameter("@idPlanAnualAuditoria", DBNull.Value)
            Else
                args(0) = New CmdParameter("@idPlanAnualAuditoria", annoFiscal)
            End If

            If idSector = 0 Then
                args(1) = New CmdParameter("@idSector", DBNull.Value)
            Else
                args(1) = New CmdParameter("@idSector", idSector)
            End If
            If idCategoriaRiesgo = 0 Then
                args(2) = New CmdParameter("@idCategoriaRiesgo", DBNull.Value)
            Else
                args(2) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            End If
            args(3) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
            ' The sector-wide category ranking fills the typed plan table, ordered by total
            ' descending.
            db.ExecuteQuery(ds, Query, CommandType.Text, args)
            ConsultaSegunEmpresa.TblHistoricoPlan.Merge(ds.Tables(0))
            Return ConsultaSegunEmpresa
        End Function

        Public Function MatrizPlanAnual(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajo As String) As System.Data.DataSet Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor.MatrizPlanAnual
            'Propósito:Consulta la matriz que determina el trabajo de auditoria por categoria de riesgos para una empresa.
            'Recibe:id empresa,año fiscal,Id del trabajo de auditoria.
            'Retorna:Dataset con la información de las categorias y su impacto por trabajo de auditoria.
            'Creado:21/03/2011
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Gives per-category impact for each job of one company and year, without ranking. The
            ' audit type is taken from each job's own TrabajoAuditoria row instead of a parameter,
            ' so every job is weighed with the weights of its own type. HAVING keeps only pairs
            ' whose rounded total is above 0. Example: a total of 0.004 rounds to 0.00 and is
            ' dropped, while 0.005 rounds to 0.01 and stays.
            Dim query As String = "SELECT idTrabajoAuditoria, idCategoriaRiesgo, CONVERT(decimal(10,2), SUM(resultado)) AS Impacto, idEmpresa, annoFiscal FROM ( SELECT idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, ponderacionfactor,sum(pesoRespuestas) as puntajeobtenido, (ponderacionfactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo, FactorRiesgoCategoriaInternas.pesoCategoriaFactor, (FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionfactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado FROM RespuestaFactorRiesgoTrabajoAud LEFT JOIN factorRiesgotipoauditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo LEFT JOIN FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso LEFT JOIN ModeloCategoria ON FactorRiesgoCategoriaInternas.idModelocategoria = ModeloCategoria.idModeloCategoria LEFT JOIN CategoriaRiesgo ON Modelocategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo LEFT JOIN TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria WHERE RespuestaFactorRiesgoTrabajoAud.idempresa = @idEmpresa AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal AND factorRiesgoTipoAuditoria.idEmpresa = @idEmpresa AND factorRiesgoTipoAuditoria.annoFiscal = @annoFiscal AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria = IsNull(@idTrabajo, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria) AND FactorRiesgoCategoriaInternas.idTipoAuditoria = trabajoAuditoria.idTipoAuditoria AND factorRiesgoTipoAuditoria.idTipoAuditoria = trabajoAuditoria.idTipoAuditoria GROUP BY idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, ponderacionFactor, TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo , FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal) AS MatrizDePlaneacion GROUP BY idCategoriaRiesgo, idTrabajoAuditoria, idEmpresa, annoFiscal HAVING CONVERT(decimal(10,2), SUM(Resultado)) > 0 "
            Dim args(2) As CmdParameter
            args(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args(1) = New CmdParameter("@annoFiscal", annoFiscal)
            ' The job id arrives as a String. An empty string is sent as DBNull so that
            ' IsNull(@idTrabajo, column) includes every job. Any other text is bound as received.
            If idTrabajo = "" Then
                args(2) = New CmdParameter("@idTrabajo", DBNull.Value)
            Else
                args(2) = New CmdParameter("@idTrabajo", idTrabajo)
            End If
            Dim ds As New DataSet
            ' The caller receives the untyped DataSet directly, with one row per job and category
            ' in its first table.
            db.ExecuteQuery(ds, query, CommandType.Text, args)
            Return ds
        End Function
#End Region
    End Class

End Namespace
