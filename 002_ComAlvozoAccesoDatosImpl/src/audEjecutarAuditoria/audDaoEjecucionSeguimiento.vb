' Reads and writes the follow-up of audit recommendations. It covers response plans with
' commitment dates, the answers recorded for each plan at each cut-off date, and the cut-off dates
' of each study and stage. Every method gets the database service from LocalizadorAccesoDatos,
' binds named CmdParameter values to a fixed SQL text, and returns either a new DataSet or an
' ExecuteNonQuery count. Reports are grouped by scenario or by checklist site and count states 1
' to 5; a plan with no matching state is counted as state 2. Answers are keyed by a cut-off id,
' which ConsultarMaximaFechadeCorte reads back for a study and stage after GuardarFechadeCorte
' stores it.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
''' <summary>
''' The class holds no fields, so calls share no state beyond the database. Each method asks
''' LocalizadorAccesoDatos for the service at its start. Only GuardarFechadeCorte and
''' GuardarRespuestaEstadoAtencion call Close on it.
''' </summary>
Public Class audDaoEjecucionSeguimiento

    Public Function ConsultarRecomendacionesPendientesEmpresa(idEmpresa As Integer, TipoResponsabilidad As String, TipoSeguimiento As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' FechaUltimoSeguimiento groups the plan's answers by cut-off. Each group holds a single
        ' cut-off id, so the HAVING keeps every group, and TOP 1 with ORDER BY FechaCorte DESC
        ' picks the latest cut-off date at which the plan was answered. Respuesta and
        ' idEjecucionSeguimiento fall back to 0 when the plan has no answer. The final WHERE
        ' compares the commitment date with GETDATE(), the database server's clock, not the
        ' application's.
        Dim sqlCommand As String = "        SELECT DISTINCT R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idPlanResponsableSeguimiento,        ISNULL(       	  ( SELECT TOP 1 F.FechaCorte        		FROM EjecucionSeguimiento E       		INNER JOIN FechaCorte F on E.idFechaCorte=F.idFechaCorte      		WHERE idPlanResponsablesSeguimiento= P.idPlanResponsableSeguimiento        		GROUP BY E.idFechaCorte,FechaCorte          		HAVING E.idFechaCorte = MAX(E.idFechaCorte)          		ORDER BY FechaCorte DESC )            ,'') AS  FechaUltimoSeguimiento,          ISNULL(E.EstadoAtencion,0) as Respuesta,isnull(E.idEjecucionSeguimiento,0) as idEjecucionSeguimiento          FROM RecomendacionesHallazgosAuditoria R         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                 AND H.idEstudio in (                                    SELECT idEstudio                                    FROM Estudio                                     WHERE idEmpresa=@idEmpresa                                    )             INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion                   AND TipoResponsabilidad=ISNULL(@TipoResponsabilidad,TipoResponsabilidad)               AND TipoSeguimiento=ISNULL(@TipoSeguimiento , TipoSeguimiento)        INNER JOIN PrioridadRecomendacionesHallazgos  PRIO                   ON R.idPrioridad= PRIO.idPrioridadRecomendacion             LEFT JOIN EjecucionSeguimiento E                      ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento          	      AND H.idEstudio in (                                    SELECT idEstudio                                    FROM Estudio                                     WHERE idEmpresa=@idEmpresa                                    )          LEFT JOIN FechaCorte FC                   ON FC.idFechaCorte= E.idFechaCorte          WHERE  P.fechaCompromiso<= GETDATE()    "

        Dim dst As New DataSet
        ' VB array bounds are upper indexes, so param(2) holds three entries, one per placeholder
        ' in the SQL text.
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEmpresa", idEmpresa)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        ' dst is passed to ExecuteQuery and then returned unchanged by this method, so the result
        ' rows are whatever ExecuteQuery places in it.
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    ''' <summary>
    ''' Lists every plan of the study for the given type pair whose finding points to a selected
    ''' site of the requested stage. The follow-up join has no cut-off condition, so a plan answered
    ''' at several cut-offs appears once per answer, each row with that answer's state. The inner
    ''' joins on Funcionario, SitioCheckList and Sitio drop plans in three cases: the employee or
    ''' checklist entry is missing, or the site belongs to another study or stage.
    ''' </summary>
    Public Function ReporteEstadoRecomendacionesporSitioPrueba(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, idEtapa As String, Optional informe As String = "") As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' A plan with no follow-up row for this study gets state 2. The EstadoNulo join (ON 1=1)
        ' attaches the description of state 2 to every row, so such plans still show a label. If
        ' state 2 is absent from the table, that join yields NULL and keeps the rows. In
        ' nombresitio, the office part is optional, but a NULL area makes the whole name NULL.
        ' Example: site 7, area A, office B, zone C gives "7-A-B-C"; with no office it gives
        ' "7-A-C".
        Dim sqlCommand As String = "       	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,  RecomendacionesHallazgosAuditoria.descripcion,  PlanResponsablesSeguimiento.fechaCompromiso,      	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,            isNULL(EstadosAtencionSeguimientoHallazgos.descripcionEstado,EstadoNulo.DescripcionEstado) as descripcionEstado,         		  h.idSitioSeleccionado,S.idSitio           , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio             ,EjecucionSeguimiento.comentario      		  FROM PlanResponsablesSeguimiento            		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario            		  		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion            		  LEFT JOIN EjecucionSeguimiento            					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento           				   AND idEstudio=@idEstudio          		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion          		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1          		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo              					   AND H.idEstudio= @idEstudio         		INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado      		INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio               AND S.idEtapa=@idEtapa      		LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea       		LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea       		LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona        		LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina        		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio         		  AND TipoSeguimiento = @TipoSeguimiento           		  AND TipoResponsabilidad=@TipoResponsabilidad    "
        ' The appended condition lands in the trailing WHERE, so the base query must keep ending
        ' in that WHERE with no ORDER BY. It tests the joined state table's column, and for plans
        ' with no follow-up that column is NULL. ISNULL treats those as state 2, so only rows in
        ' state 1 are dropped.
        If informe <> "" Then
            sqlCommand = sqlCommand + " AND ISNULL(idEstadoAtencion,2) NOT IN (1)"
        End If

        Dim dst As New DataSet
        ' Four slots here, because this query also binds @idEtapa, which is sent as the string the
        ' caller gave.
        Dim param(3) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(3) = New CmdParameter("@idEtapa", idEtapa)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Same listing, grouped by scenario instead of site: each plan's finding is joined to its
    ''' scenario through Escenario. It also inner-joins Areaorganizacional on the plan's own area,
    ''' so plans without a matching area are left out; the site listing does not apply this
    ''' condition. As there, the follow-up join has no cut-off condition, so each answer of a plan
    ''' gives a row. Plans with no state come back as state 2 with the state-2 label.
    ''' </summary>
    Public Function ReporteEstadoRecomendacionesporEscenario(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, Optional informe As String = "") As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "    SELECT  PlanResponsablesSeguimiento.idRecomendacion,RecomendacionesHallazgosAuditoria.descripcion, PlanResponsablesSeguimiento.fechaCompromiso,    	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,         isNULL(EstadosAtencionSeguimientoHallazgos.descripcionEstado,EstadoNulo.DescripcionEstado) as descripcionEstado,        h.idEscenario,E.descripcionEscenario,ejecucionSeguimiento.comentario     FROM PlanResponsablesSeguimiento        INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario        INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea        INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion        LEFT JOIN EjecucionSeguimiento        					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento       				   AND idEstudio=@idEstudio      LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion      LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1      INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo          					   AND H.idEstudio= @idEstudio       INNER JOIN Escenario E ON E.idEscenario=H.idEscenario      WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio       AND TipoSeguimiento = @TipoSeguimiento       AND TipoResponsabilidad=@TipoResponsabilidad  "
        ' The appended condition lands in the trailing WHERE, so the base query must keep ending
        ' in that WHERE with no ORDER BY. Plans with no follow-up have NULL in idEstadoAtencion
        ' and are kept as state 2; only state 1 is dropped whenever informe is non-empty.
        If informe <> "" Then
            sqlCommand = sqlCommand + " AND ISNULL(idEstadoAtencion,2) NOT IN (1)  "
        End If

        Dim dst As New DataSet
        ' Three slots, because this query has no stage placeholder.
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)

        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    ''' <summary>
    ''' Returns the earliest and latest commitment dates among the study's plans of the given type
    ''' pair. An aggregate without GROUP BY always yields exactly one row. When no plan matches,
    ''' that row is still present with MINFECHA and MAXFECHA both NULL, so callers must test for
    ''' DBNull rather than for an empty table.
    ''' </summary>
    Public Function ConsultarMaximayMinimaFechaPlanSeguimiento(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT MIN(FechaCompromiso) MINFECHA,MAX(FechaCompromiso) MAXFECHA  FROM PlanResponsablesSeguimiento  WHERE TipoResponsabilidad=@TipoResponsabilidad  AND TipoSeguimiento=@TipoSeguimiento  AND idEstudio=@idEstudio "

        Dim dst As New DataSet
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function




    ''' <summary>
    ''' Computes, across the whole study, the share of plans in each state 1 to 5 and returns it as
    ''' rows of state name and percentage. The inner query turns a missing state into 2. Because the
    ''' source also carries idEscenario and descripcionEscenario, PIVOT counts per scenario, and the
    ''' outer SELECT then sums those rows. The follow-up join has no cut-off condition, so a plan
    ''' answered at several cut-offs is counted once per answer.
    ''' </summary>
    Public Function ReporteGraficaEstadisticaEstadoRecomendaciones(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Worked example: scenario rows adding up to 2, 5, 3, 0 and 0 give a total of 10.
        ' Implantada is 2/10*100 = 20, poriniciar 50, enproceso 30, aplazada 0 and anuladas 0, and
        ' UNPIVOT emits five rows. Each sum is CAST to decimal before dividing so the fraction is
        ' kept, not truncated to 0. States outside 1 to 5 fall in no column and stay out of the
        ' total. With no matching plans every share is NULL, and UNPIVOT drops NULL values,
        ' leaving an empty result.
        Dim sqlCommand As String = "  SELECT * FROM (  	SELECT (CAST(sum([1]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 as implantada ,  	(CAST(sum([2]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100  poriniciar,  	(CAST(sum([3]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 enproceso,  	(CAST(sum([4]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 aplazada,  	(CAST(sum([5]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 anuladas   	 FROM (  		 SELECT  PlanResponsablesSeguimiento.idRecomendacion,  		 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,  			  h.idEscenario,E.descripcionEscenario  			  FROM PlanResponsablesSeguimiento    			  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario    			  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea    			  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion    			  LEFT JOIN EjecucionSeguimiento    						ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento   					   AND idEstudio=@idEstudio   			  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion  			  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1  			  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo       						   AND H.idEstudio= @idEstudio    			  INNER JOIN Escenario E ON E.idEscenario=H.idEscenario  			  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio    			  AND TipoSeguimiento = @TipoSeguimiento    			  AND TipoResponsabilidad=@TipoResponsabilidad   	)  	AS EstadoAtencion  PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado  ) AS ConsultaPorcentajes  UNPIVOT     (porcentaje FOR EstadoAtencion IN         (implantada, poriniciar,enproceso,aplazada,anuladas)  )AS unpvt "
        Dim dst As New DataSet
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    ''' <summary>
    ''' Site version of the percentage chart, with the same pivot, sum and unpivot. Here the source
    ''' carries idSitioSeleccionado, idSitio and nombresitio, so PIVOT forms one row per site
    ''' combination before the outer SELECT sums them. No stage parameter is bound, so sites of
    ''' every stage of the study count, unlike EstadisticaEstadoRecomendacionesPruebas. The
    ''' percentage arithmetic follows the trace given for the scenario chart.
    ''' </summary>
    Public Function ReporteGraficaEstadisticaEstadoRecomendacionesPruebas(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Findings whose selected site has no checklist entry, or whose site belongs to another
        ' study, are removed by the inner joins and never enter the percentages. Area, zone and
        ' office are left joins and only shape nombresitio.
        Dim sqlCommand As String = "   SELECT * FROM (      	SELECT (CAST(sum([1]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 as implantada ,      	(CAST(sum([2]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100  poriniciar,      	(CAST(sum([3]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 enproceso,      	(CAST(sum([4]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 aplazada,      	(CAST(sum([5]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 anuladas       	 FROM (      	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,      	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,      		  h.idSitioSeleccionado,S.idSitio       , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio     		  FROM PlanResponsablesSeguimiento        		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario        		  		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion        		  LEFT JOIN EjecucionSeguimiento        					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento       				   AND idEstudio=@idEstudio      		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion      		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1      		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo          					   AND H.idEstudio= @idEstudio     		INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado  		INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio  		LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea    		LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea    		LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona    		LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina    		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio       		  AND TipoSeguimiento = @TipoSeguimiento       		  AND TipoResponsabilidad=@TipoResponsabilidad       	)      	AS EstadoAtencion      PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado      ) AS ConsultaPorcentajes      UNPIVOT         (porcentaje FOR EstadoAtencion IN             (implantada, poriniciar,enproceso,aplazada,anuladas)      )AS unpvt  "
        Dim dst As New DataSet
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Builds a per-scenario state table with two summary rows by UNIONing three copies of the same
    ''' inner query. The first gives per-scenario counts, the second a row with id -1 labelled
    ''' Totales holding the column sums, and the third a row with id -2 labelled Porcentaje holding
    ''' each state's share of the grand total. The three copies must be edited together or the
    ''' summary rows stop matching the detail rows. Column names come from the first branch, and the
    ''' percentage branch's decimals make the count columns decimal in the combined result.
    ''' </summary>
    Public Function EstadisticaEstadoRecomendaciones(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Example: two scenarios with counts 1,3,2,0,0 and 1,2,1,0,0 give Totales 2,5,3,0,0 with
        ' CantidadRecomendaciones 10, and Porcentaje 20,50,30,0,0. The last Porcentaje column
        ' divides the total by itself in integer arithmetic, giving 100. ORDER BY idEscenario DESC
        ' puts scenario rows with ids above -1 first, then Totales, then Porcentaje. With no
        ' plans, PIVOT yields no scenario rows, yet both summary branches still return one row of
        ' NULLs.
        Dim sqlCommand As String = "  SELECT idEscenario,descripcionescenario, [1] implantada,[2] poriniciar,[3] enproceso,[4] aplazada ,[5] anulada  , [1]+[2]+[3]+[4]+[5] as CantidadRecomendaciones   FROM (  	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,  	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,  		  h.idEscenario,E.descripcionEscenario  		  FROM PlanResponsablesSeguimiento    		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario    		  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea    		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion    		  LEFT JOIN EjecucionSeguimiento    					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento   				   AND idEstudio=@idEstudio  		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion  		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1  		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo      					   AND H.idEstudio= @idEstudio   		  INNER JOIN Escenario E ON E.idEscenario=H.idEscenario  		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio   		  AND TipoSeguimiento = @TipoSeguimiento   		  AND TipoResponsabilidad=@TipoResponsabilidad   )  AS CONSULTA  PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado  UNION  SELECT -1,'Totales', sum([1]) ,sum([2]),sum([3]),sum([4]) ,sum([5])  , SUM([1]+[2]+[3]+[4]+[5]) FROM (  	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,  	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,  		  h.idEscenario,E.descripcionEscenario  		  FROM PlanResponsablesSeguimiento    		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario   		  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea   		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion   		  LEFT JOIN EjecucionSeguimiento    					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento   				   AND idEstudio=@idEstudio   		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion  		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1  		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo       					   AND H.idEstudio= @idEstudio   		  INNER JOIN Escenario E ON E.idEscenario=H.idEscenario  		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio    		  AND TipoSeguimiento = @TipoSeguimiento    		  AND TipoResponsabilidad=@TipoResponsabilidad   )  AS CONSULTA  PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado  UNION   SELECT -2,'Porcentaje', (CAST(sum([1]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,  (CAST(sum([2]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,  (CAST(sum([3]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,  (CAST(sum([4]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 ,  (CAST(sum([5]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100  ,   (SUM([1]+[2]+[3]+[4]+[5]))/(SUM([1]+[2]+[3]+[4]+[5]))*100   FROM (  	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,  	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,  		  h.idEscenario,E.descripcionEscenario  		  FROM PlanResponsablesSeguimiento  		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario  		  INNER JOIN Areaorganizacional ON Areaorganizacional.idArea = PlanResponsablesSeguimiento.idArea   		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion  		  LEFT JOIN EjecucionSeguimiento    					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento  				   AND idEstudio=@idEstudio   		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion  		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1  		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo       					   AND H.idEstudio= @idEstudio    		  INNER JOIN Escenario E ON E.idEscenario=H.idEscenario  		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio    		  AND TipoSeguimiento = @TipoSeguimiento    		  AND TipoResponsabilidad=@TipoResponsabilidad   )  AS CONSULTA  PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado  ORDER BY idEscenario DESC "
        Dim dst As New DataSet
        Dim param(2) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Site version of the state table, restricted to sites of the requested stage. The detail
    ''' pivot's source carries idSitioSeleccionado, idSitio and nombresitio, so one site reached
    ''' through two selected-site ids yields two detail rows. The Totales (-1) and Porcentaje (-2)
    ''' branches repeat the query with the same stage filter and follow the arithmetic traced for
    ''' EstadisticaEstadoRecomendaciones. ORDER BY idSitio DESC sorts on the first column, whose
    ''' name comes from the first branch.
    ''' </summary>
    Public Function EstadisticaEstadoRecomendacionesPruebas(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, idEtapa As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "   SELECT idSitio,nombreSitio, [1] implantada,[2] poriniciar,[3] enproceso,[4] aplazada ,[5] anulada  , [1]+[2]+[3]+[4]+[5] as CantidadRecomendaciones    FROM (      	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,      	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,      		  h.idSitioSeleccionado,S.idSitio       , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio     		  FROM PlanResponsablesSeguimiento        		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario        		  		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion        		  LEFT JOIN EjecucionSeguimiento        					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento       				   AND idEstudio=@idEstudio      		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion      		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1      		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo          					   AND H.idEstudio= @idEstudio     		INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado  		INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio           AND S.idEtapa=@idEtapa  		LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea   		LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea   		LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona    		LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina    		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio     		  AND TipoSeguimiento = @TipoSeguimiento       		  AND TipoResponsabilidad=@TipoResponsabilidad      )      AS CONSULTA      PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado      UNION      SELECT -1,'Totales', sum([1]) ,sum([2]),sum([3]),sum([4]) ,sum([5])  , SUM([1]+[2]+[3]+[4]+[5]) FROM (        	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,      	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,      		  h.idSitioSeleccionado       , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio     		  FROM PlanResponsablesSeguimiento        		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario        		  		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion        		  LEFT JOIN EjecucionSeguimiento        					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento       				   AND idEstudio=@idEstudio      		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion      		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1      		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo          					   AND H.idEstudio= @idEstudio     		INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado  		INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio           AND S.idEtapa=@idEtapa  		LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea    		LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea    		LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona    		LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina    		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio       		  AND TipoSeguimiento = @TipoSeguimiento       		  AND TipoResponsabilidad=@TipoResponsabilidad       )      AS CONSULTA      PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado      UNION       SELECT -2,'Porcentaje', (CAST(sum([1]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,      (CAST(sum([2]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,      (CAST(sum([3]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100,      (CAST(sum([4]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100 ,      (CAST(sum([5]) AS DEcimal)/(SUM([1]+[2]+[3]+[4]+[5])))*100  ,       (SUM([1]+[2]+[3]+[4]+[5]))/(SUM([1]+[2]+[3]+[4]+[5]))*100       FROM (      	  	 SELECT  PlanResponsablesSeguimiento.idRecomendacion,      	 ISNULL(idEstadoAtencion,2) AS EstadoAtencion,      		  h.idSitioSeleccionado       , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio     		  FROM PlanResponsablesSeguimiento        		  INNER JOIN Funcionario ON Funcionario.idFuncionario=PlanResponsablesSeguimiento.idFuncionario        		  		  INNER JOIN RecomendacionesHallazgosAuditoria ON PlanResponsablesSeguimiento.idRecomendacion = RecomendacionesHallazgosAuditoria.idRecomendacion        		  LEFT JOIN EjecucionSeguimiento        					ON EjecucionSeguimiento.idPlanResponsablesSeguimiento=PlanResponsablesSeguimiento.idPlanResponsableSeguimiento       				   AND idEstudio=@idEstudio      		  LEFT JOIN EstadosAtencionSeguimientoHallazgos ON  EstadosAtencionSeguimientoHallazgos.idEstadoAtencion= EjecucionSeguimiento.EstadoAtencion      		  LEFT JOIN (SELECT DescripcionEstado FROM EstadosAtencionSeguimientoHallazgos WHERE idEstadoAtencion = 2) AS EstadoNulo ON 1=1      		  INNER JOIN HallazgosAuditoria H ON RecomendacionesHallazgosAuditoria.idHallazgo= H.idHallazgo          					   AND H.idEstudio= @idEstudio     		INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado  		INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio           AND S.idEtapa=@idEtapa  		LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea    		LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea    		LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona    		LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina    		  WHERE PlanResponsablesSeguimiento.idEstudio=@idEstudio       		  AND TipoSeguimiento = @TipoSeguimiento       		  AND TipoResponsabilidad=@TipoResponsabilidad       )      AS CONSULTA      PIVOT(COUNT(idREcomendacion) FOR EstadoAtencion IN ([1],[2],[3],[4],[5])) AS Resultado      ORDER BY idSitio DESC  "
        Dim dst As New DataSet
        ' Four slots, the last carrying the stage that all three branches compare with S.idEtapa.
        Dim param(3) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(3) = New CmdParameter("@idEtapa", idEtapa)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Deletes one recorded answer by its id, the idEjecucionSeguimiento returned by the listing
    ''' queries. Those queries report 0 for a plan without an answer, and passing that 0 here
    ''' deletes nothing unless a row has that id. The id arrives as a string and is bound as is.
    ''' Unlike the two save methods, this one has no Try block and never calls Close, so any
    ''' exception from the service reaches the caller.
    ''' </summary>
    Public Function QuitarRespuesta(idEjecucionSeguimiento As String) As Integer
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "DELETE    FROM EjecucionSeguimiento  WHERE idEjecucionSeguimiento=@idEjecucionSeguimiento  "
        Dim respuesta As Integer
        Dim param(0) As CmdParameter
        param(0) = New CmdParameter("@idEjecucionSeguimiento ", idEjecucionSeguimiento)
        ' The value returned is the number of rows removed by this DELETE.
        respuesta = dats.ExecuteNonQuery(sqlCommand, CommandType.Text, param)
        Return respuesta
    End Function


    ''' <summary>
    ''' Lists the plans of one scenario that are due by a cut-off date, each with the answer
    ''' recorded at that specific cut-off id. Because the follow-up join includes E.idFechaCorte, a
    ''' plan gets at most one answer row per cut-off when answers are written through
    ''' GuardarRespuestaEstadoAtencion, whose upsert keeps one row per plan and cut-off. Respuesta
    ''' and idEjecucionSeguimiento are 0 when the plan has no answer at this cut-off, even if it was
    ''' answered at an earlier one.
    ''' </summary>
    Public Function ConsultarDatosSeguimiento(idEscenario As Integer, IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' FechaUltimoSeguimiento ignores @idFechaCorte and looks at all of the plan's answers, so
        ' it can show a cut-off later than the one requested. The FechaCorte join contributes no
        ' column. The WHERE keeps plans whose commitment date is on or before @FechaCorte, so a
        ' plan due five days after the cut-off is left out.
        Dim sqlCommand As String = "     SELECT DISTINCT R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idPlanResponsableSeguimiento,       ISNULL(      	  ( SELECT TOP 1 F.FechaCorte       		FROM EjecucionSeguimiento E       		INNER JOIN FechaCorte F on E.idFechaCorte=F.idFechaCorte       		WHERE idPlanResponsablesSeguimiento= P.idPlanResponsableSeguimiento     		GROUP BY E.idFechaCorte,FechaCorte      		HAVING E.idFechaCorte = MAX(E.idFechaCorte)       		ORDER BY FechaCorte DESC )         ,'') AS  FechaUltimoSeguimiento,         ISNULL(E.EstadoAtencion,0) as Respuesta,isnull(E.idEjecucionSeguimiento,0) as idEjecucionSeguimiento       FROM RecomendacionesHallazgosAuditoria R         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                 AND H.idEstudio=@idEstudio           INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion                AND TipoResponsabilidad=@TipoResponsabilidad                 AND TipoSeguimiento=@TipoSeguimiento          INNER JOIN PrioridadRecomendacionesHallazgos  PRIO                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion         LEFT JOIN EjecucionSeguimiento E                  ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento       	     AND H.idEstudio=@idEstudio        	     AND E.idFechaCorte= @idFechaCorte         LEFT JOIN FechaCorte FC                 ON FC.idFechaCorte= E.idFechaCorte       		AND FC.FechaCorte=@FechaCorte         WHERE H.idEscenario=@idEscenario           AND P.fechaCompromiso<= @FechaCorte     "
        Dim dst As New DataSet
        ' Six slots. The date and the cut-off id are sent as given, with none of the sentinel
        ' checks that the report methods below apply.
        Dim param(5) As CmdParameter
        param(0) = New CmdParameter("@idEscenario", idEscenario)
        param(1) = New CmdParameter("@idEstudio", IdEstudio)
        param(2) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(3) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(4) = New CmdParameter("@FechaCorte", FechaCorte)
        param(5) = New CmdParameter("@idFechaCorte", idFechaCorte)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    ''' <summary>
    ''' Report form of the pending list for all scenarios of the study, adding the scenario, the
    ''' responsible employee and that employee's position. Inner joins on Escenario, Funcionario and
    ''' Cargo drop plans whose scenario, employee or position record is missing. The follow-up join
    ''' again matches only the requested cut-off id, so Respuesta reports the answer given at that
    ''' cut-off, with 0 meaning none.
    ''' </summary>
    Public Function ReporteRecomendacionesPendientesEscenario(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "     SELECT DISTINCT R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idPlanResponsableSeguimiento,       ISNULL(      	  ( SELECT TOP 1 F.FechaCorte       		FROM EjecucionSeguimiento E       		INNER JOIN FechaCorte F on E.idFechaCorte=F.idFechaCorte       		WHERE idPlanResponsablesSeguimiento= P.idPlanResponsableSeguimiento     		GROUP BY E.idFechaCorte,FechaCorte      		HAVING E.idFechaCorte = MAX(E.idFechaCorte)       		ORDER BY FechaCorte DESC )         ,'') AS  FechaUltimoSeguimiento,         ISNULL(E.EstadoAtencion,0) as Respuesta,isnull(E.idEjecucionSeguimiento,0) as idEjecucionSeguimiento       ,H.idEscenario  ,ER.descripcionEscenario,P.idFuncionario,F.nombreFuncionario      ,CF.idCargo,CF.NombreCargo        FROM RecomendacionesHallazgosAuditoria R         INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                 AND H.idEstudio=@idEstudio           INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion                AND TipoResponsabilidad=@TipoResponsabilidad                 AND TipoSeguimiento=@TipoSeguimiento          INNER JOIN PrioridadRecomendacionesHallazgos  PRIO                 ON R.idPrioridad= PRIO.idPrioridadRecomendacion         LEFT JOIN EjecucionSeguimiento E                  ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento       	     AND H.idEstudio=@idEstudio        	     AND E.idFechaCorte= @idFechaCorte         LEFT JOIN FechaCorte FC                 ON FC.idFechaCorte= E.idFechaCorte       		AND FC.FechaCorte=@FechaCorte         INNER JOIN Escenario ER ON   ER.idEscenario=H.idEscenario      INNER JOIN Funcionario F ON   F.idFuncionario=P.idFuncionario      INNER JOIN Cargo CF ON CF.idCargo=F.idCargo      WHERE             P.fechaCompromiso<= @FechaCorte     "
        Dim dst As New DataSet
        Dim param(4) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        ' A FechaCorte equal to the literal compared here is bound as NULL instead of a date. The
        ' literal reads the same whether parsed day-first or month-first, so VB's implicit
        ' String-to-Date conversion for this comparison gives one date under any culture.
        If FechaCorte = "01/01/1900" Then
            param(3) = New CmdParameter("@FechaCorte", DBNull.Value)
        Else
            param(3) = New CmdParameter("@FechaCorte", FechaCorte)
        End If
        ' idFechaCorte is an Integer, and VB converts the string "0" to a number for this
        ' comparison. A 0 is bound as NULL. Since E.idFechaCorte = NULL is never true, the
        ' follow-up join then matches nothing, and every plan reports Respuesta 0 and
        ' idEjecucionSeguimiento 0.
        If idFechaCorte = "0" Then
            param(4) = New CmdParameter("@idFechaCorte", DBNull.Value)
        Else
            param(4) = New CmdParameter("@idFechaCorte", idFechaCorte)
        End If

        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Site form of the pending report. Each plan's finding is followed to its selected site
    ''' through SitioCheckList and Sitio, and the row adds nombresitio, the employee and the
    ''' position. AreaOrganizacional and EstudioArea are inner joins here, so sites missing either
    ''' are left out, while zone and office stay optional. The Sitio join has no study or stage
    ''' condition; rows are tied to the study only through the finding's idEstudio.
    ''' </summary>
    Public Function ReporteRecomendacionesPendientesPrueba(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "        SELECT DISTINCT R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idPlanResponsableSeguimiento,           ISNULL(          	  ( SELECT TOP 1 F.FechaCorte           		FROM EjecucionSeguimiento E           		INNER JOIN FechaCorte F on E.idFechaCorte=F.idFechaCorte           		WHERE idPlanResponsablesSeguimiento= P.idPlanResponsableSeguimiento      		GROUP BY E.idFechaCorte,FechaCorte          		HAVING E.idFechaCorte = MAX(E.idFechaCorte)       		ORDER BY FechaCorte DESC )             ,'') AS  FechaUltimoSeguimiento,             ISNULL(E.EstadoAtencion,0) as Respuesta,isnull(E.idEjecucionSeguimiento,0) as idEjecucionSeguimiento,Sitio.idSitio           ,(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio          ,P.idFuncionario,F.nombreFuncionario          ,CF.idCargo,CF.NombreCargo          FROM RecomendacionesHallazgosAuditoria R             INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                     AND H.idEstudio=@idEstudio               INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion                    AND TipoResponsabilidad=@TipoResponsabilidad                     AND TipoSeguimiento=@TipoSeguimiento              INNER JOIN PrioridadRecomendacionesHallazgos  PRIO                     ON R.idPrioridad= PRIO.idPrioridadRecomendacion             LEFT JOIN EjecucionSeguimiento E                      ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento           	     AND H.idEstudio=@idEstudio            	     AND E.idFechaCorte= @idFechaCorte             LEFT JOIN FechaCorte FC                     ON FC.idFechaCorte= E.idFechaCorte           		AND FC.FechaCorte=@FechaCorte           INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado=H.idSitioSeleccionado      INNER JOIN Sitio ON SitioCheckList.idSitio=Sitio.idSitio      INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea      INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea      LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona      LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina      INNER JOIN Funcionario F ON   F.idFuncionario=P.idFuncionario      INNER JOIN Cargo CF ON CF.idCargo=F.idCargo        WHERE   P.fechaCompromiso<= @FechaCorte "
        Dim dst As New DataSet
        Dim param(4) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        ' Same sentinel handling as the scenario report: the sentinel date and a cut-off id of 0
        ' are each bound as NULL instead of their value.
        If FechaCorte = "01/01/1900" Then
            param(3) = New CmdParameter("@FechaCorte", DBNull.Value)
        Else
            param(3) = New CmdParameter("@FechaCorte", FechaCorte)
        End If
        If idFechaCorte = "0" Then
            param(4) = New CmdParameter("@idFechaCorte", DBNull.Value)
        Else
            param(4) = New CmdParameter("@idFechaCorte", idFechaCorte)
        End If
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Per-site counterpart of ConsultarDatosSeguimiento, with the same columns and the same
    ''' cut-off-specific follow-up join, but filtered by the finding's selected site instead of its
    ''' scenario. FechaUltimoSeguimiento again spans every cut-off of the plan, and the date and
    ''' cut-off id are bound as given.
    ''' </summary>
    Public Function ConsultarDatosSeguimientoPruebas(idSitioSeleccionado As Integer, IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "        SELECT DISTINCT R.idRecomendacion,R.descripcion,PRIO.descripcion as descripcionprioridad ,P.Fechacompromiso,P.idPlanResponsableSeguimiento,           ISNULL(          	  ( SELECT TOP 1 F.FechaCorte           		FROM EjecucionSeguimiento E           		INNER JOIN FechaCorte F on E.idFechaCorte=F.idFechaCorte           		WHERE idPlanResponsablesSeguimiento= P.idPlanResponsableSeguimiento      		GROUP BY E.idFechaCorte,FechaCorte          		HAVING E.idFechaCorte = MAX(E.idFechaCorte)       		ORDER BY FechaCorte DESC )             ,'') AS  FechaUltimoSeguimiento,             ISNULL(E.EstadoAtencion,0) as Respuesta,isnull(E.idEjecucionSeguimiento,0) as idEjecucionSeguimiento           FROM RecomendacionesHallazgosAuditoria R             INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                     AND H.idEstudio=@idEstudio               INNER JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion=R.idRecomendacion                    AND TipoResponsabilidad=@TipoResponsabilidad                     AND TipoSeguimiento=@TipoSeguimiento              INNER JOIN PrioridadRecomendacionesHallazgos  PRIO                     ON R.idPrioridad= PRIO.idPrioridadRecomendacion             LEFT JOIN EjecucionSeguimiento E                      ON E.idPlanResponsablesSeguimiento=P.idPlanResponsableSeguimiento           	     AND H.idEstudio=@idEstudio            	     AND E.idFechaCorte= @idFechaCorte             LEFT JOIN FechaCorte FC                     ON FC.idFechaCorte= E.idFechaCorte           		AND FC.FechaCorte=@FechaCorte             WHERE H.idSitioSeleccionado=@idSitioSeleccionado               AND P.fechaCompromiso<= @FechaCorte    "
        Dim dst As New DataSet
        Dim param(5) As CmdParameter
        param(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        param(1) = New CmdParameter("@idEstudio", IdEstudio)
        param(2) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(3) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(4) = New CmdParameter("@FechaCorte", FechaCorte)
        param(5) = New CmdParameter("@idFechaCorte", idFechaCorte)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Returns the answer-state catalogue, or one entry of it. The default empty string is bound as
    ''' NULL, and so is Nothing, because VB's = treats Nothing as equal to an empty string. ISNULL
    ''' then falls back to the column, so every state is returned. Any other value is bound as
    ''' given; a value with no matching state yields an empty table.
    ''' </summary>
    Public Function ConsultarRespuestaEstadoAtencion(Optional idRespuesta As String = "") As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT  idEstadoAtencion,DescripcionEstado  FROM EstadosAtencionSeguimientoHallazgos   WHERE idEstadoAtencion= ISNULL(@idRespuesta,idEstadoAtencion) "
        Dim dst As New DataSet
        Dim param(0) As CmdParameter
        If idRespuesta = "" Then
            param(0) = New CmdParameter("@idRespuesta", DBNull.Value)
        Else
            param(0) = New CmdParameter("@idRespuesta", idRespuesta)
        End If
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    Public Function ConsultarEscenariosConRecomendacionespendientes(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT DISTINCT H.idEscenario ,ER.descripcionEscenario, (CONVERT(VARCHAR, H.idEscenario) + ' - ' + ER.descripcionEscenario) AS descripcionLista  FROM PlanResponsablesSeguimiento P  INNER JOIN RecomendacionesHallazgosAuditoria R ON P.idRecomendacion=R.idrecomendacion  INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                                AND H.idEstudio=@idEstudio  INNER JOIN Escenario ER  ON ER.idEscenario= H.idEscenario   WHERE P.idEstudio= @idEstudio  AND tipoResponsabilidad=@TipoResponsabilidad  AND TipoSeguimiento=@TipoSeguimiento  AND FechaCompromiso < = @FechaCorte  AND idPlanResponsableSeguimiento NOT IN (  		SELECT idPlanResponsablesSeguimiento  		FROM EjecucionSeguimiento  		INNER JOIN FechaCorte ON EjecucionSeguimiento.idFechaCorte= FechaCorte.idFechaCorte  		WHERE EstadoAtencion IN (1,5)  		AND FechaCorte<@FechaCorte  ) "
        Dim dst As New DataSet
        Dim param(4) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(3) = New CmdParameter("@FechaCorte", FechaCorte)
        param(4) = New CmdParameter("@idFechaCorte", idFechaCorte)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function


    ''' <summary>
    ''' Site counterpart of the scenario list, limited to sites of the requested stage. The
    ''' exclusion subquery looks only at cut-offs of the same stage, through FechaCorte.Etapa, so a
    ''' closing answer given at a cut-off of another stage does not remove the plan. nombresitio and
    ''' descripcionLista hold the same text, built from site id, area, optional office and optional
    ''' zone. DISTINCT returns one row per site and selected-site pair.
    ''' </summary>
    Public Function ConsultarSitiosConRecomendacionespendientes(IdEstudio As Integer, TipoResponsabilidad As String, TipoSeguimiento As String, FechaCorte As Date, idFechaCorte As Integer, idEtapa As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "    SELECT DISTINCT S.idSitio,H.idSitioSeleccionado    , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio     , (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as descripcionLista     FROM PlanResponsablesSeguimiento P      INNER JOIN RecomendacionesHallazgosAuditoria R ON P.idRecomendacion=R.idrecomendacion      INNER JOIN HallazgosAuditoria H ON H.idHallazgo=R.idHallazgo                                    AND H.idEstudio=@idEstudio      INNER JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=H.idSitioSeleccionado     	INNER JOIN Sitio S ON S.idSitio=SC.idSitio and S.idEstudio=@idEstudio             AND S.idEtapa=@idEtapa   	LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea      	LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea      	LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona       	LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina      WHERE P.idEstudio= @idEstudio      AND tipoResponsabilidad=@TipoResponsabilidad      AND TipoSeguimiento=@TipoSeguimiento      AND FechaCompromiso < = @FechaCorte      AND idPlanResponsableSeguimiento NOT IN (      		SELECT idPlanResponsablesSeguimiento      		FROM EjecucionSeguimiento      		INNER JOIN FechaCorte ON EjecucionSeguimiento.idFechaCorte= FechaCorte.idFechaCorte      		WHERE EstadoAtencion IN (1,5)      		AND FechaCorte<@FechaCorte AND Etapa=@idEtapa     )  "
        Dim dst As New DataSet
        Dim param(5) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@TipoResponsabilidad", TipoResponsabilidad)
        param(2) = New CmdParameter("@TipoSeguimiento", TipoSeguimiento)
        param(3) = New CmdParameter("@FechaCorte", FechaCorte)
        param(4) = New CmdParameter("@idFechaCorte", idFechaCorte)
        param(5) = New CmdParameter("@idEtapa", idEtapa)
        ' idEtapa feeds both the Sitio stage filter and the Etapa check inside the exclusion
        ' subquery.
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Stores a new cut-off date for a study and stage and returns the count ExecuteNonQuery
    ''' reports, or -1 when anything in the Try throws. The Catch discards the exception, so callers
    ''' see only -1. Finally runs after the return value is computed, so Close is reached on both
    ''' paths.
    ''' </summary>
    Public Function GuardarFechadeCorte(idEstudio As Integer, fechaCorte As Date, Estado As String, Etapa As String) As Integer
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Estado and Etapa are stored as the strings given. ConsultarMaximaFechadeCorte and the
        ' site pending list later match Etapa against the stage they receive.
        Dim sqlCommand As String = "   INSERT INTO FechaCorte (FechaCorte, Estado, Etapa,  idEstudio)                  VALUES (@FechaCorte, @Estado, @Etapa,  @idEstudio) "
        Try
            Dim param(3) As CmdParameter
            param(0) = New CmdParameter("@idEstudio ", idEstudio)
            param(1) = New CmdParameter("@FechaCorte", fechaCorte)
            param(2) = New CmdParameter("@Estado", Estado)
            param(3) = New CmdParameter("@Etapa", Etapa)
            Return dats.ExecuteNonQuery(sqlCommand, CommandType.Text, param)

        Catch ex As Exception
            Return -1
        Finally
            dats.Close()
        End Try
    End Function


    ''' <summary>
    ''' Returns the most recently inserted cut-off of a study and stage, chosen by highest
    ''' idFechaCorte, not by latest date. Grouping by idFechaCorte makes MAX(Fechacorte) simply that
    ''' row's own date. Example: if id 4 has a later date and id 5 an earlier one, the query returns
    ''' id 5 with its earlier date. With no cut-off stored, the grouped query has no groups and the
    ''' table is empty.
    ''' </summary>
    Public Function ConsultarMaximaFechadeCorte(IdEstudio As Integer, Etapa As String) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT  TOP 1  MAX(Fechacorte) as MaximaFechaCorte,idFechaCorte  FROM fechaCorte  WHERE idEstudio =@idEstudio  AND Etapa= @Etapa   GROUP BY  idFechaCorte  ORDER BY idFechaCorte DESC "
        Dim dst As New DataSet
        Dim param(1) As CmdParameter
        param(0) = New CmdParameter("@idEstudio", IdEstudio)
        param(1) = New CmdParameter("@Etapa", Etapa)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Fetches the answer recorded for a plan at one cut-off. Grouping by every selected column,
    ''' idEjecucionSeguimiento included, makes each group a single row. The HAVING therefore keeps
    ''' all of them, and TOP 1 with ORDER BY idEjecucionSeguimiento DESC selects the row with the
    ''' highest id. When answers are written through GuardarRespuestaEstadoAtencion there is at most
    ''' one such row. The table is empty when the plan has no answer at that cut-off.
    ''' </summary>
    Public Function ConsultarTablaEjecucionSeguimientoporIdPlanResponsables(idPlan As Integer, idFechaCorte As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT TOP 1 idPlanresponsablesSeguimiento,EstadoAtencion,comentario,idFechaCorte,idEjecucionSeguimiento  FROM EjecucionSeguimiento WHERE idPlanresponsablesSeguimiento =@idPlan  AND idFechaCorte = @idFechaCorte GROUP BY  idPlanresponsablesSeguimiento,EstadoAtencion,comentario,idFechaCorte,idEjecucionSeguimiento  HAVING idEjecucionSeguimiento=MAX(idEjecucionSeguimiento)  ORDER BY idEjecucionSeguimiento DESC "
        Dim dst As New DataSet
        Dim param(1) As CmdParameter
        param(0) = New CmdParameter("@idPlan", idPlan)
        param(1) = New CmdParameter("@idFechaCorte", idFechaCorte)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function
    ''' <summary>
    ''' Returns the highest answer id of a plan across all cut-offs. MAX without GROUP BY always
    ''' yields one row, whose value is NULL when the plan has no answer, so callers get a DBNull
    ''' cell rather than an empty table.
    ''' </summary>
    Public Function ConsultarMaximoIdTablaEjecucionSeguimientoporIdPlanResponsables(idPlan As Integer) As DataSet
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlCommand As String = "  SELECT  MAX(idEjecucionSeguimiento)  as idEjecucionSeguimiento  FROM EjecucionSeguimiento  WHERE idPlanresponsablesSeguimiento =@idPlan   "
        Dim dst As New DataSet
        Dim param(0) As CmdParameter
        param(0) = New CmdParameter("@idPlan", idPlan)
        dats.ExecuteQuery(dst, sqlCommand, CommandType.Text, param)
        Return dst
    End Function

    ''' <summary>
    ''' Saves a plan's answer at one cut-off as an upsert keyed on the plan and cut-off pair. If no
    ''' row exists, it inserts the state, comment and cut-off; otherwise it overwrites the comment
    ''' and state of the existing rows. This keeps the cut-off-specific joins in the listing queries
    ''' at one answer per plan. The result is the count ExecuteNonQuery reports, or -1 if anything
    ''' inside the Try throws, including reading the row's fields; Close runs in Finally on both
    ''' paths.
    ''' </summary>
    Public Function GuardarRespuestaEstadoAtencion(fila As DsRespuestasSeguimiento.TblRespuestasSeguimientoRow) As Integer
        Dim dats As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The existence check and the UPDATE use the same two conditions, so an answer recorded
        ' under another cut-off of the same plan is never touched, and a new cut-off gets its own
        ' row.
        Dim sqlCommand As String = "   IF NOT EXISTS (  SELECT TOP 1 1  FROM EjecucionSeguimiento  WHERE   idFechaCorte=@idFechaCorte  AND idPlanResponsablesSeguimiento = @idPlanResponsablesSeguimiento )  INSERT INTO EjecucionSeguimiento (idPlanResponsablesSeguimiento, EstadoAtencion, comentario, idFechaCorte)  VALUES (@idPlanResponsablesSeguimiento,@EstadoAtencion,@Comentario,@idFechaCorte)  ELSE  UPDATE EjecucionSeguimiento  SET comentario = @comentario ,  EstadoAtencion=@EstadoAtencion   WHERE   idFechaCorte=@idFechaCorte  AND idPlanResponsablesSeguimiento = @idPlanResponsablesSeguimiento"
        Try
            Dim param(3) As CmdParameter
            param(0) = New CmdParameter("@idPlanResponsablesSeguimiento ", fila.idPlanResponsablesSeguimiento)
            param(1) = New CmdParameter("@EstadoAtencion", fila.EstadoAtencion)
            param(2) = New CmdParameter("@Comentario", fila.comentario)
            param(3) = New CmdParameter("@idFechaCorte", fila.idFechaCorte)
            Return dats.ExecuteNonQuery(sqlCommand, CommandType.Text, param)

        Catch ex As Exception
            Return -1
        Finally
            dats.Close()
        End Try
    End Function

End Class
End Namespace
