' Reads and prunes the check-list stage of an audit study. Each method builds SQL text, takes a
' database service from LocalizadorAccesoDatos, binds named CmdParameter values and runs the text.
' Most queries share one core set: selected threats of the study with inherent risk value 3 or 4
' and protection value 1 or 2, linked through scenarios to controls, crossed with the study's
' sites in the stage and with the stage's selected techniques that cover those controls. The
' deletes remove rows that fall outside that set, the readers return the set with any saved
' answers, and two methods write or remove a single answer. No state is kept, so the shared filter
' lives in repeated SQL copies that must be edited together.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio


Namespace audEjecutarAuditoria
''' <summary>
''' Holds no fields, and each method obtains its own IDataBase. Call order still matters through the
''' data. EliminarMotivosIncumplimientoInnecesarios deletes reasons whose answer is missing. If it
''' runs after QuitarControlessporSitioCheckList or QuitarRespuesta, it also removes reasons whose
''' answers those methods have just deleted.
''' </summary>
Public Class audDaoCheckList


    ''' <summary>
    ''' Deletes the study's selected non-compliance reasons for the stage that have no recorded
    ''' answer. The subquery starts from the reasons of the study and stage and follows each
    ''' selection to its check-list site. It then looks up the answer stored for the same
    ''' technique-control and site. A selection is deleted when that chain ends with no respuesta
    ''' row.
    ''' </summary>
    Public Function EliminarMotivosIncumplimientoInnecesarios(ByVal idEtapa As String, ByVal idEstudio As Integer) As DataSet
        ' Each call looks the database service up again through LocalizadorAccesoDatos, and
        ' nothing is cached on the class.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim parameters() As CmdParameter


    ' R is NULL in three cases: there is no answer row for the selection's technique-control and
    ' site, the answer's RespuestaEmpresa row is missing, or that row's respuesta is missing.
    ' Example: selection 40 for technique-control 9 at site selection 3, with no answer for (3,
    ' 9), is deleted; once an answer is saved for (3, 9), it stays. The study and stage tests on S
    ' sit inside the LEFT JOIN. A selection whose site belongs to another study or stage therefore
    ' ends with S NULL, the INNER JOIN on S.idArea drops it, and it is not deleted.
    Query = "   delete from MotivosIncumplimientoSeleccionadosE6 " & _
  "  where idMotivoIoNCSeleccion in ( " & _
    "    SELECT MIS.idMotivoIoNCSeleccion " & _
    "    FROM MotivosIncumplimientooNoConformidad MI  " & _
    "    LEFT OUTER JOIN MotivosIncumplimientoSeleccionadosE6 MIS on MI.idMotivoIoNC=MIS.idMotivoIoNC " & _
    "    LEFT JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=MIS.idSitioSeleccionado " & _
    "    LEFT JOIN Sitio S ON S.idSitio=SC.idSitio  " & _
    "	  AND S.idEstudio=@idEstudio " & _
    "    AND S.idEtapa=@idEtapa " & _
    "   INNER JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea  " & _
    "   INNER JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea  " & _
    "   LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona " & _
    "   LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
    "  LEFT OUTER JOIN RespuestasCkeckListPruebasCumplimiento RCHK ON RCHK.idTecnicaAuditoriaControl=MIS.idTecnicaAuditoriaControl  " & _
    "		AND RCHK.idSitioSeleccionado=SC.idSitioSeleccionado   " & _
    "    LEFT JOIN respuestaEmpresa RE ON RCHK.idRespuestaEmpresa=RE.idRespuestaEmpresa   " & _
    "    LEFT JOIN respuesta R ON R.idRespuesta=RE.idRespuesta   " & _
    "    LEFT JOIN descripcionModificada d ON d.Codigo=R.codigo   " & _
    "    LEFT JOIN TecnicaAuditoriaControl TC ON TC.idTecnicaAuditoriaControl=RCHK.idTecnicaAuditoriaControl   " & _
    "    LEFT JOIN Control C ON TC.idControl=C.idControl   " & _
    "    WHERE MI.idEstudio=@idEstudio     " & _
    "    AND MI.idEtapa=@idEtapa     " & _
    "  AND r.idRespuesta is NULL " & _
    "  ) "

        Dim ds As New DataSet
        ' Two slots, indexes 0 and 1. idEtapa is bound as text and idEstudio as an integer, and
        ' each placeholder appears twice in the statement.
        ReDim parameters(1)
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        ' ExecuteQuery runs the delete and fills ds with whatever it produces. This method does
        ' not count the removed rows.
        db.ExecuteQuery(ds, Query, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Deletes audit findings of the study with idMENU '040406' whose threat and site-selection
    ''' pair no longer belongs to the core set of the stage. In that set, a threat reaches a site
    ''' only through Sitio.idEstudioArea, so it covers only sites of the area tied to the threat
    ''' through EstudioAmenazaArea. The risk and protection rows must share the threat's idEmpresa.
    ''' The technique is tied to the threat only when one of its technique-control rows tests a
    ''' control that Controles links to that threat. Findings with another idMENU are never touched.
    ''' </summary>
    Public Function QuitarHallazgosporSitioyamenaza(ByVal idEtapa As String, ByVal idEstudio As String) As Integer

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim result As Integer

        ' The delete works as an anti-join. Amenazas is left-joined on both idEstudioAmenaza and
        ' idSitioSeleccionado, and a finding is picked only when Amenazas.idSitioSeleccionado
        ' comes back NULL. Example: a finding for study threat 7 at site selection 3 stays while
        ' (7, 3) is in the set. If threat 7's inherent risk value becomes 2, nothing matches, the
        ' column is NULL and the finding is deleted. A site with no SitioCheckList row adds a NULL
        ' selection to the set, which matches no finding.
        Query = "   delete from HallazgosAuditoria " & _
                "   where idHallazgo  in ( " & _
                "      select HallazgosAuditoria.idHallazgo  " & _
                "      from HallazgosAuditoria  " & _
                "    LEFT JOIN ( " & _
                "     SELECT distinct sitio.idSitio,SitioCheckList.idSitioSeleccionado,a.idAmenaza, a.descripcionAmenaza,ea.idEstudioAmenaza , " & _
                "                             (CONVERT(VARCHAR, a.idAmenaza) + ' - ' + a.descripcionAmenaza) AS descripcionLista " & _
                "              FROM EstudioArea eao " & _
                "              INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea  " & _
                "                INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea   " & _
                "                 INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1 " & _
                "                INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
                "                 INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo   " & _
                "                 INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa  " & _
                "                INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa    " & _
                "                  INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion   " & _
                "                  INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion  " & _
                "                 INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion  " & _
                "                 INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion  " & _
                "                 INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion   " & _
                "                INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel  " & _
                "                 INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel  " & _
                "                 INNER JOIN (  " & _
                "              SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza " & _
                "      FROM EstudioEscenarioAmenazaControl EEAC  " & _
                "      INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
                "      INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
                "      INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
                "      INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
                "      INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
                "      INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
                "       INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
                "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
                "      INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
                "      INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion    " & _
                "      ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza " & _
                "              INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio  " & _
                "              INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea  " & _
                "              	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea  " & _
                "              	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona  " & _
                "              	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
                "              	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                "              INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio  " & _
                "               INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id   " & _
                "              INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada  " & _
                "                       AND Controles.idControl=tecnicaAuditoriaControl.idControl   " & _
                "                 WHERE eao.idEstudio = @idEstudio " & _
                "                	  AND pe.valorProteccion in (1,2) " & _
                "                   AND ri.valorRiesgoInherente in (3,4)   " & _
                "                  AND Sitio.idEtapa=@idEtapa " & _
                "              	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')  " & _
                "         AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa    " & _
                "  ) AS Amenazas ON Amenazas.idEstudioAmenaza= HallazgosAuditoria.idEstudioAmenaza      AND       " & _
                "  Amenazas.idSitioSeleccionado= HallazgosAuditoria.idSitioSeleccionado      " & _
                "  where Amenazas.idSitioSeleccionado is NULL  and HallazgosAuditoria.idMENU='040406'           " & _
                " and HallazgosAuditoria.idEstudio=@idEstudio " & _
                " ) " & _
                " "


        ' Two slots, indexes 0 and 1.
        Dim parameters(1) As CmdParameter


        ' Both values are bound as the strings received. @idEstudio is used in the Sitio joins, in
        ' the technique filter and in the final filter on HallazgosAuditoria.idEstudio.
        parameters(0) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)

        ' The delete runs through ExecuteScalar, and the value returned is converted into the
        ' Integer handed back to the caller.
        result = db.ExecuteScalar(Query, CommandType.Text, parameters)

        Return result
    End Function

    ''' <summary>
    ''' Deletes check-list answers of the study and stage whose technique-control is no longer
    ''' backed by a qualifying threat at that site. The outer select gathers every answer id
    ''' reachable from the stage's selected techniques of type C or D, crossed with every site of
    ''' the study in the stage. The NOT IN list holds the answer ids still reachable through the
    ''' core threat and control set. Ids that are in the first list but not in the second are
    ''' removed.
    ''' </summary>
    Public Function QuitarControlessporSitioCheckList(ByVal idEtapa As String, ByVal idEstudio As String) As Integer

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim result As Integer

        ' The inner list ends with idRespuestaEstudio IS NOT NULL because its LEFT JOIN yields
        ' NULL for unanswered controls. NOT IN against a list containing NULL is never true, so
        ' without that test nothing would be selected. Example: answers 101 and 102 are reachable,
        ' but only 101 still has a threat with risk value 3 or 4. The list is then (101), so 102
        ' is deleted. NULL ids in the outer list fail NOT IN and are never chosen.
        Query = "   delete from RespuestasCkeckListPruebasCumplimiento  " & _
                " where idRespuestaEstudio in (  select idRespuestaEstudio   " & _
                "  FROM tecnicaAuditoriaControl  " & _
                "   INNER JOIN TecnicasAuditoriaSeleccionada ON tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada " & _
                "   AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa  " & _
                "   INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id     " & _
                "   LEFT JOIN Control on Control.idControl=tecnicaAuditoriaControl.idControl   " & _
                "   INNER JOIN ( " & _
                "   SELECT Sitio.idSitio,sitio.idEstudio,sitioCheckList.idSitioSeleccionado, " & _
                "   Sitio.idArea , AreaOrganizacional.nombreArea, " & _
                "   Oficina.idOficina, Oficina.nombreOficina, " & _
                "   ZonaGeografica.idZona, ZonaGeografica.nombreZona, " & _
                " (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  " & _
                "   FROM Sitio   " & _
                "    INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea    " & _
                "    INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea   " & _
                "   LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona   " & _
                "   LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina   " & _
                "   LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
                " WHERE Sitio.idEstudio = @idEstudio    " & _
                "    AND Sitio.idEtapa=@idEtapa    " & _
                "    ) AS sitios ON sitios.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio   " & _
                "   LEFT JOIN RespuestasCkeckListPruebasCumplimiento on sitios.idSitioSeleccionado=RespuestasCkeckListPruebasCumplimiento.idSitioSeleccionado " & _
                " 	AND tecnicaAuditoriaControl.idTecnicaAuditoriaControl= RespuestasCkeckListPruebasCumplimiento.idTecnicaAuditoriaControl   " & _
                "    LEFT JOIN RespuestaEmpresa on RespuestaEmpresa.idRespuestaEmpresa=RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa   " & _
                "   LEFT JOIN respuesta on respuestaempresa.idRespuesta=respuesta.idRespuesta   " & _
                "   WHERE TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')  " & _
                "    " & _
                "  AND idRespuestaEstudio not in (   " & _
                "  " & _
                "  SELECT DISTINCT idRespuestaEstudio  " & _
                "  	FROM EstudioArea eao    " & _
                "  	INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea    " & _
                "  	INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea     " & _
                "  	INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1  " & _
                "  	INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza     " & _
                "  	INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo     " & _
                "  	INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa    " & _
                "  	INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa      " & _
                "  	INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion     " & _
                "  	INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion    " & _
                "  	INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion    " & _
                "  	INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion    " & _
                "  	INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion     " & _
                "  	INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel    " & _
                "  	INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel    " & _
                "  	INNER JOIN ( " & _
                "   SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza " & _
                "      FROM EstudioEscenarioAmenazaControl EEAC  " & _
                "      INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
                "      INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
                "       INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
                "       INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
                "       INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
                "       INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
                "    INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
                "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
                "       INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion   " & _
                "       INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion   " & _
                "	) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza  " & _
                "	INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio  " & _
                "	INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea    " & _
                "	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea    " & _
                "	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona    " & _
                "	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina    " & _
                "	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
                "	INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio   " & _
                "	INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id    " & _
                "	INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada   " & _
                "			   AND Controles.idControl=tecnicaAuditoriaControl.idControl    " & _
                "	LEFT JOIN RespuestasCkeckListPruebasCumplimiento on SitioCheckList.idSitioSeleccionado=RespuestasCkeckListPruebasCumplimiento.idSitioSeleccionado     " & _
                "	AND tecnicaAuditoriaControl.idTecnicaAuditoriaControl= RespuestasCkeckListPruebasCumplimiento.idTecnicaAuditoriaControl  " & _
                "	 LEFT JOIN RespuestaEmpresa on RespuestaEmpresa.idRespuestaEmpresa=RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa  " & _
                "	 LEFT JOIN respuesta on respuestaempresa.idRespuesta=respuesta.idRespuesta " & _
                "	WHERE eao.idEstudio = @idEstudio     " & _
                "		  AND pe.valorProteccion in (1,2)    " & _
                "		  AND ri.valorRiesgoInherente in (3,4)   " & _
                "		  AND Sitio.idEtapa=@idEtapa    " & _
                "		  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')    " & _
                "		  AND idRespuestaEstudio IS NOT NULL    " & _
                "		 )  " & _
                " ) " & _
                " "


        ' Two slots, bound to @idEstudio and @idEtapa, which are used several times in both the
        ' outer and inner lists.
        Dim parameters(1) As CmdParameter


        parameters(0) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)

        ' As in the other Quitar methods, the delete runs through ExecuteScalar and its value is
        ' returned unchanged.
        result = db.ExecuteScalar(Query, CommandType.Text, parameters)
        Return result
    End Function

    ''' <summary>
    ''' Deletes per-threat-and-site compliance evaluations of the stage whose threat and
    ''' site-selection pair has dropped out of the core set. It uses the same anti-join as
    ''' QuitarHallazgosporSitioyamenaza. Here the candidates are filtered by the evaluation's
    ''' idEtapa and restricted to the study through a subquery from SitioCheckList to Sitio.
    ''' </summary>
    Public Function QuitaramenazasporSitiodeEvaluacion(ByVal idEtapa As String, ByVal idEstudio As String) As Integer

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim result As Integer

        ' Example: the stage holds evaluations (threat 7, selection 3) and (threat 8, selection
        ' 3). If only threat 7 still has a selected technique of type C or D covering one of its
        ' controls, the second row finds no partner in Amenazas and is deleted. An evaluation
        ' whose site selection belongs to a site of another study is skipped by the final IN test,
        ' even when it has no partner.
        Query = "   delete from EvaluacionCumplimientoporAmenazaySitio  " & _
        "where idEvaluacionCumplimiento  in (  " & _
    "select EvaluacionCumplimientoporAmenazaySitio.idEvaluacionCumplimiento  " & _
    "from EvaluacionCumplimientoporAmenazaySitio  " & _
    "        LEFT JOIN ( " & _
    " SELECT distinct sitio.idSitio,SitioCheckList.idSitioSeleccionado,a.idAmenaza, a.descripcionAmenaza,ea.idEstudioAmenaza , " & _
    "                        (CONVERT(VARCHAR, a.idAmenaza) + ' - ' + a.descripcionAmenaza) AS descripcionLista   " & _
    "         FROM EstudioArea eao  " & _
    "          INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea    " & _
    "           INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea     " & _
    "            INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1 " & _
    "            INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza     " & _
    "            INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo     " & _
    "            INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa    " & _
    "           INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa      " & _
    "             INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion     " & _
    "              INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion    " & _
    "              INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion    " & _
    "              INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion    " & _
    "              INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion     " & _
    "              INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel    " & _
    "              INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel    " & _
    "              INNER JOIN ( " & _
    "    SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza " & _
    "      FROM EstudioEscenarioAmenazaControl EEAC  " & _
    "      INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
    "      INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
    "       INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
    "       INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
    "       INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
    "       INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
    "       INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
    "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
    "       INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion   " & _
    "       INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion   " & _
    "	   ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza   " & _
    "           INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio  " & _
    "           INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea    " & _
    "           	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea    " & _
    "           	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona    " & _
    "           	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina    " & _
    "           	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
    "           INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio      " & _
    " AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa   " & _
    "           INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id     " & _
    "            INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada   " & _
    "                   AND Controles.idControl=tecnicaAuditoriaControl.idControl    " & _
    "              WHERE eao.idEstudio = @idEstudio  " & _
    "             	  AND pe.valorProteccion in (1,2)    " & _
    "               AND ri.valorRiesgoInherente in (3,4)   " & _
    "              AND Sitio.idEtapa=@idEtapa  " & _
    "           	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')    " & _
    "     ) AS Amenazas ON Amenazas.idEstudioAmenaza= EvaluacionCumplimientoporAmenazaySitio.idEstudioAmenaza  " & _
    "AND   Amenazas.idSitioSeleccionado= EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado  " & _
    "where Amenazas.idSitioSeleccionado is NULL  and EvaluacionCumplimientoporAmenazaySitio.idEtapa=@idEtapa  " & _
    "and EvaluacionCumplimientoporAmenazaySitio.idSitioSeleccionado in (select SitioCheckList.idSitioSeleccionado from SitioCheckList inner join Sitio on SitioCheckList.idSitio=Sitio.idSitio where Sitio.idEstudio=@idEstudio)  " & _
    ")  " & _
                " " & _
                " "


        ' Two slots. @idEtapa appears both in the technique join and in the outer filter on the
        ' evaluations.
        Dim parameters(1) As CmdParameter

        parameters(0) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)

        result = db.ExecuteScalar(Query, CommandType.Text, parameters)
        Return result
    End Function

    ''' <summary>
    ''' Returns distinct pairs of site and selected technique for the stage, where the technique
    ''' covers at least one control of a qualifying threat in the site's area. Each pair carries a
    ''' descripcionLista built from the technique id and name, so id 5 named Walkthrough reads "5 -
    ''' Walkthrough". Unlike the deletes, this query has no tipo filter, so techniques of any tipo
    ''' are listed. idSitio and idSitioSeleccionado are optional filters.
    ''' </summary>
    Public Function ConsultarTecnicaPorSitioSegunControles(ByVal idEtapa As String, ByVal idEstudio As Integer, Optional ByVal idSitio As String = "", Optional ByVal idSitioSeleccionado As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim parameters() As CmdParameter
        ' Each optional filter has the form column = isnull(@p, column), so a NULL parameter
        ' compares the column with itself. Because NULL = NULL is not true in SQL, the
        ' SitioCheckList test drops sites with no check-list row even when no selection is given.
        ' Example: @idSitio NULL with @idSitioSeleccionado 3 keeps only rows for selection 3; both
        ' NULL keeps every site of the study and stage that has a check-list row.
        Query = "      SELECT DISTINCT Sitio.idSitio,idTecnica,Nombre,descripcion,TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada,  " & _
                "    CAST(id as VARCHAR(50)) + ' - ' +nombre as descripcionLista  " & _
                "    FROM EstudioArea eao   " & _
                "      INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea    " & _
                "      INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea     " & _
                "       INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1    " & _
                "      INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza     " & _
                "     INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo       " & _
                "      INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa    " & _
                "      INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa      " & _
                "        INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion     " & _
                "       INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion    " & _
                "       INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion    " & _
                "       INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion    " & _
                "       INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion     " & _
                "      INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel    " & _
                "       INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel    " & _
                "       INNER JOIN ( " & _
                "        SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza " & _
                "      FROM EstudioEscenarioAmenazaControl EEAC  " & _
                "      INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
                "      INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
                "      INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
                "      INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
                "       INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
                "       INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
                "       INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
                "       INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
                "       INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion   " & _
                "       INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion     " & _
                "	  ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza    " & _
                "	  INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio  " & _
                "  INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea   " & _
                "	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea   " & _
                "	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona  " & _
                "	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina  " & _
                "	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio    " & _
                "  INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio  " & _
    "AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa    " & _
    "  INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id    " & _
    "  INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada " & _
    "              AND Controles.idControl=tecnicaAuditoriaControl.idControl     " & _
    "         WHERE eao.idEstudio = @idEstudio       " & _
    "          	  AND pe.valorProteccion in (1,2)        " & _
    "          	  AND ri.valorRiesgoInherente in (3,4)      " & _
    "           AND Sitio.idEtapa=@idEtapa  " & _
    "      	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio " & _
    "       AND sitio.idSitio=isnull(@idSitio,Sitio.idSitio)    " & _
    "    AND SitioCheckList.idSitioSeleccionado=isnull(@idSitioSeleccionado,SitioCheckList.idSitioSeleccionado)   "

        ' Four slots. idEstudio and idEtapa are always bound. An empty string for either optional
        ' argument becomes DBNull.Value, which switches its isnull filter off.
        ReDim parameters(3)
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        ' Example: idSitio "" gives @idSitio NULL and every site. idSitio "8" keeps only rows for
        ' site 8, and an id that does not exist returns no rows.
        If idSitio = "" Then
            parameters(1) = New CmdParameter("@idSitio", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idSitio", idSitio)
        End If
        parameters(2) = New CmdParameter("@idEtapa", idEtapa)
        If idSitioSeleccionado = "" Then
            parameters(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        ' ds is filled by ExecuteQuery with the rows of the select.
        Dim ds As New DataSet
        db.ExecuteQuery(ds, Query, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the saved check-list answer, if any, for each site selection, selected technique,
    ''' control and threat in the core set of the stage. idAmenaza is part of the DISTINCT list, so
    ''' a control covered by two qualifying threats appears once per threat at the same site
    ''' selection. Three optional filters narrow the list by selected technique, site selection and
    ''' study threat.
    ''' </summary>
    Public Function ReporteControlesporSitioyAmenazaVerificados(ByVal IdEstudio As Integer, ByVal idEtapa As String, Optional ByVal idTecnicaAuditoriaSeleccionada As String = "", Optional ByVal idSitioSeleccionado As String = "", Optional ByVal idEstudioAmenaza As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim parameters() As CmdParameter

        ' Because of the LEFT JOINs, unanswered controls still appear. For those rows
        ' idRespuestaContestada and idRespuesta come back as 0, comentario as '' and
        ' valorRespuesta as NULL, so 0 means "no answer yet". nombresitio is built as
        ' id-area-office-zone. With site 12, area "Ventas", office "Centro" and zone "Sur" it
        ' reads "12-Ventas-Centro-Sur". With no office the '-'+NULL part is NULL, isnull turns
        ' it into '', and the result is "12-Ventas-Sur". With no zone it reads "12-Ventas-Centro".
        Query = "   " & _
               "      SELECT DISTINCT idRespuestaEstudio, SitioCheckList.idSitioSeleccionado,Sitio.idSitio  " & _
               "  	  ,(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio    " & _
               "       ,idTecnica,Nombre,descripcion,tecnicaAuditoriaControl.idControl,descripcionControl     " & _
               "   , isnull(RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa,0) as idRespuestaContestada, tecnicaAuditoriaControl.idTecnicaAuditoriaControl     " & _
               "   ,isnull(RespuestasCkeckListPruebasCumplimiento.comentario,'') as comentario     " & _
               "   , isnull (respuesta.idRespuesta, 0) as idRespuesta  , respuesta.valorRespuesta     " & _
               "   ,a.idAmenaza,a.descripcionAmenaza     " & _
               "   FROM EstudioArea eao       " & _
               "   INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea       " & _
               "   INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea         " & _
               "   INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1       " & _
               "   INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza         " & _
               "   INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo          " & _
               "   INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa            " & _
               "   INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa         " & _
               "   INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion      " & _
               "   INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion          " & _
               "   INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion            " & _
               "   INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion          " & _
               "   INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion             " & _
               "   INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel            " & _
               "   INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel           " & _
               "   INNER JOIN (           " & _
               "     SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza    " & _
               "   FROM EstudioEscenarioAmenazaControl EEAC    " & _
               "   INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario    " & _
               "   INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza    " & _
               "     INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza    " & _
               "     INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario    " & _
               "     INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario    " & _
               "     INNER JOIN Control C ON C.idControl=EEAC.idControl    " & _
               "     INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase    " & _
               "     INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo    " & _
               "     INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion     " & _
               "     INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion     " & _
               "       ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza      " & _
               "    INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio      " & _
               "     INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea    " & _
               "     	  INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea      " & _
               "     	  LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona        " & _
               "     	  LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina       " & _
               "     	  LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio      " & _
               "    INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio     " & _
               "   AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa    " & _
               "     INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id        " & _
               "      INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada       " & _
               "            AND Controles.idControl=tecnicaAuditoriaControl.idControl     " & _
               "       LEFT JOIN RespuestasCkeckListPruebasCumplimiento on SitioCheckList.idSitioSeleccionado=RespuestasCkeckListPruebasCumplimiento.idSitioSeleccionado       " & _
               "        AND tecnicaAuditoriaControl.idTecnicaAuditoriaControl= RespuestasCkeckListPruebasCumplimiento.idTecnicaAuditoriaControl     " & _
               "        LEFT JOIN RespuestaEmpresa on RespuestaEmpresa.idRespuestaEmpresa=RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa      " & _
               "         LEFT JOIN respuesta on respuestaempresa.idRespuesta=respuesta.idRespuesta       " & _
               "  		WHERE eao.idEstudio = @idEstudio        " & _
               "  		  AND pe.valorProteccion in (1,2)       " & _
               "  		  AND ri.valorRiesgoInherente in (3,4)        " & _
               "  		  AND Sitio.idEtapa=@idEtapa   " & _
               "  		   AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio   " & _
               "    	    AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada)      " & _
               "    AND SitioCheckList.idSitioSeleccionado=isnull(@idSitioSeleccionado,SitioCheckList.idSitioSeleccionado) " & _
               "    AND ea.idEstudioAmenaza=isnull(@idEstudioAmenaza,ea.idEstudioAmenaza) "
        Dim ds As New DataSet
        ' ReDim parameters(4) gives five slots, indexes 0 to 4. The query text refers to
        ' @idTecnicaAuditoriaSeleccionada, @idSitioSeleccionado and @idEstudioAmenaza as optional
        ' filters, and an empty string becomes DBNull to disable each of them.
        ReDim parameters(4)
        ' idEstudio and idEtapa are always bound, and each is used several times in the text.
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        If idTecnicaAuditoriaSeleccionada = "" Then
            parameters(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", DBNull.Value)
        Else
            parameters(2) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        If idSitioSeleccionado = "" Then
            parameters(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        ' The same empty-means-no-filter rule applies to idEstudioAmenaza.
        If idEstudioAmenaza = "" Then
            parameters(4) = New CmdParameter("@idEstudioAmenaza", DBNull.Value)
        Else
            parameters(4) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If
        ' This query has no ORDER BY, so rows come back in no set order.
        ' ControlCheckListPruebasCumplimiento sorts its own version of the same rows.
        db.ExecuteQuery(ds, Query, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Returns the check-list rows of the stage, one per site selection, technique and control,
    ''' with any saved answer, ordered by site selection, technique and control. It is the report
    ''' query without the threat columns and the threat filter. Because idAmenaza is not in the
    ''' DISTINCT list, a control reached through threats 7 and 8 at selection 3 collapses into one
    ''' row here, while the report gives two.
    ''' </summary>
    Public Function ControlCheckListPruebasCumplimiento(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional ByVal idTecnicaAuditoriaSeleccionada As String = "", Optional ByVal idSitioSeleccionado As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim parameters() As CmdParameter
        ' The ORDER BY applies after DISTINCT and sorts by site selection first. A caller walking
        ' the rows sees all of one selection's controls together, grouped by technique with
        ' controls ascending. Rows with a NULL selection sort first.
        Query = "     SELECT DISTINCT idRespuestaEstudio, SitioCheckList.idSitioSeleccionado,Sitio.idSitio  " & _
                       "	,(cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  " & _
                       "	,idTecnica,Nombre,descripcion,tecnicaAuditoriaControl.idControl,descripcionControl     " & _
                       "    , isnull(RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa,0) as idRespuestaContestada, tecnicaAuditoriaControl.idTecnicaAuditoriaControl     " & _
                       "    ,isnull(RespuestasCkeckListPruebasCumplimiento.comentario,'') as comentario     " & _
                       "    , isnull (respuesta.idRespuesta, 0) as idRespuesta  , respuesta.valorRespuesta     " & _
                       "    FROM EstudioArea eao     " & _
                       "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea     " & _
                       "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea       " & _
                       "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1     " & _
                       "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza       " & _
                       "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo       " & _
                       "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa          " & _
                       "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa       " & _
                       "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion      " & _
                       "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion     " & _
                       "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion    " & _
                       "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion    " & _
                       "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion     " & _
                       "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel      " & _
                       "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel    " & _
                        "    INNER JOIN (   " & _
                        "     SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza    " & _
                        "   FROM EstudioEscenarioAmenazaControl EEAC    " & _
                        "   INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario    " & _
                        "   INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza    " & _
                        "   INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza    " & _
                        "   INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario    " & _
                        "   INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario    " & _
                        "   INNER JOIN Control C ON C.idControl=EEAC.idControl    " & _
                        "   INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase    " & _
                        "   INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo    " & _
                        "   INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion     " & _
                        "   INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion    " & _
                        "  ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza    " & _
              "  INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio    " & _
              "  INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea   " & _
              "	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea   " & _
              "	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona   " & _
              "	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina   " & _
              "	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio    " & _
              "  INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio  " & _
              "AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa    " & _
              "  INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id    " & _
              "  INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada  " & _
              "              AND Controles.idControl=tecnicaAuditoriaControl.idControl   " & _
              " LEFT JOIN RespuestasCkeckListPruebasCumplimiento on SitioCheckList.idSitioSeleccionado=RespuestasCkeckListPruebasCumplimiento.idSitioSeleccionado  " & _
              "	AND tecnicaAuditoriaControl.idTecnicaAuditoriaControl= RespuestasCkeckListPruebasCumplimiento.idTecnicaAuditoriaControl   " & _
              " LEFT JOIN RespuestaEmpresa on RespuestaEmpresa.idRespuestaEmpresa=RespuestasCkeckListPruebasCumplimiento.idRespuestaEmpresa  " & _
              " LEFT JOIN respuesta on respuestaempresa.idRespuesta=respuesta.idRespuesta  " & _
              "		WHERE eao.idEstudio = @idEstudio     " & _
              "  	  AND pe.valorProteccion in (1,2)    " & _
              "  	  AND ri.valorRiesgoInherente in (3,4)   " & _
              "   AND Sitio.idEtapa=@idEtapa  " & _
              "	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio " & _
              "	  AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada) " & _
              "   AND SitioCheckList.idSitioSeleccionado=isnull(@idSitioSeleccionado,SitioCheckList.idSitioSeleccionado) " & _
              "  ORDER BY SitioCheckList.idSitioSeleccionado,idTecnica,tecnicaAuditoriaControl.idControl "
        ' Four slots, filled in a different order from the one in which the placeholders appear in
        ' the text.
        ReDim parameters(3)
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        ' Example: idTecnicaAuditoriaSeleccionada "" returns every selected technique of the
        ' stage, while "12" keeps only technique-control rows under selection 12.
        If idTecnicaAuditoriaSeleccionada = "" Then
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        parameters(2) = New CmdParameter("@idEtapa", idEtapa)
        ' An empty idSitioSeleccionado becomes DBNull, so every site of the study and stage that
        ' has a check-list row is included.
        If idSitioSeleccionado = "" Then
            parameters(3) = New CmdParameter("@idSitioSeleccionado", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        End If
        Dim ds As New DataSet
        db.ExecuteQuery(ds, Query, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Saves one answer as an upsert keyed by site selection and technique-control. It inserts when
    ''' no row exists for the pair, and otherwise updates the company answer and comment. On success
    ''' it returns ExecuteNonQuery's value, and it returns -1 when any exception is raised, so
    ''' callers test for -1 instead of catching.
    ''' </summary>
    Public Function GuardarRespuestasPruebasCumplimiento(ByVal fila As DsRespuestasCkeckListPruebas.TblRespuestasCheckListPruebasRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim result As Integer

        ' Example: the first save for (3, 9) finds no row and inserts one. A second save for (3,
        ' 9) with another idRespuestaEmpresa takes the ELSE branch and overwrites the answer and
        ' comment in place instead of adding a second row. TOP 1 1 only tests whether a row
        ' exists.
        Query = " IF NOT EXISTS (  " & _
           "SELECT TOP 1 1  " & _
           "FROM RespuestasCkeckListPruebasCumplimiento  " & _
           "WHERE idSitioSeleccionado=@idSitioSeleccionado  " & _
           "AND idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl  " & _
           ")  " & _
           "INSERT INTO RespuestasCkeckListPruebasCumplimiento (idSitioSeleccionado, idTecnicaAuditoriaControl, idRespuestaEmpresa, Comentario)  " & _
           "VALUES (@idSitioSeleccionado, @idTecnicaAuditoriaControl, @idRespuestaEmpresa, @Comentario )  " & _
           "ELSE  " & _
           "UPDATE RespuestasCkeckListPruebasCumplimiento  " & _
           "SET idRespuestaEmpresa=@idRespuestaEmpresa,   " & _
           "Comentario=@Comentario  " & _
           "WHERE idSitioSeleccionado=@idSitioSeleccionado  " & _
           "AND idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl " & _
           " "

        Try
            Dim parameters(3) As CmdParameter

            ' The values come straight from the typed row. If one of its columns holds DBNull,
            ' reading the generated property throws, and the Catch turns that into -1.
            parameters(0) = New CmdParameter("@idSitioSeleccionado ", fila.idSitioSeleccionado)
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaControl", fila.idTecnicaAuditoriaControl)
            parameters(2) = New CmdParameter("@idRespuestaEmpresa", fila.idRespuestaEmpresa)
            parameters(3) = New CmdParameter("@comentario", fila.Comentario)
            result = db.ExecuteNonQuery(Query, CommandType.Text, parameters)
            Return result
        Catch ex As Exception
            Return -1
        Finally
            ' Close runs after both the Return and the Catch, so the service is closed whether the
            ' command succeeded or failed.
            db.Close()
        End Try
    End Function


    ''' <summary>
    ''' Deletes the saved answer for one site selection and technique-control pair, the same key
    ''' that GuardarRespuestasPruebasCumplimiento writes. A pair with no answer deletes nothing.
    ''' Afterwards the readers report that control with idRespuesta 0 again, and
    ''' EliminarMotivosIncumplimientoInnecesarios will treat reasons tied to the pair as unanswered.
    ''' </summary>
    Public Function QuitarRespuesta(ByVal idSitioSeleccionado As String, ByVal idTecnicaAuditoriaControl As String) As Integer


        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim result As Integer

        Query = "DELETE " & _
                "  FROM RespuestasCkeckListPruebasCumplimiento  " & _
                " WHERE idSitioSeleccionado=@idSitioSeleccionado  " & _
                "AND idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl " & _
                " "


        Dim parameters(1) As CmdParameter
        ' Both ids are bound as the strings received, to the two placeholders in the WHERE clause.
        parameters(0) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        parameters(1) = New CmdParameter("@idTecnicaAuditoriaControl", idTecnicaAuditoriaControl)

        ' The delete runs through ExecuteScalar, like the other Quitar methods, and the converted
        ' value is returned.
        result = db.ExecuteScalar(Query, CommandType.Text, parameters)
        Return result
    End Function

    ''' <summary>
    ''' Looks up the control id and description, plus the technique id and name, for one
    ''' technique-control row. All joins are INNER. If the control, the selected technique or the
    ''' technique catalogue row is missing, the select returns no rows.
    ''' </summary>
    Public Function ConsultarDatosControlporidTecnicaAuditoriaControl(ByVal idTecnicaAuditoriaControl As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim Query As String
        Dim parameters() As CmdParameter
        Query = "  SELECT tecnicaAuditoriaControl.idControl,descripcionControl,tecnicasAuditoriaSeleccionada.idTecnica,Nombre  " & _
                "  FROM tecnicaAuditoriaControl  " & _
                "  INNER JOIN control ON tecnicaAuditoriaControl.idControl=control.idControl  " & _
                "  INNER JOIN tecnicasAuditoriaSeleccionada ON tecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada=tecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada  " & _
                "  INNER JOIN tecnicaAuditoria ON  tecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id  " & _
                "  WHERE idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl "
        ' One slot, bound as an integer to @idTecnicaAuditoriaControl.
        ReDim parameters(0)
        parameters(0) = New CmdParameter("@idTecnicaAuditoriaControl", idTecnicaAuditoriaControl)
        Dim ds As New DataSet
        db.ExecuteQuery(ds, Query, CommandType.Text, parameters)
        Return ds

    End Function

End Class
End Namespace
