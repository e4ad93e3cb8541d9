Imports System.Data
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
''' <summary>
''' Read-only queries behind the area-level audit reports. Every method takes a study id and a stage
''' id and only counts sites that belong to both. Each call gets the database service from
''' LocalizadorAccesoDatos and returns the filled DataSet.
''' </summary>
Public Class audDaoResultadosEvaluacionCumplimientoConsolidaArea

#Region "Resultados para bases de conocimiento de Areas"
    ''' <summary>
    ''' Returns how many times each non-compliance reason was selected across all sites of the study
    ''' and stage. There is one row per reason, ordered by reason id, and the porcentaje column is
    ''' always an empty string here.
    ''' </summary>
    Public Function CantidadTotalMotivosporAreaConsolidada(ByVal IdEstudio As Integer, ByVal idEtapa As String) As DataSet
        ' The service is kept only in this local and the class declares no fields. Each method
        ' therefore stands alone, and callers can invoke them in any order or repeatedly without
        ' any state passing from one call to the next.
        Dim bd As IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The control subquery selects DISTINCT idControl, so a control linked to several threats
        ' or scenarios still joins once and does not multiply the counts. Inner joins drop
        ' selections whose site has no EstudioArea, area or reason row. A missing office or zone
        ' only shortens nombresitio: under SQL Server's default null concatenation, '-'+NULL is
        ' NULL and isnull turns it into an empty part. So site 12 in area A with zone Z and no
        ' office reads 12-A-Z.
        Dim SQL As String
        ' A new DataSet is built on every call, so the caller owns the returned object and results
        ' from an earlier call never appear in a later one.
        Dim ds As DataSet = New DataSet
        ' Two slots, one for each placeholder the SQL names, @idEstudio and @idEtapa.
        Dim parameters(1) As CmdParameter

        ' The inner query counts selections per selected site and reason, and the outer query sums
        ' those counts per reason. A selection counts only if its technique belongs to this study
        ' and its control belongs to a threat with a compliance evaluation in this stage for a
        ' site of this study. Example: reason 7 picked 3 times at one site and 2 times at another
        ' gives one row with numeroVeces 5.
        SQL = " " & _
        " SELECT DISTINCT idMotivoIoNC,Motivo,Sum(numeroVeces) as numeroVeces," & _
        "'' AS porcentaje " & _
        "  FROM " & _
        " ( " & _
        " 	 SELECT DISTINCT MS.idSitioSEleccionado,  S.idestudioArea,Areaorganizacional.nombreArea,S.idSitio, " & _
        " 	  (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio ,   " & _
        " 	  MS.idMotivoIoNC,MI.Motivo, (cast(MS.idMotivoIoNC as varchar(50)) + '-'+ MI.Motivo ) as descripcionListaMotivo, " & _
        "	  count(MS.idMotivoIoNC) as numeroveces " & _
        " 	  FROM MotivosIncumplimientoSeleccionadosE6 MS   " & _
        " 	  INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl   " & _
        " 	  INNER JOIN TEcnicasAuditoriaSeleccionada TS on  TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada   " & _
        " 	  INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo  " & _
        " 	  INNER JOIN sitio S on s.idSitio=sc.idSitio  " & _
        "			 AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa " & _
        " 	  INNER JOIN     " & _
        " 		( " & _
        "             SELECT DISTINCT EEAC.idControl " & _
        " 		  FROM EstudioEscenarioAmenazaControl EEAC " & _
        " 		  INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
        " 		  INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza   " & _
        " 		  INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza   " & _
        " 		  INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario   " & _
        " 		  INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario   " & _
        " 		  INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
        " 		  INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase   " & _
        " 		  INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo   " & _
        " 		  INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
        " 		  INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion   " & _
        " 		  WHERE  ea.idEstudioAmenaza IN      " & _
        " 				(         	" & _
        " 					SELECT DISTINCT  idEstudioAmenaza         	" & _
        " 					FROM EvaluacionCumplimientoporAmenazaySitio E       	" & _
        " 					INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado       	" & _
        " 					INNER JOIN sitio S ON S.idSitio=SC.idSitio      	" & _
        " 					WHERE E.idEtapa=@idEtapa      	" & _
        " 					  AND S.idEtapa=@idEtapa        	" & _
        " 					  AND S.idEstudio=@idEstudio        	" & _
        " 				)     	" & _
        " 		) as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl  " & _
        " 	  INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC  " & _
        " 	  INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea  " & _
        " 	  INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea    " & _
        "  	  LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona   " & _
        " 	  LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina   " & _
        " 	  WHERE TS.idEStudio= @idEstudio " & _
        " 	  GROUP BY MS.idSitioSEleccionado,S.idSitio, AreaOrganizacional.nombreArea,Oficina.nombreOficina,  " & _
        " 	  ZonaGeografica.nombreZona,MS.idMotivoIoNC,MI.Motivo , S.idestudioArea " & _
        " ) AS resultadosSitioAmenaza " & _
        " GROUP BY idMotivoIoNC,Motivo " & _
        " ORDER BY idMotivoIoNC "
        ' These names must match the @ placeholders in the SQL text. @idEtapa appears both in the
        ' site join and in the evaluation subquery, so this one value binds both.
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' idEtapa is bound as the caller's string with no empty check. Unlike the optional filters
        ' in the other methods, it therefore always narrows the result to that stage.
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        ' CommandType.Text makes the string run as a SQL batch rather than as a procedure name,
        ' and ExecuteQuery fills ds with its result.
        bd.ExecuteQuery(ds, SQL, CommandType.Text, parameters)
        ' When no selection matches, the outer GROUP BY yields no rows at all rather than a row
        ' with a zero or null sum, so an empty table stands for zero selections.
        Return ds
    End Function

    ''' <summary>
    ''' Returns selection counts per study area and reason. An empty string for idEstudioArea or
    ''' idMotivo means that column is not filtered.
    ''' </summary>
    Public Function CantidadMotivosporAreaConsolidada(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional ByVal idEstudioArea As String = "", Optional ByVal idMotivo As String = "") As DataSet
        ' The optional filters follow a null-means-all pattern. Example: idEstudioArea "" and
        ' idMotivo "7" give rows for reason 7 in every study area. Passing both as "" gives every
        ' area and reason pair that has at least one counted selection.
        Dim bd As IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Here the control subquery groups by idControl and keeps MIN of the threat link id,
        ' threat id and description, so each control still joins once. When a control sits under
        ' several threats, its threat columns carry only the smallest of those values.
        Dim SQL As String
        Dim ds As DataSet = New DataSet
        ' VB arrays are declared by upper bound, so this gives six slots. All six are filled below
        ' because the SQL text references six parameters.
        Dim parameters(5) As CmdParameter

        ' This uses the same per-site counting as CantidadTotalMotivosporAreaConsolidada, but sums
        ' per study area and reason instead of per reason alone. The query has no ORDER BY, so
        ' callers cannot rely on row order.
        SQL = " " & _
        " SELECT DISTINCT idestudioArea,nombreArea,idMotivoIoNC,Motivo,Sum(numeroVeces) as numeroveces " & _
        " FROM " & _
        " ( " & _
        " 	 SELECT DISTINCT MS.idSitioSEleccionado,  S.idestudioArea,Areaorganizacional.nombreArea,S.idSitio, " & _
        " 	  (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio ,   " & _
        " 	  MS.idMotivoIoNC,MI.Motivo, (cast(MS.idMotivoIoNC as varchar(50)) + '-'+ MI.Motivo ) as descripcionListaMotivo,  " & _
        " 	  count(MS.idMotivoIoNC) as numeroveces , '' as porcentaje   " & _
        " 	  FROM MotivosIncumplimientoSeleccionadosE6 MS  " & _
        " 	  INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl   " & _
        " 	  INNER JOIN TEcnicasAuditoriaSeleccionada TS on  TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada   " & _
        " 	  INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo   " & _
        " 	  INNER JOIN sitio S on s.idSitio=sc.idSitio  " & _
        "			 AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa   " & _
        " 	  INNER JOIN     " & _
        " 		( " & _
        "            SELECT DISTINCT EEAC.idControl,MIN(EA.idEstudioAmenaza) as idEstudioAmenaza,MIN(a.idAmenaza) as idAmenaza,MIN(a.descripcionAmenaza) as descripcionAmenaza " & _
        " 		  FROM EstudioEscenarioAmenazaControl EEAC " & _
        " 		  INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
        " 		  INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza   " & _
        " 		  INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza   " & _
        " 		  INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario   " & _
        " 		  INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario   " & _
        " 		  INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
        " 		  INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase   " & _
        " 		  INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo   " & _
        " 		  INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
        " 		  INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion   " & _
        " 		  WHERE  ea.idEstudioAmenaza IN      " & _
        " 				(         	" & _
        " 					SELECT DISTINCT  idEstudioAmenaza         	" & _
        " 					FROM EvaluacionCumplimientoporAmenazaySitio E       	" & _
        " 					INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado       	" & _
        " 					INNER JOIN sitio S ON S.idSitio=SC.idSitio      	" & _
        " 					WHERE E.idEtapa=@idEtapa      	" & _
        " 					  AND S.idEtapa=@idEtapa        	" & _
        " 					  AND S.idEstudio=@idEstudio        	" & _
        " 				)              and  ea.idEstudioAmenaza = isnull(@idEstudioAmenaza ,ea.idEstudioAmenaza  )    " & _
        " 		  GROUP BY EEAC.idControl " & _
        " 		) as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl   " & _
        " 	  INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC   " & _
        " 	  INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea    " & _
        " 	  INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea    " & _
        "  	  LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona   " & _
        " 	  LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina    " & _
        " 	  WHERE TS.idEStudio= @idEstudio   " & _
        " 		AND idEstudioAmenaza= isnull(@idEstudioAmenaza,idEstudioAmenaza)    " & _
        " 		AND MS.idSitioSEleccionado= isnull(@idSitioSeleccionado,MS.idSitioSEleccionado)   " & _
        " 		AND S.idEstudioArea= isnull(@idEstudioArea,S.idEstudioArea)   " & _
        "           AND MS.idMotivoIoNC= isnull(@idMotivo,MS.idMotivoIoNC)   " & _
        " 	  Group by MS.idSitioSEleccionado,S.idSitio, AreaOrganizacional.nombreArea,Oficina.nombreOficina,  " & _
        " 	  ZonaGeografica.nombreZona,MS.idMotivoIoNC,MI.Motivo , S.idestudioArea " & _
        " ) AS resultadosSitioAmenaza " & _
        " GROUP BY idestudioArea,nombreArea,idMotivoIoNC,Motivo "


        ' The self-comparison filters can be left null without dropping rows, because the inner
        ' joins already tie MS.idSitioSEleccionado, MS.idMotivoIoNC and S.idEstudioArea to
        ' existing rows. Those columns are therefore never null, and a column compared with itself
        ' holds.
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        ' A null parameter turns "column = isnull(@p, column)" into a comparison of the column
        ' with itself, which keeps every row. A non-empty value keeps only the matching rows.
        If idEstudioArea = "" Then
            ' In VB a string that is Nothing compares equal to "" with =, so Nothing also lands
            ' here and leaves the area unfiltered. A string of spaces is not empty and would be
            ' bound as a filter value.
            parameters(2) = New CmdParameter("@idEstudioArea", DBNull.Value)
        Else
            ' The text is passed as given, and the database compares it with S.idEstudioArea. The
            ' caller must supply an id in a form the database can compare with that column.
            parameters(2) = New CmdParameter("@idEstudioArea", idEstudioArea)
        End If
        ' Same empty check as the area filter: Nothing or "" keeps every reason, and any other
        ' value keeps only rows whose MS.idMotivoIoNC equals it.
        If idMotivo = "" Then
            parameters(3) = New CmdParameter("@idMotivo", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idMotivo", idMotivo)
        End If
        ' These two are always null here, so the threat and site conditions never narrow the
        ' result. They are still bound because the SQL text references them, and an undeclared
        ' parameter would make the query fail.
        parameters(4) = New CmdParameter("@idEstudioAmenaza", DBNull.Value)
        parameters(5) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)


        ' The filled table has the columns idestudioArea, nombreArea, idMotivoIoNC, Motivo and
        ' numeroveces. The inner porcentaje column never reaches the outer select, unlike in
        ' CantidadTotalMotivosporAreaConsolidada.
        bd.ExecuteQuery(ds, SQL, CommandType.Text, parameters)
        ' Because of the outer GROUP BY, each area and reason pair appears once. An area with no
        ' counted selections produces no rows rather than rows with zero counts.
        Return ds
    End Function


    ''' <summary>
    ''' Returns the distinct areas whose sites in the study and stage have at least one selected
    ''' reason, ordered by idArea. An area appears more than once when its sites carry different
    ''' idEstudioArea values. Unlike the count queries, this one does not join controls, threats or
    ''' techniques, so an area listed here can have no rows in CantidadMotivosporAreaConsolidada.
    ''' </summary>
    Public Function ConsultarAreasConMotivos(ByVal IdEstudio As Integer, ByVal idEtapa As String) As DataSet
        ' The query starts from the selections table and joins only sites, reasons, areas and
        ' study areas. A site counts as soon as one of its selections points to an existing
        ' reason, whatever technique or control the selection was recorded under.
        Dim bd As IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim SQL As String
        Dim ds As DataSet = New DataSet
        ' Two slots, for @idEstudio and @idEtapa; this query has no area or reason filter.
        Dim parameters(1) As CmdParameter

        ' The ZonaGeografica and Oficina left joins add no columns and cannot remove rows, and
        ' DISTINCT folds any duplicates they add, so they leave the result unchanged. ORDER BY
        ' uses only S.idArea, so when one area has several idEstudioArea values, their relative
        ' order is not fixed.
        SQL = " " & _
        " SELECT DISTINCT S.idArea,AreaOrganizacional.nombreArea,S.idEstudioArea" & _
        " FROM MotivosIncumplimientoSeleccionadosE6 MS" & _
        " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo  " & _
        " INNER JOIN sitio S on s.idSitio=sc.idSitio  " & _
        "        AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa  " & _
        " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC " & _
        " INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea  " & _
        " INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea  " & _
        " LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona   " & _
        " LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
        " ORDER BY S.idArea "
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        bd.ExecuteQuery(ds, SQL, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns per study area the averages of protection value, maximum possible score and
    ''' compliance percentage. It also returns the protection level and residual-risk level derived
    ''' from the average compliance. idEmpresa picks the company whose method and descriptions
    ''' supply the texts.
    ''' </summary>
    Public Function ResultadosResumenporAreaConsolidado(ByVal IdEstudio As Integer, ByVal idEtapa As String, ByVal idEmpresa As Integer, Optional ByVal idEstudioArea As String = "") As DataSet
        ' The query works in four levels: threat rows per site, averages per site, averages per
        ' study area, and finally the level lookup. Only threats with ea.seleccion=1, protection
        ' value 1 or 2 and inherent risk 3 or 4 enter the averages. An area whose threats all fall
        ' outside those values returns no row.
        Dim bd As IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Every average is cast to decimal with no precision or scale, which in SQL Server means
        ' scale 0. Values are therefore rounded to whole numbers both before and after averaging.
        ' Example: compliance values of 85 and 90 average to 87.5, which becomes 88; a site
        ' averaging protection 1.5 becomes 2. The rounded promedioPE5 must then equal a
        ' ValorProteccion row exactly for the final join to keep the area.
        Dim SQL As String
        ' Since averages are whole numbers, the compliance bands map as follows: 81 to 100 gives
        ' level 1, 61 to 80 gives 2, 41 to 60 gives 3, 21 to 40 gives 4, and 0 to 20 gives 5, so
        ' 80 falls in level 2. An average above 100 or below 0 makes the CASE null. The join to
        ' RangosPorcentajeCumplimientoPEyRR on that null then finds nothing, and the area drops
        ' out.
        Dim ds As DataSet = New DataSet
        ' Four slots, for @idEstudio, @idEtapa, @idEmpresa and @idEstudioArea.
        Dim parameters(3) As CmdParameter

        ' Averages are taken in two steps: first per site over its threats, then per area over its
        ' sites. Every site therefore weighs the same regardless of how many threats it has.
        ' Example: one site averaging 90 over five threats and another at 50 over one threat give
        ' the area 70.
        SQL = " " & _
        "  SELECT DISTINCT ResultadosPromedioAreaConsolidado.idEstudioArea,ResultadosPromedioAreaConsolidado.NombreArea,ResultadosPromedioAreaConsolidado.IdArea, " & _
        "   ResultadosPromedioAreaConsolidado.promedioPE5 AS ValorProteccion,DescripcionModificada.Texto AS TextoPEEtapa5, " & _
        "    (CONVERT(VARCHAR, ResultadosPromedioAreaConsolidado.promedioPE5) + ' - ' + DescripcionModificada.Texto) AS PEEtapa5,   " & _
        "   ResultadosPromedioAreaConsolidado.promedioPMP AS puntajeMaximoposible ,ResultadosPromedioAreaConsolidado.promedioPC AS porcentajecumplimiento, " & _
        " 	 CASE  " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >80 and ResultadosPromedioAreaConsolidado.promedioPC <=100 THEN 1   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >60 and ResultadosPromedioAreaConsolidado.promedioPC <=80 THEN 2   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >40 and ResultadosPromedioAreaConsolidado.promedioPC <=60 THEN 3   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >20 and ResultadosPromedioAreaConsolidado.promedioPC <=40 THEN 4   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >=0 and ResultadosPromedioAreaConsolidado.promedioPC <=20 THEN 5   " & _
        " 	 END   AS idProteccionExistente,  " & _
        " 	D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion,   " & _
        " 	 (CONVERT(VARCHAR,  " & _
        " 	 CASE  " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >80 and ResultadosPromedioAreaConsolidado.promedioPC <=100 THEN 1   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >60 and ResultadosPromedioAreaConsolidado.promedioPC <=80 THEN 2   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >40 and ResultadosPromedioAreaConsolidado.promedioPC <=60 THEN 3   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >20 and ResultadosPromedioAreaConsolidado.promedioPC <=40 THEN 4   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >=0 and ResultadosPromedioAreaConsolidado.promedioPC <=20 THEN 5   " & _
        " 	 END    )+'-'+D1.Texto) as descripcionProteccionexistente,  " & _
        "  idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual, " & _
        "   (CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual, " & _
        "   '' as Hallazgo  " & _
        "   FROM  " & _
        "    (  " & _
        "    	SELECT Sitio.idEstudioArea,AreaOrganizacional.NombreArea, AreaOrganizacional.idArea,  " & _
        "    	Cast(avg(Cast(ResultadosPromediosSitio.promedioPE5 as decimal)) as decimal)  AS promedioPE5,  " & _
        "    	Cast(avg(Cast(ResultadosPromediosSitio.promedioPMP as decimal)) as decimal)  as promedioPMP,  " & _
        "    	Cast(avg(Cast(ResultadosPromediosSitio.promedioPC as decimal)) as decimal)  as promedioPC,  " & _
        "    	Cast(avg(Cast(ResultadosPromediosSitio.promedioPE6 as decimal)) as decimal)  as promedioPE6  " & _
        "    	FROM  " & _
        "    		(  " & _
        "    				SELECT ResultadosAmenazas.idSitioSeleccionado,ResultadosAmenazas.nombresitio,ResultadosAmenazas.idSitio, " & _
        "    				Cast(avg(Cast(ResultadosAmenazas.ValorProteccion as decimal)) as decimal)  as promedioPE5,  " & _
        "    				Cast(avg(Cast(ResultadosAmenazas.puntajeMaximoposible as decimal)) as decimal)  as promedioPMP, " & _
        "    				Cast(avg(Cast(ResultadosAmenazas.porcentajecumplimiento as decimal)) as decimal)  as promedioPC,  " & _
        "    				Cast(avg(Cast(ResultadosAmenazas.idProteccionExistente as decimal)) as decimal)  as promedioPE6  " & _
        "    				FROM  " & _
        "    				(  " & _
        "    					SELECT DISTINCT ValoresPEyRI.idAmenaza, ValoresPEyRI.descripcionAmenaza,ValoresPEyRI.idEstudioAmenaza,  " & _
        "    					(CONVERT(VARCHAR, ValoresPEyRI.idAmenaza) + ' - ' + ValoresPEyRI.descripcionAmenaza) AS descripcionLista,  " & _
        "    					ValoresPEyRI.ValorProteccion,ProteccionExistente as PEEtapa5, " & _
        "    					EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado,  Sitio.idSitio,  " & _
        "    					(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio ,  " & _
        "    					puntajeMaximoposible, puntajeobtenido, porcentajecumplimiento, R.idRangoporcentajeCumplimiento, " & _
        "    					DescripcionRangoPorcentajeCumplimiento,  " & _
        "    					idProteccionExistente,D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion,  " & _
        "    					(CONVERT(VARCHAR,idProteccionExistente)+'-'+D1.Texto) as descripcionProteccionexistente,   " & _
        "    					idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual,   " & _
        "    					(CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual   " & _
        "    					, '' as Hallazgo  " & _
        "    					FROM   " & _
        "    					(     " & _
        "    					   SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea,    " & _
        "    						   a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion,    " & _
        "    						   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,   " & _
        "    						   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,   " & _
        "    							nr1.colorNivel as colorNivel, ea.idEstudioAmenaza   " & _
        "    					   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,   " & _
        "    					   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,   " & _
        "    					   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,   " & _
        "    					   ProtExistenteRiesgoResidualEmpresa pee,   " & _
        "    					   DescripcionModificada dri,   " & _
        "    					   DescripcionModificada dpe, DescripcionModificada drr     " & _
        "    					   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p    " & _
        "    					   WHERE eao.idEstudio = @idEstudio   " & _
        "    					   AND eao.idArea = ao.idArea     " & _
        "    					   AND eao.idEstudioArea = eaa.idEstudioArea   " & _
        "    					   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza    " & _
        "    					   AND ea.idAmenaza = a.idAmenaza    " & _
        "    					   AND ea.seleccion=1    " & _
        "    					   AND ea.idRiesgoInherente = ri.idRiesgo     " & _
        "    					   AND ri.idRiesgo = rie.idRiesgo   " & _
        "    					   AND rie.idDescripcion = dri.idDescripcion    " & _
        "    					   AND rie.idEmpresa = ea.idEmpresa      " & _
        "    					   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa    " & _
        "    					   AND pee.idProteccion = pe.idProteccion     " & _
        "    					   AND pee.idDescripcionPE = dpe.idDescripcion   " & _
        "    					   AND pee.idDescripcionRR = drr.idDescripcion   " & _
        "    					   AND pee.idEmpresa = ea.idEmpresa    " & _
        "    					   AND p.idNivel = nr2.idNivel    " & _
        "    					   AND ri.idNivel = nr1.idNivel    " & _
        "    					   AND pe.idProteccion = p.idProteccion  " & _
        "    					) as ValoresPEyRI " & _
        "    					INNER JOIN dbo.RiesgoResidual ON   " & _
        "    						   RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente   " & _
        "    					and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion  " & _
        "    					INNER JOIN descripcionmodificada ON   " & _
        "    						   RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion " & _
        "    					INNER JOIN nivelriesgo ON   " & _
        "    						   RiesgoResidual.idNivel = nivelriesgo.idNivel " & _
        "    					INNER JOIN EvaluacionCumplimientoporAmenazaySitio ON  " & _
        "    						 EvaluacionCumplimientoporAmenazaySitio.idEstudioAmenaza=ValoresPEyRI.idEstudioAmenaza  " & _
        "    					INNER JOIN RangosPorcentajeCumplimientoPEyRR R on R.idRangoPorcentajeCumplimiento=EvaluacionCumplimientoporAmenazaySitio.idRangoPorcentajeCumplimiento " & _
        "    					INNER JOIN DescripcionModificada as D1 ON  " & _
        "    						   D1.idDescripcion=R.idDescripcionPE  " & _
        "    					INNER JOIN DescripcionModificada as D2 ON   " & _
        "    						   D2.idDescripcion=R.idDescripcionRR   " & _
        "    					INNER JOIN NivelRiesgo N1 ON  " & _
        "    						   N1.idNivel=R.idNivelRiesgoPE   " & _
        "    					INNER JOIN NivelRiesgo N2 ON   " & _
        "    						   N2.idNivel=R.idNivelRiesgoRR  " & _
        "    					INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado=EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado  " & _
        "    					INNER JOIN Sitio ON SitioCheckList.idSitio=Sitio.idSitio " & _
        "    						   AND Sitio.idEstudio=@idEstudio AND Sitio.idEtapa= @idEtapa  " & _
        "    					INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
        "    					INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea  " & _
        "    					LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona  " & _
        "    					LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina   " & _
        "    					WHERE ValoresPEyRI.ValorProteccion in (1,2)  and   ValoresPEyRI.ValorRiesgoInherente in (3,4)  " & _
        "    				) AS ResultadosAmenazas " & _
        "    				GROUP BY ResultadosAmenazas.idSitioSeleccionado,ResultadosAmenazas.nombresitio,ResultadosAmenazas.idSitio " & _
        "    		) AS ResultadosPromediosSitio " & _
        "    	INNER JOIN Sitio ON ResultadosPromediosSitio.idSitio=Sitio.idSitio " & _
        "    	INNER JOIN EstudioArea ON EstudioArea.idEstudioArea=Sitio.idEstudioArea  " & _
        "    	INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea=EstudioArea.idArea " & _
        "    	WHERE Sitio.idEstudioArea= isnull(@idEstudioArea,Sitio.idEstudioArea) " & _
        "    	GROUP BY Sitio.idEstudioArea,AreaOrganizacional.NombreArea, AreaOrganizacional.idArea " & _
        "    ) AS ResultadosPromedioAreaConsolidado " & _
        "    INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidual.ValorProteccion=ResultadosPromedioAreaConsolidado.promedioPE5 " & _
        "    INNER JOIN Empresa ON ProtExistenteRiesgoResidual.idmetodo=Empresa.idmetodo AND idEmpresa=@idEmpresa " & _
        "    INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccion=ProtExistenteRiesgoResidual.idProteccion " & _
        "     AND ProtExistenteRiesgoResidualEmpresa.idEmpresa=@idEmpresa " & _
        "    INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion=ProtExistenteRiesgoResidualEmpresa.idDescripcionPE " & _
        "    INNER JOIN RangosPorcentajeCumplimientoPEyRR R on R.idProteccionExistente =  " & _
        "     CASE  " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >80 and ResultadosPromedioAreaConsolidado.promedioPC <=100 THEN 1   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >60 and ResultadosPromedioAreaConsolidado.promedioPC <=80 THEN 2   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >40 and ResultadosPromedioAreaConsolidado.promedioPC <=60 THEN 3   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >20 and ResultadosPromedioAreaConsolidado.promedioPC <=40 THEN 4   " & _
        " 	   WHEN ResultadosPromedioAreaConsolidado.promedioPC >=0 and ResultadosPromedioAreaConsolidado.promedioPC <=20 THEN 5     " & _
        " END   " & _
        " INNER JOIN DescripcionModificada as D1 ON    " & _
        "    		   D1.idDescripcion=R.idDescripcionPE  " & _
        "    	INNER JOIN DescripcionModificada as D2 ON   " & _
        "    		   D2.idDescripcion=R.idDescripcionRR " & _
        "    	INNER JOIN NivelRiesgo N1 ON  " & _
        "    		   N1.idNivel=R.idNivelRiesgoPE   " & _
        "    	INNER JOIN NivelRiesgo N2 ON  " & _
        "    		   N2.idNivel=R.idNivelRiesgoRR "

        ' @idEstudio is used twice: both the study areas that feed the threats and the sites that
        ' carry the evaluations must belong to this study.
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' Here the stage narrows only Sitio.idEtapa. The compliance evaluations are joined by
        ' threat and site without a stage condition of their own, unlike the control subqueries in
        ' the count methods.
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        ' @idEmpresa chooses only the final texts and levels, through Empresa.idmetodo and
        ' ProtExistenteRiesgoResidualEmpresa; the inner threat values use each threat's own
        ' ea.idEmpresa instead. If this company has no row for the method or for the rounded
        ' protection value, the inner joins leave the table empty.
        parameters(2) = New CmdParameter("@idEmpresa", idEmpresa)
        ' As in CantidadMotivosporAreaConsolidada, "" or Nothing binds null and keeps every study
        ' area. The filter applies only when site averages are grouped into areas. It chooses
        ' which areas are returned but does not change any area's numbers, since each area
        ' averages only its own sites.
        If idEstudioArea = "" Then
            parameters(3) = New CmdParameter("@idEstudioArea", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idEstudioArea", idEstudioArea)
        End If

        ' Inside the threat level, SELECT DISTINCT collapses join rows that repeat the same threat
        ' and site with identical selected columns. Duplicated lookup rows therefore do not make
        ' one threat weigh more in the site average.
        bd.ExecuteQuery(ds, SQL, CommandType.Text, parameters)
        ' Each row describes one study area and carries its rounded averages, the protection and
        ' residual-risk ids with their texts and colors, and an empty Hallazgo.
        Return ds
    End Function


#End Region

End Class
End Namespace
