' Runs read-only SQL queries behind the compliance-result reports of one audit study and stage.
' Each method gets the database service from the locator, builds a parameterised SQL text and
' returns the rows in a new DataSet. The methods share no state and can be called in any order;
' all of them filter by study id and stage id. Several take an optional study-area id, and an
' empty value is sent as NULL so the SQL keeps every area. The queries cover non-compliance
' reasons (which were chosen, where and how often), the study's areas and their sites, and a
' per-site average of threat compliance mapped to protection and residual-risk levels.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoResultadosEvaluacionCumplimientoporAreaSitio

       ''' <summary>
       ''' Returns one row per non-compliance reason, with the total number of times it was
       ''' selected across the sites of the study area. When idEstudioArea is empty, reasons from
       ''' every area are returned, each with one total across all areas.
       ''' </summary>
       Function ConsultarCantidadVecesPresentadosMotivosporArea(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional ByVal idEstudioArea As String = "") As DataSet
            ' The database service is looked up on every call rather than kept in a field, so the
            ' class holds no connection state between methods.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            Dim ds As New DataSet


            ' The inner query counts how often each reason was selected per site; the outer query
            ' adds those counts per reason. For example, reason 5 chosen twice at one site and three
            ' times at another in the same area gives numeroVeces = 5. Rows count only when the
            ' audit technique's control is linked to a threat that has a compliance evaluation for
            ' this study and stage (ControlesXAmenaza). porcentaje always comes back as an empty
            ' string for the caller to fill in.
            strSql = " SELECT  idMotivoIoNC,Motivo, sum(numeroVeces) as numeroVeces, '' as porcentaje " & _
                     " FROM " & _
                     "   ( " & _
                     "       SELECT DISTINCT MS.idSitioSEleccionado,  S.idestudioArea,Areaorganizacional.nombreArea,S.idSitio, " & _
                     " 	  (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio ,  " & _
                     " 	  MS.idMotivoIoNC,MI.Motivo, (cast(MS.idMotivoIoNC as varchar(50)) + '-'+ MI.Motivo ) as descripcionListaMotivo, " & _
                     " 	  count(MS.idMotivoIoNC) as numeroveces " & _
                     " 	  FROM MotivosIncumplimientoSeleccionadosE6 MS  " & _
                     " 	  INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl " & _
                     " 	  INNER JOIN TEcnicasAuditoriaSeleccionada TS on  TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada  " & _
                     " 	  INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo  " & _
                     " 	  INNER JOIN sitio S on s.idSitio=sc.idSitio " & _
                     " 			 AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa " & _
                     " 	  INNER JOIN  " & _
                     " 		(" & _
                     "              SELECT DISTINCT EEAC.idControl " & _
                     " 		  FROM EstudioEscenarioAmenazaControl EEAC " & _
                     " 		  INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
                     " 		  INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
                     " 		  INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
                     " 		  INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
                     " 		  INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
                     " 		  INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
                     " 		  INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
                     " 		  INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
                     " 		  INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion  " & _
                     " 		  INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion " & _
                     " 		  WHERE  ea.idEstudioAmenaza IN        " & _
                     " 				(         " & _
                     " 					SELECT DISTINCT  idEstudioAmenaza      " & _
                     " 					FROM EvaluacionCumplimientoporAmenazaySitio E      " & _
                     " 					INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado       " & _
                     " 					INNER JOIN sitio S ON S.idSitio=SC.idSitio     " & _
                     " 					WHERE E.idEtapa=@idEtapa       " & _
                     " 					  AND S.idEtapa=@idEtapa       " & _
                     " 					  AND S.idEstudio=@idEstudio       " & _
                     " 				)      " & _
                     " 		) as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl   " & _
                     " 	  INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC   " & _
                     " 	  INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea    " & _
                     " 	  INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea  " & _
                     " 	  LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona   " & _
                     " 	  LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina   " & _
                     " 	  WHERE TS.idEStudio= @idEstudio   " & _
                     "		AND S.idEstudioArea= isnull(@idEstudioArea,S.idEstudioArea) " & _
                     " 	  Group by MS.idSitioSEleccionado,S.idSitio, AreaOrganizacional.nombreArea,Oficina.nombreOficina,   " & _
                     " 	  ZonaGeografica.nombreZona,MS.idMotivoIoNC,MI.Motivo , S.idestudioArea " & _
                     "  ) AS Motivos " & _
                     " WHERE idEstudioArea = isnull(@idEstudioArea,idEstudioArea) " & _
                     " GROUP BY idMotivoIoNC,Motivo"

            ' VB array bounds are upper indices, so CmdParameter(2) creates three slots, one for
            ' each distinct @ placeholder in the SQL text.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", idEtapa)
            ' An empty idEstudioArea is sent as DBNull, so isnull(@idEstudioArea, S.idEstudioArea)
            ' compares the column with itself and keeps every area. Sites whose idEstudioArea is
            ' NULL still drop out, because NULL = NULL is not true in SQL.
            If idEstudioArea = "" Then
                params(2) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                params(2) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If

            ' The SQL runs as plain text with the three parameters. ds receives the result and
            ' goes back to the caller with its porcentaje column still empty.
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Lists each distinct reason selected at any site of the study and stage, optionally
        ''' narrowed to one study area, ordered by reason id. Unlike the count query above, it does
        ''' not require the site's audited control to be tied to a threat with a compliance
        ''' evaluation. It can therefore list a reason that the count query leaves out, so callers
        ''' pairing the two should not assume matching rows.
        ''' </summary>
        Function ConsultarMotivosporArea(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional ByVal idEstudioArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            Dim ds As New DataSet


            ' The area filter sits in the ON clause of the inner join to sitio rather than in a
            ' WHERE clause; for an inner join the effect is the same. DISTINCT removes the repeats
            ' that arise when one reason was chosen at many sites or many times.
            strSql = " SELECT DISTINCT MI.idMotivoIoNC,MI.Motivo " & _
                     " FROM MotivosIncumplimientoSeleccionadosE6 MS " & _
                     " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo  " & _
                     " INNER JOIN sitio S on s.idSitio=sc.idSitio        " & _
                     "        AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa        " & _
                     "       AND idEstudioArea=isnull(@idEstudioArea,idEstudioArea)" & _
                     " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC" & _
                     " ORDER BY MI.idMotivoIoNC "

            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", idEtapa)
            ' The same empty-to-NULL rule as the count query, so isnull keeps every area when no
            ' area is given.
            If idEstudioArea = "" Then
                params(2) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                params(2) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns the sites that have at least one selected non-compliance reason, with the
        ''' selected-site id and a readable name, ordered by site id. A site with several checklist
        ''' selections yields one row per idSitioSeleccionado, so the same idSitio can appear more
        ''' than once.
        ''' </summary>
        Function ConsultarSitiosConMotivosporArea(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional ByVal idEstudioArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            Dim ds As New DataSet

            ' nombreSitio is built as id-area-office-zone. A missing office or zone drops its part
            ' with its dash, so site 12 in area Ventas with zone Norte and no office gives
            ' "12-Ventas-Norte".
            strSql = " SELECT DISTINCT S.idSitio,SC.idSitioSeleccionado, " & _
                     "  (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombreSitio " & _
                     " FROM MotivosIncumplimientoSeleccionadosE6 MS " & _
                     " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo  " & _
                     " INNER JOIN sitio S on s.idSitio=sc.idSitio        " & _
                     "        AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa        " & _
                     "        AND idEstudioArea=@idEstudioArea" & _
                     " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC" & _
                     " INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea"  & _
                     " INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea" & _
                     " LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona " & _
                     " LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
                     " ORDER BY S.idSitio"

            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", idEtapa)
            If idEstudioArea = "" Then
                params(2) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                params(2) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Lists the study areas that have sites in the given stage. Only areas with at least one
        ''' site that has a checklist entry in the same study and stage are kept.
        ''' identificadorNombre joins the organisational area id and its name with " - ", so area 3
        ''' named Ventas reads "3 - Ventas". DISTINCT keeps one row per study area however many
        ''' sites it has.
        ''' </summary>
        Function ConsultarAreasPruebas(ByVal IdEstudio As Integer, ByVal IdEtapa As String) As DataSet


            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            Dim ds As New DataSet

            ' The IN subquery filters on EstudioArea.idArea, the organisational area, not on
            ' idEstudioArea. Its LEFT JOINs to ZonaGeografica and Oficina cannot remove rows; only
            ' the inner join to SitioCheckList narrows the set. The study filter on estudioArea
            ' sits in the join condition, so areas of other studies never match.
            strSql = " SELECT DISTINCT Sitio.idEstudioArea,AreaOrganizacional.nombreArea, " & _
                     "                 (CONVERT(VARCHAR, AreaOrganizacional.idArea)+ ' - '+AreaOrganizacional.nombreArea) AS identificadorNombre " & _
                     " FROM sitio " & _
                     " INNER JOIN estudioArea on sitio.idEstudioArea=estudioArea.idEstudioArea " & _
                     " AND EstudioArea.idEstudio= @idEstudio " & _
                     " INNER JOIN AreaOrganizacional ON EstudioArea.idArea=AreaOrganizacional.idArea " & _
                     " WHERE  idEtapa = @idEtapa " & _
                     " AND Sitio.idEstudio = @idEstudio " & _
                     " AND EstudioArea.idArea IN ( " & _
                     " SELECT DISTINCT Sitio.idArea " & _
                     " FROM Sitio " & _
                     " INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
                     "  INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea  " & _
                     "  INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio" & _
                     " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona" & _
                     " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                     "  WHERE Sitio.idEstudio = @idEstudio" & _
                     "  AND Sitio.idEtapa = @idEtapa  " & _
                     "  ) "

            ' Only two parameters are needed. @idEstudio and @idEtapa each appear more than once
            ' in the SQL text, and every use reads the same value.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", IdEtapa)
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns the checklist-selected sites of one study area that have at least one audit
        ''' finding recorded for this study. Each row gets the same id-area-office-zone name used by
        ''' the other queries. idEstudioArea is a required integer here, so this method has no
        ''' all-areas mode.
        ''' </summary>
        Function ConsultarSitiosporidEstudioArea(ByVal IdEstudio As Integer, ByVal IdEtapa As String, ByVal idEstudioArea As Integer) As DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            Dim ds As New DataSet

            ' The HallazgosAuditoria subquery compares its idMenu column with the stage id, so a
            ' finding counts only when it was stored under the same value as @idEtapa. The area
            ' name in nombresitio comes from EstudioArea's area, while the other queries take it
            ' from the site's own idArea.
            strSql = " SELECT DISTINCT SitioCheckList.idSitioSeleccionado, " & _
                     " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio " & _
                     " FROM sitio " & _
                     " INNER JOIN SitioCheckList ON sitio.idsitio=sitioCheckList.idSitio" & _
                     " INNER JOIN estudioArea on sitio.idEstudioArea=estudioArea.idEstudioArea " & _
                     " AND EstudioArea.idEstudio= @idEstudio " & _
                     " INNER JOIN AreaOrganizacional ON EstudioArea.idArea=AreaOrganizacional.idArea" & _
                     " LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                     " LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                     " WHERE  idEtapa = @idEtapa " & _
                     " AND Sitio.idEstudio = @idEstudio" & _
                     " AND Sitio.idEstudioArea = @idEstudioArea" & _
                     " AND SitioCheckList.idSitioSeleccionado IN " & _
                     " ( " & _
                     "   SELECT DISTINCT idSitioSeleccionado " & _
                     "   FROM HallazgosAuditoria" & _
                     "   WHERE idMenu=@idEtapa" & _
                     "   AND idEstudio=@idEstudio" & _
                     " ) "



            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", IdEtapa)
            params(2) = New CmdParameter("@idEstudioArea", idEstudioArea)
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Builds one summary row per selected site with several values: the site's average
        ''' protection value, maximum possible score and compliance percentage across its evaluated
        ''' threats, the protection band the percentage falls in, and the texts and colours for that
        ''' band. Only threats chosen for the study (ea.seleccion=1) with protection value 1 or 2
        ''' and inherent-risk value 3 or 4 take part. A site with no such threats therefore has no
        ''' row. Hallazgo comes back as an empty string.
        ''' </summary>
        Function ResultadosResumenporSitio(ByVal IdEstudio As Integer, ByVal idEtapa As String, ByVal idEmpresa As Integer, Optional ByVal idEstudioArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strSql As String
            ' The same percentage CASE appears three times in the SQL: as idProteccionExistente,
            ' inside its label, and in the join to RangosPorcentajeCumplimientoPEyRR. Changing a
            ' band boundary means editing all three. Upper bounds are inclusive: 82 gives band 1,
            ' exactly 80 gives 2, 40 gives 4 and 20 gives 5. An average above 100 or below 0 gives
            ' NULL, which fails the join to R and drops the site.
            Dim ds As New DataSet

            ' Reading from the inside out: ValoresPEyRI gathers each selected threat's
            ' inherent-risk and protection values for the threat's company. ResultadosAmenazas
            ' joins those values to every site's compliance evaluation of the threat, and
            ' ResultadosPromediosSitio averages them per site. Each average is cast to decimal
            ' with no scale, which SQL Server rounds to a whole number; percentages 70, 85 and 90
            ' average 81.67 and become 82. The outer query then finds the protection text for the
            ' rounded protection value and the range row for the band, then applies the area
            ' filter.
            strSql = "   " & _
                    "   SELECT DISTINCT ResultadosPromediosSitio.idSitioSeleccionado, ResultadosPromediosSitio.nombresitio,ResultadosPromediosSitio.idSitio, " & _
                    "    Sitio.idEstudioArea,AreaOrganizacional.NombreArea, " & _
                    "    ResultadosPromediosSitio.promedioPE5 AS ValorProteccion,DescripcionModificada.Texto AS TextoPEEtapa5, " & _
                    "   (CONVERT(VARCHAR, ResultadosPromediosSitio.promedioPE5) + ' - ' + DescripcionModificada.Texto) AS PEEtapa5, " & _
                    "    ResultadosPromediosSitio.promedioPMP AS puntajeMaximoposible ,ResultadosPromediosSitio.promedioPC AS porcentajecumplimiento, " & _
                    "    CASE " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >80 and ResultadosPromediosSitio.promedioPC <=100 THEN 1  " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >60 and ResultadosPromediosSitio.promedioPC <=80 THEN 2 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >40 and ResultadosPromediosSitio.promedioPC <=60 THEN 3 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >20 and ResultadosPromediosSitio.promedioPC <=40 THEN 4 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >=0 and ResultadosPromediosSitio.promedioPC <=20 THEN 5 " & _
                    " 	 END     AS idProteccionExistente, " & _
                    "   D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion, " & _
                    "    (CONVERT(VARCHAR, " & _
                    "   CASE  " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >80 and ResultadosPromediosSitio.promedioPC <=100 THEN 1  " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >60 and ResultadosPromediosSitio.promedioPC <=80 THEN 2 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >40 and ResultadosPromediosSitio.promedioPC <=60 THEN 3 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >20 and ResultadosPromediosSitio.promedioPC <=40 THEN 4 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >=0 and ResultadosPromediosSitio.promedioPC <=20 THEN 5 " & _
                    " 	 END  " & _
                    "   )+'-'+D1.Texto) as descripcionProteccionexistente, " & _
                    "    idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual, " & _
                    "    (CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual, " & _
                    "    '' as Hallazgo " & _
                    "    FROM  " & _
                    "   ( " & _
                    " 		SELECT ResultadosAmenazas.idSitioSeleccionado,ResultadosAmenazas.nombresitio,ResultadosAmenazas.idSitio, " & _
                    " 	    Cast(avg(Cast(ResultadosAmenazas.ValorProteccion as decimal)) as decimal)  as promedioPE5, " & _
                    " 	    Cast(avg(Cast(ResultadosAmenazas.puntajeMaximoposible as decimal)) as decimal)  as promedioPMP, " & _
                    " 	    Cast(avg(Cast(ResultadosAmenazas.porcentajecumplimiento as decimal)) as decimal)  as promedioPC, " & _
                    " 	    Cast(avg(Cast(ResultadosAmenazas.idProteccionExistente as decimal)) as decimal)  as promedioPE6 " & _
                    " 	    FROM " & _
                    " 		( " & _
                    " 			SELECT DISTINCT ValoresPEyRI.idAmenaza, ValoresPEyRI.descripcionAmenaza,ValoresPEyRI.idEstudioAmenaza, " & _
                    " 			(CONVERT(VARCHAR, ValoresPEyRI.idAmenaza) + ' - ' + ValoresPEyRI.descripcionAmenaza) AS descripcionLista, " & _
                    " 			ValoresPEyRI.ValorProteccion,ProteccionExistente as PEEtapa5, " & _
                    " 			EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado,  Sitio.idSitio, " & _
                    " 			(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio , " & _
                    " 			puntajeMaximoposible, puntajeobtenido, porcentajecumplimiento, R.idRangoporcentajeCumplimiento," & _
                    " 			DescripcionRangoPorcentajeCumplimiento,  " & _
                    " 			idProteccionExistente,D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion, " & _
                    " 			(CONVERT(VARCHAR,idProteccionExistente)+'-'+D1.Texto) as descripcionProteccionexistente," & _
                    " 			idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual, " & _
                    " 			(CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual " & _
                    " 			, '' as Hallazgo " & _
                    " 			FROM    " & _
                    " 			( " & _
                    " 			   SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea,  " & _
                    " 				   a.idAmenaza, a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion, " & _
                    " 				   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente, " & _
                    " 				   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente, " & _
                    " 					nr1.colorNivel as colorNivel, ea.idEstudioAmenaza  " & _
                    " 			   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, " & _
                    " 			   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,  " & _
                    " 			   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,  " & _
                    " 			   ProtExistenteRiesgoResidualEmpresa pee,  " & _
                    " 			   DescripcionModificada dri,  " & _
                    " 			   DescripcionModificada dpe, DescripcionModificada drr  " & _
                    " 			   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p " & _
                    " 			   WHERE eao.idEstudio = @idEstudio " & _
                    " 			   AND eao.idArea = ao.idArea  " & _
                    " 			   AND eao.idEstudioArea = eaa.idEstudioArea " & _
                    " 			   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
                    " 			   AND ea.idAmenaza = a.idAmenaza " & _
                    " 			   AND ea.seleccion=1 " & _
                    " 			   AND ea.idRiesgoInherente = ri.idRiesgo " & _
                    " 			   AND ri.idRiesgo = rie.idRiesgo     " & _
                    " 			   AND rie.idDescripcion = dri.idDescripcion  " & _
                    " 			   AND rie.idEmpresa = ea.idEmpresa " & _
                    " 			   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & _
                    " 			   AND pee.idProteccion = pe.idProteccion  " & _
                    " 			   AND pee.idDescripcionPE = dpe.idDescripcion  " & _
                    " 			   AND pee.idDescripcionRR = drr.idDescripcion " & _
                    " 			   AND pee.idEmpresa = ea.idEmpresa " & _
                    " 			   AND p.idNivel = nr2.idNivel  " & _
                    " 			   AND ri.idNivel = nr1.idNivel  " & _
                    " 			   AND pe.idProteccion = p.idProteccion " & _
                    " 			) as ValoresPEyRI  " & _
                    " 			INNER JOIN dbo.RiesgoResidual ON " & _
                    " 				   RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente " & _
                    " 			and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion " & _
                    " 			INNER JOIN descripcionmodificada ON " & _
                    " 				   RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion" & _
                    " 			INNER JOIN nivelriesgo ON " & _
                    " 				   RiesgoResidual.idNivel = nivelriesgo.idNivel" & _
                    " 			INNER JOIN EvaluacionCumplimientoporAmenazaySitio ON" & _
                    " 				    EvaluacionCumplimientoporAmenazaySitio.idEstudioAmenaza=ValoresPEyRI.idEstudioAmenaza" & _
                    " 			INNER JOIN RangosPorcentajeCumplimientoPEyRR R on R.idRangoPorcentajeCumplimiento=EvaluacionCumplimientoporAmenazaySitio.idRangoPorcentajeCumplimiento" & _
                    " 			INNER JOIN DescripcionModificada as D1 ON" & _
                    " 				   D1.idDescripcion=R.idDescripcionPE" & _
                    " 			INNER JOIN DescripcionModificada as D2 ON" & _
                    " 				   D2.idDescripcion=R.idDescripcionRR" & _
                    " 			INNER JOIN NivelRiesgo N1 ON" & _
                    " 				   N1.idNivel=R.idNivelRiesgoPE" & _
                    " 			INNER JOIN NivelRiesgo N2 ON" & _
                    " 				   N2.idNivel=R.idNivelRiesgoRR" & _
                    " 			INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado=EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado " & _
                    " 		    INNER JOIN Sitio ON SitioCheckList.idSitio=Sitio.idSitio" & _
                    " 		           AND Sitio.idEstudio=@idEstudio AND Sitio.idEtapa= @idEtapa" & _
                    " 		    INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea" & _
                    " 		    INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea" & _
                    " 		    LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
                    " 		    LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina" & _
                    " 		    WHERE ValoresPEyRI.ValorProteccion in (1,2)  and   ValoresPEyRI.ValorRiesgoInherente in (3,4)" & _
                    " 		) AS ResultadosAmenazas" & _
                    " 		GROUP BY ResultadosAmenazas.idSitioSeleccionado,ResultadosAmenazas.nombresitio,ResultadosAmenazas.idSitio" & _
                    "     ) AS ResultadosPromediosSitio " & _
                    "    INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidual.ValorProteccion=ResultadosPromediosSitio.promedioPE5" & _
                    "    INNER JOIN Empresa ON ProtExistenteRiesgoResidual.idmetodo=Empresa.idmetodo AND idEmpresa=@idEmpresa " & _
                    "    INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccion=ProtExistenteRiesgoResidual.idProteccion" & _
                    "    AND ProtExistenteRiesgoResidualEmpresa.idEmpresa=@idEmpresa " & _
                    "    INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion=ProtExistenteRiesgoResidualEmpresa.idDescripcionPE " & _
                    "    INNER JOIN RangosPorcentajeCumplimientoPEyRR R on R.idProteccionExistente = " & _
                    "   CASE  " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >80 and ResultadosPromediosSitio.promedioPC <=100 THEN 1 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >60 and ResultadosPromediosSitio.promedioPC <=80 THEN 2 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >40 and ResultadosPromediosSitio.promedioPC <=60 THEN 3 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >20 and ResultadosPromediosSitio.promedioPC <=40 THEN 4 " & _
                    " 	   WHEN ResultadosPromediosSitio.promedioPC >=0 and ResultadosPromediosSitio.promedioPC <=20 THEN 5 " & _
                    " END " & _
                    "   INNER JOIN DescripcionModificada as D1 ON" & _
                    " 		   D1.idDescripcion=R.idDescripcionPE" & _
                    "   INNER JOIN DescripcionModificada as D2 ON" & _
                    " 		   D2.idDescripcion=R.idDescripcionRR" & _
                    "   INNER JOIN NivelRiesgo N1 ON" & _
                    " 		   N1.idNivel=R.idNivelRiesgoPE" & _
                    "   INNER JOIN NivelRiesgo N2 ON" & _
                    " 		   N2.idNivel=R.idNivelRiesgoRR" & _
                    "   INNER JOIN Sitio ON ResultadosPromediosSitio.idSitio=Sitio.idSitio" & _
                    "   INNER JOIN EstudioArea ON EstudioArea.idEstudioArea=Sitio.idEstudioArea" & _
                    "  INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea=EstudioArea.idArea" & _
                    "  WHERE Sitio.idEstudioArea=ISNULL(@idEstudioArea,Sitio.idEstudioArea)"

            ' Four slots for the four placeholders. @idEmpresa is used only in the outer joins to
            ' Empresa and ProtExistenteRiesgoResidualEmpresa; the inner threat values match on
            ' each threat's own idEmpresa instead.
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            params(1) = New CmdParameter("@idEtapa", idEtapa)
            params(2) = New CmdParameter("@idEmpresa", idEmpresa)
            ' An empty area becomes NULL, so the final ISNULL keeps sites from every study area of
            ' the stage.
            If idEstudioArea = "" Then
                params(3) = New CmdParameter("@idEstudioArea", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idEstudioArea", idEstudioArea)
            End If
            db.ExecuteQuery(ds, strSql, CommandType.Text, params)
            Return ds

        End Function

    End Class
End Namespace
