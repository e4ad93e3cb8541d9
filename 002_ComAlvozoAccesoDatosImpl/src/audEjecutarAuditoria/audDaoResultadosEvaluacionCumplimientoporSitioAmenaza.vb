' Reads compliance-evaluation results for one audit study and stage and returns them as DataSets,
' running each query through the IDataBase service that LocalizadorAccesoDatos resolves.
' AmenazasporSitio returns threats per selected site with their stored scores, compliance
' percentage, and the protection and residual-risk labels and colors of the matching range.
' CantidadMotivosporSitioyAmenaza counts how often each noncompliance reason was recorded per
' selected site, optionally narrowed by threat, study area or reason. Both methods handle an
' optional filter the same way: a missing value is sent as DBNull, and the SQL wraps the parameter
' in isnull so that filter drops out. Neither method keeps state between calls, so they can be
' called in any order.
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
Public Class audDaoResultadosEvaluacionCumplimientoporSitioAmenaza


    ''' <summary>
    ''' Returns a row per threat and selected site of study IdEstudio at stage idEtapa, pairing
    ''' EvaluacionCumplimientoporAmenazaySitio scores with the site label and with the description
    ''' and color texts of the compliance range.
    ''' </summary>
    Public Function AmenazasporSitio(ByVal IdEstudio As Integer, ByVal idSitioSeleccionado As Integer, ByVal idEtapa As Integer) As DataSet

        ' The service is resolved again on every call, and the query below runs through it.
        Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Only threats with seleccion = 1 qualify, and only when the protection value is 1 or 2
        ' and the inherent-risk value is 3 or 4; other combinations never appear, however they
        ' were evaluated. The range, its descriptions and its levels are LEFT JOINed, so an
        ' evaluation without a matching range still returns a row, with those columns NULL. Office
        ' and zone are optional too: isnull('-'+name,'') drops a missing part, so site 8 in area
        ' Caja with no office and zone Norte gives '8-Caja-Norte'. Hallazgo is an empty string in
        ' every row.
        Dim query As String = "    SELECT DISTINCT  a.idAmenaza, a.descripcionAmenaza,ea.idEstudioAmenaza,     (CONVERT(VARCHAR, a.idAmenaza) + ' - ' + a.descripcionAmenaza) AS descripcionLista,     perr.ValorProteccion,(CONVERT(VARCHAR, perr.valorProteccion) + ' - ' + dpe.texto) AS  PEEtapa5, " & _
                                   "    EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado,     (cast(Sitio.idSitio as varchar(50)) +'-'+ ao.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio , " & _
                                   " puntajeMaximoposible, puntajeobtenido, porcentajecumplimiento, R.idRangoporcentajeCumplimiento, " & _
                                   "     DescripcionRangoPorcentajeCumplimiento, " & _
                                   "     idProteccionExistente,D1.Texto as ProteccionExistente,N1.ColorNivel as ColorProteccion,  " & _
                                   "     (CONVERT(VARCHAR,idProteccionExistente)+'-'+D1.Texto) as descripcionProteccionexistente, " & _
                                   "     idRiesgoResidual,D2.Texto as riesgoResidual,N2.ColorNivel as ColorRiesgoResidual,  " & _
                                   "     (CONVERT(VARCHAR,idRiesgoResidual)+'-'+D2.Texto) as descripcionRiesgoResidual " & _
                                   "     , '' as Hallazgo,EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado " & _
                                   "     FROM EstudioAmenazaarea eaa " & _
                                   "    INNER JOIN  EstudioArea eao ON eao.idEstudioarea = eaa.idEstudioarea  " & _
                                   "      INNER JOIN AreaOrganizacional ao ON ao.idArea = eao.idArea  " & _
                                   "      INNER JOIN EstudioAmenaza ea  ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
                                   "                                    AND ea.seleccion = 1    " & _
                                   "   INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza   " & _
                                   "      INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo " & _
                                   "      INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo  " & _
                                   "                                         AND rie.idEmpresa = ea.idEmpresa " & _
                                   "      INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion  " & _
                                   "      INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel   " & _
                                   "INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON ea.idProteccionEmpresa = perrEmp.idProteccionEmpresa  " & _
                                   "      INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion  " & _
                                   "      INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion  " & _
                                   "      INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel  " & _
                                   "      INNER JOIN dbo.RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente " & _
                                  "                                  AND RiesgoResidual.valorproteccion=perr.valorproteccion  " & _
                                   "      INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion " & _
                                   "      INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                                   "      INNER JOIN  sitio on sitio.idEstudioArea= eao.idEstudioArea  " & _
                                   "	   AND Sitio.idEstudio=@idEstudio AND Sitio.idEtapa= @idEtapa  " & _
                                   "	  	AND  Sitio.idArea = ao.idArea" & _
                                   "	   	AND Sitio.idEstudioArea = eao.idEstudioArea   " & _
                                   "    INNER JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                                   "    LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona   " & _
                                   "   LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina    " & _
                                   "        INNER JOIN EvaluacionCumplimientoporAmenazaySitio ON             " & _
                                   "   EvaluacionCumplimientoporAmenazaySitio.idEstudioAmenaza=EA.idEstudioAmenaza     " & _
                                   "       AND EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado=SitioCheckList.idSitioSeleccionado " & _
                                   "LEFT JOIN RangosPorcentajeCumplimientoPEyRR R " & _
                                   "on R.idRangoPorcentajeCumplimiento=EvaluacionCumplimientoporAmenazaySitio.idRangoPorcentajeCumplimiento  " & _
                                   "LEFT JOIN DescripcionModificada as D1 ON" & _
                                   "          D1.idDescripcion=R.idDescripcionPE    " & _
                                   "   LEFT JOIN DescripcionModificada as D2 ON  " & _
                                   "                D2.idDescripcion=R.idDescripcionRR     " & _
                                   "   LEFT JOIN NivelRiesgo N1 ON  " & _
                                   "                N1.idNivel=R.idNivelRiesgoPE   " & _
                                   "   LEFT JOIN NivelRiesgo N2 ON" & _
                                   "                N2.idNivel=R.idNivelRiesgoRR     " & _
                                   "   WHERE ea.idEstudio = @idEstudio    " & _
                                   "   AND SitioCheckList.idSitioSeleccionado = isnull(@idSitioSeleccionado,SitioCheckList.idSitioSeleccionado ) " & _
                                   "   AND perr.valorProteccion in (1,2)  and   ri.valorRiesgoInherente in (3,4)  "

        Dim ds As New DataSet
        ' In VB, cp(2) declares three elements, indexes 0 to 2, one for each named parameter.
        ' @idEstudio is used both in the Sitio join and in the WHERE clause.
        Dim cp(2) As CmdParameter
        cp(0) = New CmdParameter("@idEstudio", IdEstudio)

        ' Zero means all sites. DBNull makes isnull(@idSitioSeleccionado,
        ' SitioCheckList.idSitioSeleccionado) compare the column with itself, which matches every
        ' row whose value is not NULL. Any other value, for example 15, keeps only selected site
        ' 15.
        If idSitioSeleccionado = 0 Then
            cp(1) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)

        Else
            cp(1) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        cp(2) = New CmdParameter("@idEtapa", idEtapa)

        idService.ExecuteQuery(ds, query, CommandType.Text, cp)

        Return ds
    End Function


    ''' <summary>
    ''' Counts noncompliance reasons per selected site for one study and stage. Each optional filter
    ''' is a string whose empty default means no filtering. A non-empty string is passed as it is,
    ''' and SQL Server converts it when comparing it with the integer id column.
    ''' </summary>
    Public Function CantidadMotivosporSitioyAmenaza(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional idSitioSeleccionado As String = "", Optional idEstudioAmenaza As String = "", Optional idEstudioArea As String = "", Optional ByVal idMotivo As String = "") As DataSet


        Dim idService As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' ControlesXAmenaza reduces each control to one row and keeps the lowest study-threat id
        ' among the threats evaluated for this study and stage. A reason recorded on a control is
        ' therefore counted under one threat only, and the join cannot multiply MS rows. Example:
        ' control 5 is linked to threats 10 and 14. With no threat given it maps to 10, but with
        ' @idEstudioAmenaza = 14 it maps to 14, because that filter is applied before MIN.
        Dim query As String = "  SELECT DISTINCT MS.idSitioSEleccionado, S.idestudioArea," & _
            "Areaorganizacional.nombreArea,S.idSitio,  " & _
            "(cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio , " & _
            " MS.idMotivoIoNC,MI.Motivo, (cast(MS.idMotivoIoNC as varchar(50)) + '-'+ MI.Motivo ) as descripcionListaMotivo,  " & _
            "count(MS.idMotivoIoNC) as numeroveces , '' as porcentaje  " & _
            "FROM MotivosIncumplimientoSeleccionadosE6 MS " & _
            " INNER JOIN tecnicaAuditoriaControl TC on ms.idTecnicaAuditoriaControl=tc.idTecnicaAuditoriaControl " & _
            " INNER JOIN TEcnicasAuditoriaSeleccionada TS on  TC.idTEcnicaAuditoriaSeleccionada=TS.idTEcnicaAuditoriaSeleccionada " & _
            " INNER JOIN SitioCHECKLIST SC ON sc.idSitioSeleccionado=MS.idSitioSELECCIONAdo " & _
            " INNER JOIN sitio S on s.idSitio=sc.idSitio        " & _
            " AND s.idEstudio=@idEstudio and s.idEtapa=@idEtapa " & _
            " INNER JOIN  	(           " & _
            "SELECT DISTINCT EEAC.idControl,MIN(EA.idEstudioAmenaza) as idEstudioAmenaza,MIN(a.idAmenaza) as idAmenaza,MIN(a.descripcionAmenaza) as descripcionAmenaza  	  " & _
            "FROM EstudioEscenarioAmenazaControl EEAC  	  " & _
            "INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario   	  " & _
            "INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza    	  " & _
            "INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza   " & _
            " 	  INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario    	  " & _
            "INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario    	  " & _
            "INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
            " 	  " & _
            "INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase    	  " & _
            "INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo    	  " & _
            "INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
            "	  INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion    " & _
            "	  WHERE  ea.idEstudioAmenaza IN      " & _
            " 	 		(         	 			SELECT DISTINCT  idEstudioAmenaza         " & _
            " 			FROM EvaluacionCumplimientoporAmenazaySitio E       " & _
            " 			INNER JOIN SitioCheckList SC ON e.idsitioSeleccionado=sc.idSitioSeleccionado       " & _
            " 			INNER JOIN sitio S ON S.idSitio=SC.idSitio      " & _
            " 			WHERE E.idEtapa=@idEtapa      " & _
            " 			  AND S.idEtapa=@idEtapa        " & _
            " 			  AND S.idEstudio=@idEstudio        " & _
            " 				)              and  ea.idEstudioAmenaza = isnull(@idEstudioAmenaza ,ea.idEstudioAmenaza  )  " & _
            " GROUP BY EEAC.idControl " & _
            " ) as ControlesXAmenaza ON ControlesXAmenaza.idControl=TC.idControl " & _
            " INNER JOIN MotivosIncumplimientooNoConformidad MI ON MI.idMotivoIoNC=MS.idMotivoIoNC" & _
            " INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea   " & _
            "INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea   " & _
            "LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona  " & _
            "LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina   " & _
            "WHERE TS.idEStudio= @idEstudio  " & _
            "  AND idEstudioAmenaza= isnull(@idEstudioAmenaza,idEstudioAmenaza)   " & _
            "  AND MS.idSitioSEleccionado= isnull(@idSitioSeleccionado,MS.idSitioSEleccionado)   " & _
            "  AND S.idEstudioArea= isnull(@idEstudioArea,S.idEstudioArea)   " & _
            "  AND MS.idMotivoIoNC= isnull(@idMotivo,MS.idMotivoIoNC) " & _
            " Group by MS.idSitioSEleccionado,S.idSitio, AreaOrganizacional.nombreArea,Oficina.nombreOficina,  " & _
            "ZonaGeografica.nombreZona,MS.idMotivoIoNC,MI.Motivo  , " & _
            " S.idestudioArea  ORDER BY MS.idSitioSEleccionado,idMotivoIoNC ASC "
        Dim ds As New DataSet
        ' cp(5) holds six parameters. All six are always sent because the SQL references each one,
        ' and any of the four optional ones may be NULL.
        Dim cp(5) As CmdParameter
        cp(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' @idEtapa appears three times: in the Sitio join, and in both stage checks of the
        ' evaluated-threats subquery.
        cp(1) = New CmdParameter("@idEtapa", idEtapa)
        ' Each optional filter follows the same pattern: an empty string becomes DBNull, and
        ' isnull(@param, column) in the WHERE then compares the column with itself, matching every
        ' row where that column is not NULL.
        If idSitioSeleccionado = "" Then
            cp(2) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
        Else
            cp(2) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        ' @idEstudioAmenaza is applied twice: inside ControlesXAmenaza before grouping, and again
        ' in the outer WHERE.
        If idEstudioAmenaza = "" Then
            cp(3) = New CmdParameter("@idEstudioAmenaza", DBNull.Value)
        Else
            cp(3) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If
        If idEstudioArea = "" Then
            cp(4) = New CmdParameter("@idEstudioArea", DBNull.Value)
        Else
            cp(4) = New CmdParameter("@idEstudioArea", idEstudioArea)
        End If
        If idMotivo = "" Then
            cp(5) = New CmdParameter("@idMotivo", DBNull.Value)
        Else
            cp(5) = New CmdParameter("@idMotivo", idMotivo)
        End If


        ' Rows are grouped by selected site and reason. numeroveces counts the joined
        ' MotivosIncumplimientoSeleccionadosE6 rows, so three records of reason 7 at selected site
        ' 12 give one row with numeroveces 3. porcentaje is returned as an empty string. Rows are
        ' ordered by selected site, then by reason id.
        idService.ExecuteQuery(ds, query, CommandType.Text, cp)

        Return ds
    End Function
End Class
End Namespace
