Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria
''' <summary>
''' Data access for choosing which controls go to compliance testing. The eligible list, the
''' assignment delete and the reports all select qualifying threats with the same rule:
''' pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4). If one copy of that rule
''' changes and the others do not, a control can be offered as eligible and then purged as not
''' qualifying, or the reverse.
''' </summary>
Public Class audDaoControlesE6yE7


    ''' <summary>
    ''' Deletes the study's technique-to-control assignments whose control is no longer in the
    ''' eligible set built by ControlElegibleEtapa6. Both methods use the same qualifying subquery,
    ''' so they must change together.
    ''' </summary>
    Public Sub EliminaControlNopasanElegidos(ByVal idEstudio As Integer)

        ' The class keeps no fields. Each method asks LocalizadorAccesoDatos for the database
        ' service on every call, so the methods share nothing but the rows they read and write.
        ' ControlElegibleEtapa6 lists what may be assigned. AgregaControlElegidoEtapa6 stores an
        ' assignment. ControlElegidoEtapa6 and the reports read assignments back, and the delete
        ' methods remove them.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' A threat qualifies by idAmenaza, not by idEstudioAmenaza. If it qualifies in one area
        ' with a site or test office at stage '040406', its controls count for every scenario of
        ' that threat in the study. Every lookup in the comma join (descriptions, levels, company
        ' rows) must have a matching row, or the threat drops out and its controls get deleted
        ' here.
        Dim sql As String = "   DELETE TecnicaAuditoriaControl " & _
               "  FROM TecnicaAuditoriaControl  " & _
               "  INNER JOIN Control ON TecnicaAuditoriaControl.idControl = Control.idControl " & _
               "  INNER JOIN TecnicasAuditoriaSeleccionada " & _
               "          ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada " & _
               "  INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id " & _
               "  WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
               "  AND Control.idControl NOT IN ( " & _
               "   SELECT EEAC.idControl " & _
               "   FROM EstudioEscenarioAmenazaControl EEAC  " & _
               "     INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
               "     INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
               "     INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
               "     INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
               "     INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
               "     INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
               "     INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & _
               "     INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & _
               "     INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
               "     INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion " & _
               "     WHERE EA.idEstudio=@idEstudio and EE.idEstudio=@idEstudio " & _
               "    AND ea.idAmenaza IN " & _
               "   				(  " & _
               "   				   SELECT DISTINCT a.idAmenaza  " & _
               " 				   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,  " & _
               " 				   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,  " & _
               " 				   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,  " & _
               " 				   ProtExistenteRiesgoResidualEmpresa pee,  " & _
               " 				   DescripcionModificada dri,  " & _
               " 				   DescripcionModificada dpe, DescripcionModificada drr  " & _
               " 				   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p  " & _
               " 				   WHERE eao.idEstudio = @idEstudio  " & _
               " 				   AND eao.idArea = ao.idArea  " & _
               " 				   AND eao.idEstudioArea = eaa.idEstudioArea  " & _
               " 				   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
               " 				   AND ea.idAmenaza = a.idAmenaza  " & _
               " 				   AND ea.seleccion=1  " & _
               " 				   AND ea.idRiesgoInherente = ri.idRiesgo  " & _
               " 				   AND ri.idRiesgo = rie.idRiesgo  " & _
               " 				   AND rie.idDescripcion = dri.idDescripcion  " & _
               " 				   AND rie.idEmpresa = ea.idEmpresa  " & _
               " 				   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
               " 				   AND pee.idProteccion = pe.idProteccion  " & _
               " 				   AND pee.idDescripcionPE = dpe.idDescripcion  " & _
               " 				   AND pee.idDescripcionRR = drr.idDescripcion  " & _
               " 				   AND pee.idEmpresa = ea.idEmpresa  " & _
               " 					AND p.idNivel = nr2.idNivel  " & _
               " 					AND ri.idNivel = nr1.idNivel   " & _
               " 					AND pe.idProteccion = p.idProteccion " & _
               " 					and pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4)" & _
               "                      AND ao.idArea IN ( " & _
               "                         SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
               "                         UNION " & _
               "                         SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
               "                         ) " & _
               " 				)        " & _
               "   GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto" & _
               " ) "

        ' In the statement above, NOT IN uses only the idControl list of the subquery, and its
        ' GROUP BY just folds duplicates. C is inner-joined on EEAC.idControl, so that list never
        ' holds NULL, which under NOT IN would make every test unknown and delete nothing. The
        ' outer joins also require Control and TecnicaAuditoria rows, so an assignment missing
        ' either is never deleted here.
        Dim parameters(0) As CmdParameter

        ' One named parameter serves all six @idEstudio uses: the assignment filter, EA, EE, the
        ' study-area filter and both stage lookups.
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        ' The affected-row count is not passed back, so the Sub gives no sign of how many
        ' assignments it removed. There is no Try here, so a database error reaches the caller.
        dataBase.ExecuteNonQuery(sql, CommandType.Text, parameters)
    End Sub


    ''' <summary>
    ''' Returns the controls of one study-threat, one row per control, carrying the highest
    ''' frequency id found across its scenarios. Grouping also uses the class and type texts, so a
    ''' control gives a single row only while each of them has one description.
    ''' </summary>
    Public Function ControlesporAmenazaconMayorFrecuenciadespuesdeEvaluar(ByVal idEstudioAmenaza As Integer) As DataSet
        ' Unlike ControlElegibleEtapa6, this query applies neither the qualifying rule nor the
        ' assignment exclusion. Every control linked to any scenario of the given study-threat is
        ' listed, whether or not its threat passed.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The correlated subquery reuses the aggregate. A control linked with frequency ids 2 and
        ' 5 gets idFrecuenciaAplicacion 5 and the name of frequency 5. If no
        ' FrecuenciaAplicacionControl row matches, nombrefrecuencia is NULL.
        Dim sql As String = "  SELECT EEAC.idControl,C.descripcionControl,MAX(EEAC.idFrecuenciaAplicacion) AS idFrecuenciaAplicacion, " & _
        "       ( SELECT nombrefrecuencia " & _
        "         FROM FrecuenciaAplicacionControl " & _
        "         WHERE idFrecuenciaAplicacion = MAX(EEAC.idFrecuenciaAplicacion)  ) AS nombrefrecuencia  " & _
        ",dmcc.texto as claseControl,   dmtc.texto as tipoControl " & _
        " FROM EstudioEscenarioAmenazaControl EEAC " & _
        " INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
        " INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
        " INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
        " INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
        " INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
        " INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
        " INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase " & _
        " INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo " & _
        " INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
        " INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion " & _
        " WHERE EA.idEstudioAmenaza=@idEstudioAmenaza " & _
        " GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto " & _
        " ORDER BY EEAC.idControl "

        ' A new DataSet is made per call and filled by ExecuteQuery, so no rows carry over from an
        ' earlier call.
        Dim ds As DataSet = New DataSet()
        ' A Visual Basic array bound is the last index, so (0) declares one element and (1)
        ' declares two.
        Dim parameters(0) As CmdParameter

        ' The id is an EstudioAmenaza row id, not an Amenaza id, so one call covers a single
        ' threat within a single study.
        parameters(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        ' The method always returns the DataSet it created, never Nothing, even when the query
        ' matched no controls.
        Return ds
    End Function

    ''' <summary>
    ''' Eligible controls are the qualifying controls of the study minus those already assigned to
    ''' any selected technique of the study. Once a control is assigned, it leaves this list until
    ''' the assignment is removed.
    ''' </summary>
    Public Function ControlElegibleEtapa6(idEstudio As Integer) As DataSet
        ' Eligibility has three parts, checked together. The control's scenarios belong to this
        ' study, the control is not yet assigned anywhere in the study, and its threat id
        ' qualifies in an area with a site or test office at stage '040406'. Worked case: threat 8
        ' qualifies in area 10, which has such a site. Its scenarios link controls 4 and 9, and 9
        ' is already assigned, so only control 4 is returned.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Both EA and EE must belong to the study, so scenarios from another study never add
        ' controls even when the threat id matches.
        Dim sql As String = "   SELECT EEAC.idControl,C.descripcionControl,MAX(EEAC.idFrecuenciaAplicacion) AS idFrecuenciaAplicacion, " & _
    "         ( SELECT nombrefrecuencia " & _
    "           FROM FrecuenciaAplicacionControl " & _
    "           WHERE idFrecuenciaAplicacion = MAX(EEAC.idFrecuenciaAplicacion)  ) AS nombrefrecuencia  " & _
    "   ,dmcc.texto as claseControl,   dmtc.texto as tipoControl  " & _
    "   FROM EstudioEscenarioAmenazaControl EEAC  " & _
    "   INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
    "   INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
    "   INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
    "   INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
    "   INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
    "   INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
    "   INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
    "   INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
    "   INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion  " & _
    "   INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion  " & _
    "   WHERE EA.idEstudio=@idEstudio and EE.idEstudio=@idEstudio AND   " & _
    "   EEAC.idControl NOT IN ( " & _
    "            SELECT TecnicaAuditoriaControl.idControl " & _
    "            FROM Control " & _
    "            INNER JOIN TecnicaAuditoriaControl ON TecnicaAuditoriaControl.idControl = Control.idControl " & _
    "            INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada " & _
    "            INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id " & _
    "            WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio   " & _
    "    ) " & _
    "    AND ea.idAmenaza IN  " & _
    " 				(  " & _
    " 				   SELECT DISTINCT a.idAmenaza  " & _
    " 				   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,  " & _
    " 				   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,  " & _
    " 				   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,  " & _
    " 				   ProtExistenteRiesgoResidualEmpresa pee,  " & _
    " 				   DescripcionModificada dri,  " & _
    " 				   DescripcionModificada dpe, DescripcionModificada drr  " & _
    " 				   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p  " & _
    " 				   WHERE eao.idEstudio = @idEstudio  " & _
    " 				   AND eao.idArea = ao.idArea  " & _
    " 				   AND eao.idEstudioArea = eaa.idEstudioArea  " & _
    " 				   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
    " 				   AND ea.idAmenaza = a.idAmenaza  " & _
    " 				   AND ea.seleccion=1  " & _
    " 				   AND ea.idRiesgoInherente = ri.idRiesgo  " & _
    " 				   AND ri.idRiesgo = rie.idRiesgo  " & _
    " 				   AND rie.idDescripcion = dri.idDescripcion  " & _
    " 				   AND rie.idEmpresa = ea.idEmpresa  " & _
    " 				   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
    " 				   AND pee.idProteccion = pe.idProteccion  " & _
    " 				   AND pee.idDescripcionPE = dpe.idDescripcion  " & _
    " 				   AND pee.idDescripcionRR = drr.idDescripcion  " & _
    " 				   AND pee.idEmpresa = ea.idEmpresa  " & _
    " 					AND p.idNivel = nr2.idNivel  " & _
    " 					AND ri.idNivel = nr1.idNivel   " & _
    " 					AND pe.idProteccion = p.idProteccion  " & _
    " 					and pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4)" & _
    "                    AND ao.idArea IN ( " & _
    "                        SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
    "                        UNION " & _
    "                        SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
    "                        ) " & _
    " 				)      " & _
    "   GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto     " & _
    "   ORDER BY EEAC.idControl "


        ' The single @idEstudio feeds the study filters on EA and EE, the assignment subquery, the
        ' study-area filter and both stage lookups.
        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        Dim ds As DataSet = New DataSet()
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        ' Rows come back ordered by idControl, which is the order callers receive the eligible
        ' controls in.
        Return ds
    End Function

    ''' <summary>
    ''' Returns every column of the four joined tables for the study's assignments. Callers read
    ''' columns by name, so a column change in any of these tables changes what they get.
    ''' </summary>
    Public Function ControlElegidoEtapa6(ByVal idEstudio As Integer, Optional idTecnicaAuditoriaSeleccionada As String = "") As DataSet

        ' This is the same assignment set that ControlElegibleEtapa6 subtracts, so a control with
        ' any row here drops out of the eligible list. Each row carries idTecnicaAuditoriaControl,
        ' the key that EliminaControlElegidoEtapa6 takes.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' When the parameter is NULL, ISNULL turns the last condition into the column compared
        ' with itself. That holds for every row, because the inner join already requires the
        ' column to be non-NULL. With '5', only assignments of selected-technique row 5 remain.
        ' Several joined tables share column names such as idControl, so those names occur more
        ' than once in the result.
        Dim sql As String = "SELECT * " & _
                            "FROM Control INNER JOIN TecnicaAuditoriaControl ON TecnicaAuditoriaControl.idControl = Control.idControl " & _
                            "INNER JOIN TecnicasAuditoriaSeleccionada        ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada " & _
                            "INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id " & _
                            "WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
                            "AND TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=ISNULL(@idTecnicaAuditoriaSeleccionada,TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada) "

        Dim parameters(1) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        ' In Visual Basic, Nothing equals "" in a string comparison, so both Nothing and the empty
        ' string mean no technique filter.
        If idTecnicaAuditoriaSeleccionada = "" Then
            ' DBNull.Value sends a database NULL, which is the value the ISNULL in the query tests
            ' for.
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", System.DBNull.Value)
        Else
            ' A non-empty value is passed through unchanged. If it is not a selected-technique row
            ' of this study, the study filter removes every row and the result is empty.
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If

        Dim ds As DataSet = New DataSet()
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the study's assigned controls, one row per control and technique, limited to controls
    ''' of qualifying threats. The area is not limited to those with a site at stage '040406' as it
    ''' is in ControlElegibleEtapa6, so this list can hold controls that the eligible list would not
    ''' offer.
    ''' </summary>
    Public Function ControlesPruebasdeCumplimientoXTecnica(ByVal idEstudio As Integer) As DataSet


        ' Unlike ControlElegibleEtapa6, the assignments are joined in rather than excluded, so
        ' only assigned controls appear, each tagged with the technique's id and nombre. The join
        ' repeats EEAC rows once per assignment, but MAX ignores repeats, so the frequency is
        ' unchanged.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Grouping by technique as well as control means a control assigned to two techniques
        ' appears twice, each time with the same highest frequency.
        Dim sql As String = "   SELECT DISTINCT EEAC.idControl,C.descripcionControl,MAX(EEAC.idFrecuenciaAplicacion) as idFrecuenciaAplicacion, " & _
    "         ( SELECT nombrefrecuencia " & _
    "           FROM FrecuenciaAplicacionControl " & _
    "           WHERE idFrecuenciaAplicacion = MAX(EEAC.idFrecuenciaAplicacion)  ) AS nombrefrecuencia  " & _
    "   ,dmcc.texto as claseControl,   dmtc.texto as tipoControl  " & _
    "   ,TecnicaAuditoria.id, TecnicaAuditoria.nombre  " & _
    "   FROM EstudioEscenarioAmenazaControl EEAC  " & _
    "   INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario  " & _
    "   INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza  " & _
    "   INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
    "   INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario  " & _
    "   INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario  " & _
    "   INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
    "   INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
    "   INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
    "   INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion  " & _
    "   INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion  " & _
    "   INNER JOIN TecnicaAuditoriaControl ON TecnicaAuditoriaControl.idControl = C.idControl  " & _
    "   INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada  " & _
    "   INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id  " & _
    "   WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio AND EA.idEstudio=@idEstudio and EE.idEstudio=@idEstudio   " & _
    "   AND ea.idAmenaza IN  " & _
    " 				(  " & _
    " 				   SELECT DISTINCT a.idAmenaza  " & _
    " 				   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,  " & _
    " 				   EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,  " & _
    " 				   RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,  " & _
    " 				   ProtExistenteRiesgoResidualEmpresa pee,  " & _
    " 				   DescripcionModificada dri,  " & _
    " 				   DescripcionModificada dpe, DescripcionModificada drr  " & _
    " 				   ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p  " & _
    " 				   WHERE eao.idEstudio = @idEstudio  " & _
    " 				   AND eao.idArea = ao.idArea  " & _
    " 				   AND eao.idEstudioArea = eaa.idEstudioArea  " & _
    " 				   AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza  " & _
    " 				   AND ea.idAmenaza = a.idAmenaza  " & _
    " 				   AND ea.seleccion=1  " & _
    " 				   AND ea.idRiesgoInherente = ri.idRiesgo  " & _
    " 				   AND ri.idRiesgo = rie.idRiesgo  " & _
    " 				   AND rie.idDescripcion = dri.idDescripcion  " & _
    " 				   AND rie.idEmpresa = ea.idEmpresa  " & _
    " 				   AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
    " 				   AND pee.idProteccion = pe.idProteccion  " & _
    " 				   AND pee.idDescripcionPE = dpe.idDescripcion  " & _
    " 				   AND pee.idDescripcionRR = drr.idDescripcion  " & _
    " 				   AND pee.idEmpresa = ea.idEmpresa  " & _
    " 				   AND p.idNivel = nr2.idNivel  " & _
    " 				   AND ri.idNivel = nr1.idNivel  " & _
    " 				   AND pe.idProteccion = p.idProteccion  " & _
    " 				   and pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4)  " & _
    " 				)    " & _
    "   GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto,TecnicaAuditoria.id, TecnicaAuditoria.nombre    " & _
    "   ORDER BY EEAC.idControl "


        Dim parameters(0) As CmdParameter
        ' @idEstudio limits the assignments, both study sides of the scenario path, and the study
        ' areas of the qualifying subquery.
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)

        Dim ds As DataSet = New DataSet()
        ' A study with no assignments, or with assignments only on non-qualifying threats, returns
        ' no rows.
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' The value passed as idTecnica is stored as idTecnicaAuditoriaSeleccionada. It must be the id
    ''' of the study's selected-technique row, not TecnicaAuditoria.id.
    ''' </summary>
    Public Sub AgregaControlElegidoEtapa6(ByVal idTecnica As Integer, ByVal idControl As Integer, ByVal idEstudioControl As Integer)

        ' The insert checks neither the qualifying rule nor the study. A control that
        ' ControlElegibleEtapa6 did not offer is stored all the same. If its threat does not
        ' qualify, the next EliminaControlNopasanElegidos for that study removes it again.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' No existence check is made here. A repeated call inserts another row for the same pair
        ' unless the table rejects it.
        Dim sql As String = "" & "INSERT INTO TecnicaAuditoriaControl (idTecnicaAuditoriaSeleccionada, idControl) VALUES (@idTecnica, @idControl); "

        Dim parameters(1) As CmdParameter


        ' @idTecnica lands in idTecnicaAuditoriaSeleccionada. That row's idEstudio is what ties
        ' the assignment to a study in every read and delete in this class.
        parameters(0) = New CmdParameter("@idTecnica", idTecnica)
        parameters(1) = New CmdParameter("@idControl", idControl)

        ' The new row's key, idTecnicaAuditoriaControl, is not returned. Callers read it back
        ' through ControlElegidoEtapa6 when they need to delete the row.
        dataBase.ExecuteNonQuery(sql, CommandType.Text, parameters)
    End Sub


    ''' <summary>
    ''' Removes only the assignment with this key. A key with no row deletes nothing, and no error
    ''' is raised.
    ''' </summary>
    Public Sub EliminaControlElegidoEtapa6(ByVal idTecnicaAuditoriaControl As Integer)

        ' The key is the assignment row's own id, not a control id. Removing control 9 from one
        ' technique leaves its other techniques' assignments in place. The control returns to
        ' ControlElegibleEtapa6 only after all of its assignments in the study are gone.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String = "" & "DELETE FROM TecnicaAuditoriaControl " & _
                                 "WHERE idTecnicaAuditoriaControl = @idTecnicaAuditoriaControl "

        Dim parameters(0) As CmdParameter
        parameters(0) = New CmdParameter("@idTecnicaAuditoriaControl", idTecnicaAuditoriaControl)

        dataBase.ExecuteNonQuery(sql, CommandType.Text, parameters)
    End Sub

    ''' <summary>
    ''' Returns the assigned controls of the study paired with every site of the given stage. Sites
    ''' join only on the study, so 3 sites and 4 assignments give 12 rows. A stage with no sites
    ''' gives no rows at all.
    ''' </summary>
    Public Function ControlesSeleccionadosporTecnicaySitioEtapa6(idEstudio As Integer, idEtapa As Integer, Optional idTecnicaAuditoriaSeleccionada As String = "") As DataSet
        ' Sites and assignments meet only through the study id, and nothing links a site's area to
        ' the control's threat. ReporteImprimirPantalla and ReporteImprimirGuia make that link and
        ' so can return fewer rows. The LEFT JOIN to Control keeps an assignment whose control row
        ' is missing, with descripcionControl NULL.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' nombresitio example: site 12, area Ventas, office Centro, zone Norte gives
        ' "12-Ventas-Centro-Norte". With no office, the '-'+NULL part becomes '' and the result is
        ' "12-Ventas-Norte". A NULL area name makes the whole value NULL.
        Dim sql As String = "  SELECT idSitio,nombresitio,idTecnica,Nombre,descripcion,tecnicaAuditoriaControl.idControl,descripcionControl " & _
         " FROM tecnicaAuditoriaControl " & _
         " INNER JOIN TecnicasAuditoriaSeleccionada ON tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada " & _
         " INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id " & _
         " LEFT JOIN Control on Control.idControl=tecnicaAuditoriaControl.idControl " & _
         " INNER JOIN (" & _
         "       SELECT Sitio.idSitio,sitio.idEstudio, " & _
         "         Sitio.idArea , AreaOrganizacional.nombreArea, " & _
         "        Oficina.idOficina, Oficina.nombreOficina, " & _
         "        ZonaGeografica.idZona, ZonaGeografica.nombreZona,  " & _
         "       (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  " & _
         "       ,1 as SitioConArea  " & _
                 ",isnull(SitioCheckList.idSitio,0) as seleccionado " & _
        "        FROM Sitio  " & _
         "       INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
         "       INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
         "       LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
         "       LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
                 "       LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " & _
         "       WHERE Sitio.idEstudio = @idEstudio  " & _
         "         AND Sitio.idEtapa=@idEtapa " & _
         " ) AS sitios ON sitios.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio " & _
         "WHERE TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo IN ('C', 'D') " & _
         "AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada) "

        ' There is no DISTINCT here. A site with two SitioCheckList rows appears twice in the
        ' derived table, so each of its assignment rows is doubled in the result.
        Dim parameters(2) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        If idTecnicaAuditoriaSeleccionada = "" Then
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        ' The stage limits only the site list. Assignments are not tied to a stage, so the same
        ' assignments repeat for the sites of whatever stage is asked for.
        parameters(2) = New CmdParameter("@idEtapa", idEtapa)

        Dim ds As DataSet = New DataSet()
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function

    ''' <summary>
    ''' Screen version of the audit guide: one row per site, technique and control. A control
    ''' appears only if the site's own study area has a selected threat that passes the qualifying
    ''' rule and the control comes from that study-threat's scenarios. Each empty optional filter is
    ''' sent as NULL and then matches everything.
    ''' </summary>
    Public Function ReporteImprimirPantalla(ByVal idEstudio As Integer, ByVal idEtapa As Integer, Optional idTecnicaAuditoriaSeleccionada As String = "", Optional ByVal idArea As String = "", Optional ByVal idSitio As String = "", Optional ByVal idEstudioAmenaza As String = "") As DataSet

        ' The joins run from the study's areas to their selected threats, through the risk and
        ' protection rows that hold the qualifying values, and on to the controls of each
        ' study-threat's scenarios. From there they reach the sites of that same study-area at the
        ' chosen stage, then the study's assignments of those controls. Worked case: area 10 has
        ' threat row 21 (protection 2, risk 4) with controls 4 and 9, and site 3 of area 10 is at
        ' the stage. Only control 9 is assigned, to technique 2, so the one row is site 3,
        ' technique 2, control 9.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The Controles derived table carries idEstudioAmenaza, so a control is tied to the
        ' specific study-threat reached through the site's area, not just to the threat id.
        Dim sql As String = "    SELECT DISTINCT Sitio.idSitio,tecnicaAuditoria.id , " & _
    "    (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  , " & _
    "   idTecnica,Nombre,descripcion, " & _
    "   Controles.idControl,controles.descripcionControl" & _
    "   FROM EstudioArea eao " & _
    "   INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea " & _
    "     INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea  " & _
    "     INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" & _
    "     INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
    "     INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo  " & _
    "     INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa " & _
    "     INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa   " & _
    "     INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion  " & _
    "     INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" & _
    "     INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" & _
    "     INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" & _
    "     INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion  " & _
    "     INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" & _
    "     INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" & _
    "     INNER JOIN (  " & _
    "        SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza" & _
    "        FROM EstudioEscenarioAmenazaControl EEAC" & _
    "        INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario" & _
    "        INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza" & _
    "        INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza" & _
    "        INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario" & _
    "        INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario" & _
    "        INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
    "        INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase" & _
    "        INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo" & _
    "        INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
    "        INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion" & _
    "    ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza" & _
    "    INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio" & _
    "    INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
    "   	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
    "   	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
    "   	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
    "   	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
    "   INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio " & _
    "    INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id  " & _
    "    INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada" & _
    "           AND Controles.idControl=tecnicaAuditoriaControl.idControl" & _
    "      WHERE eao.idEstudio = @idEstudio  " & _
    " 	  AND ao.idArea= ISNULL(@idArea,ao.idArea) " & _
    "   AND pe.valorProteccion in (1,2)  " & _
    "      AND ri.valorRiesgoInherente in (3,4)" & _
    "      AND Sitio.idEtapa=@idEtapa " & _
    " 	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio  " & _
    " 	  AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada)" & _
    "   AND ea.idEstudioAmenaza=isnull(@idEstudioAmenaza,ea.idEstudioAmenaza) " & _
    "   AND sitio.idSitio=isnull(@idSitio,Sitio.idSitio)" & _
    "   ORDER BY Sitio.idSitio,tecnicaAuditoria.id ASC "

        ' SELECT DISTINCT over the output columns folds two kinds of copies. One comes from
        ' several SitioCheckList rows for a site. The other comes from one control reached through
        ' two qualifying threat rows of the same area, which give identical output.
        Dim parameters(5) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        If idTecnicaAuditoriaSeleccionada = "" Then
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        parameters(2) = New CmdParameter("@idEtapa", idEtapa)
        ' @idArea filters on ao.idArea, the area of the study-area record, which is matched to the
        ' site through Sitio.idEstudioArea.
        If idArea = "" Then
            parameters(3) = New CmdParameter("@idArea", DBNull.Value)
        Else
            ' A given area removes every site whose study-area record points to another area.
            parameters(3) = New CmdParameter("@idArea", idArea)
        End If

        If idSitio = "" Then
            parameters(4) = New CmdParameter("@idSitio", System.DBNull.Value)
        Else
            ' @idSitio narrows the result to one site. Combined with @idArea, a site outside that
            ' area gives no rows.
            parameters(4) = New CmdParameter("@idSitio", idSitio)
        End If

        If idEstudioAmenaza = "" Then
            parameters(5) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            ' @idEstudioAmenaza keeps one study-threat. Its controls still show only at sites
            ' whose study-area is linked to it through EstudioAmenazaArea.
            parameters(5) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If

        Dim ds As DataSet = New DataSet()
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds

    End Function

    ''' <summary>
    ''' Printed version of the guide. It matches ReporteImprimirPantalla and adds two limits: rows
    ''' must be tipo C or D, and the site must be listed in SitioImprimeCheck.
    ''' </summary>
    Public Function ReporteImprimirGuia(ByVal idEstudio As Integer, ByVal idEtapa As String, Optional idTecnicaAuditoriaSeleccionada As String = "", Optional ByVal idArea As String = "", Optional ByVal idSitio As String = "", Optional ByVal idEstudioAmenaza As String = "") As DataSet

        ' The join path and filters are those of ReporteImprimirPantalla, with only the tipo and
        ' SitiosImprimeCheck conditions added. A change to the shared joins or the qualifying rule
        ' has to be made in both, or the screen and the print will disagree. Here idEtapa arrives
        ' as a string and is sent as such.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Worked case for the print-site check: the stage has sites 3, 5 and 8, and
        ' SitiosImprimeCheck lists 5 and 11. Site 11 fails the inner stage-and-study test, and 3
        ' and 8 are not listed, so only site 5 can appear.
        Dim sql As String = "    SELECT DISTINCT Sitio.idSitio,tecnicaAuditoria.id , " & _
    "    (cast(Sitio.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio  , " & _
    "   idTecnica,Nombre,descripcion, " & _
    "   Controles.idControl,controles.descripcionControl" & _
    "   FROM EstudioArea eao " & _
    "   INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea " & _
    "     INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea  " & _
    "     INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" & _
    "     INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
    "     INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo  " & _
    "     INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa " & _
    "     INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa   " & _
    "     INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion  " & _
    "     INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" & _
    "     INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" & _
    "     INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" & _
    "     INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion  " & _
    "     INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" & _
    "     INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" & _
    "     INNER JOIN (  " & _
    "        SELECT DISTINCT EEAC.idControl,C.descripcionControl,EA.idEstudioAmenaza" & _
    "        FROM EstudioEscenarioAmenazaControl EEAC" & _
    "        INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario" & _
    "        INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza" & _
    "        INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza" & _
    "        INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario" & _
    "        INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario" & _
    "        INNER JOIN Control C ON C.idControl=EEAC.idControl  " & _
    "        INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase" & _
    "        INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo" & _
    "        INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion " & _
    "        INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion" & _
    "    ) As Controles ON Controles.idEstudioAmenaza=ea.idEstudioAmenaza" & _
    "    INNER JOIN Sitio ON Sitio.idEstudioArea=eao.idEstudioArea and Sitio.idEstudio=@idEstudio" & _
    "    INNER JOIN AreaOrganizacional ON Sitio.idArea = AreaOrganizacional.idArea " & _
    "   	INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " & _
    "   	LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " & _
    "   	LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " & _
    "   	LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
    "   INNER JOIN TecnicasAuditoriaSeleccionada ON   sitio.idEstudio=TecnicasAuditoriaSeleccionada.idEstudio " & _
    "    INNER JOIN tecnicaAuditoria on TecnicasAuditoriaSeleccionada.idTecnica=tecnicaAuditoria.id  " & _
    "    INNER JOIN tecnicaAuditoriaControl on tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada=TecnicasAuditoriaSeleccionada.idTecnicaauditoriaseleccionada" & _
    "           AND Controles.idControl=tecnicaAuditoriaControl.idControl" & _
    "      WHERE eao.idEstudio = @idEstudio  " & _
    " 	  AND ao.idArea= ISNULL(@idArea,ao.idArea) " & _
    "   AND pe.valorProteccion in (1,2)  " & _
    "      AND ri.valorRiesgoInherente in (3,4)" & _
    "      AND Sitio.idEtapa=@idEtapa " & _
    " 	  AND TecnicasAuditoriaSeleccionada.idEstudio=@idEstudio AND tipo  IN ('C', 'D')  " & _
    " 	  AND tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada= isnull(@idTecnicaAuditoriaSeleccionada,tecnicaAuditoriaControl.idTecnicaauditoriaseleccionada) " & _
    " 	  AND Sitio.idSitio in   " & _
    " 	  ( " & _
    " 		SELECT idSitio FROM SitiosImprimeCheck " & _
    " 		WHERE idSitio in ( " & _
    " 			  SELECT idSitio " & _
    " 			  FROM sitio " & _
    " 			  WHERE idEtapa =  @idEtapa " & _
    " 			  AND idEstudio = @idEstudio " & _
    " 			  ) " & _
    " 	  ) " & _
    "   AND ea.idEstudioAmenaza=isnull(@idEstudioAmenaza,ea.idEstudioAmenaza) " & _
    "   AND sitio.idSitio=isnull(@idSitio,Sitio.idSitio)" & _
    "   ORDER BY Sitio.idSitio,tecnicaAuditoria.id ASC "

        Dim parameters(5) As CmdParameter
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        If idTecnicaAuditoriaSeleccionada = "" Then
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idTecnicaAuditoriaSeleccionada", idTecnicaAuditoriaSeleccionada)
        End If
        ' The one @idEtapa value is used both in Sitio.idEtapa and inside the SitiosImprimeCheck
        ' subquery, so the two conditions always test the same stage.
        parameters(2) = New CmdParameter("@idEtapa", idEtapa)
        If idArea = "" Then
            parameters(3) = New CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(3) = New CmdParameter("@idArea", idArea)
        End If

        If idSitio = "" Then
            parameters(4) = New CmdParameter("@idSitio", System.DBNull.Value)
        Else
            parameters(4) = New CmdParameter("@idSitio", idSitio)
        End If

        If idEstudioAmenaza = "" Then
            parameters(5) = New CmdParameter("@idEstudioAmenaza", System.DBNull.Value)
        Else
            parameters(5) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
        End If

        Dim ds As DataSet = New DataSet()
        dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
        Return ds
    End Function


    ''' <summary>
    ''' Deletes the study's assignments whose control no longer belongs to a qualifying threat. It
    ''' returns the number of deleted rows, or -1 if any exception is raised.
    ''' </summary>
    Public Function EliminarControlesQueyanoPasanaPruebasCumplimiento(ByVal idEstudio As Integer) As Integer


        ' Compared with EliminaControlNopasanElegidos, this delete keeps more controls. A threat
        ' qualifies in any area of the study, with no stage-'040406' site or test-office limit.
        ' The keep list is also not restricted to scenarios whose EA and EE belong to this study.
        ' So an assignment that ControlElegibleEtapa6 would never have offered can survive here.
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Worked case: in study 1, threat 8 passes the rule in area 10, while threat 12 has
        ' ValorProteccion 3 and fails. Controls linked to threat 8's scenarios, say 4 and 9, form
        ' the keep list. An assignment of control 15, linked only to threat 12, is deleted. The
        ' two nested GROUP BY layers reduce to that idControl list.
        Dim sql As String = "  DELETE FROM TecnicaAuditoriaControl " & _
        " WHERE idTecnicaAuditoriaControl IN " & _
        " ( " & _
        " 	SELECT idTecnicaAuditoriaControl " & _
        " 	FROM Control " & _
        " 	INNER JOIN TecnicaAuditoriaControl ON TecnicaAuditoriaControl.idControl = Control.idControl " & _
        " 	INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada=TecnicaAuditoriaControl.idTecnicaAuditoriaSeleccionada " & _
        " 	INNER JOIN TecnicaAuditoria ON TecnicasAuditoriaSeleccionada.idTecnica=TecnicaAuditoria.id  " & _
        " 	WHERE TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio  " & _
        " 	AND TecnicaAuditoriaControl.idControl NOT IN ( " & _
        " 	  SELECT DISTINCT idControl " & _
        " 	  FROM    " & _
          " 	  (  " & _
        "         SELECT DISTINCT EEAC.idControl,C.descripcionControl,MAX(EEAC.idFrecuenciaAplicacion) as idFrecuenciaAplicacion,  " & _
        "          ( SELECT nombrefrecuencia " & _
        "           FROM FrecuenciaAplicacionControl " & _
        "           WHERE idFrecuenciaAplicacion = MAX(EEAC.idFrecuenciaAplicacion)  ) AS nombrefrecuencia  " & _
        "         ,dmcc.texto as claseControl,   dmtc.texto as tipoControl " & _
        "         FROM EstudioEscenarioAmenazaControl EEAC  " & _
        "        INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
        "        INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza " & _
        "        INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza " & _
        "        INNER JOIN EstudioEscenario EE ON EE.idEstudioEscenario=EAE.idEstudioEscenario " & _
        "        INNER JOIN Escenario E ON E.idEscenario=EE.idEscenario " & _
        "        INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
        "        INNER JOIN ClaseControl cc  ON cc.idClase = c.idClase  " & _
        "        INNER JOIN TipoControl tc ON c.idTipo = tc.idTipo  " & _
        "        INNER JOIN DescripcionModificada dmcc ON cc.idDescripcion = dmcc.idDescripcion  " & _
        "        INNER JOIN DescripcionModificada dmtc  ON tc.idDescripcion = dmtc.idDescripcion  " & _
        "        WHERE ea.idAmenaza IN   " & _
    "    			(   " & _
    "    			   SELECT DISTINCT a.idAmenaza   " & _
    " 		    	   FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa,   " & _
    " 			       EstudioAmenaza ea, Amenaza a, RiesgoInherente ri,   " & _
    " 			       RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe,   " & _
    " 			       ProtExistenteRiesgoResidualEmpresa pee,    " & _
    " 			       DescripcionModificada dri,   " & _
    " 			        DescripcionModificada dpe, DescripcionModificada drr    " & _
    " 			        ,NivelRiesgo nr1,NivelRiesgo nr2,ProtExistenteRiesgoResidual p     " & _
    " 			        WHERE eao.idEstudio = @idEstudio   " & _
    " 			        AND eao.idArea = ao.idArea     " & _
    " 			         AND eao.idEstudioArea = eaa.idEstudioArea    " & _
    " 			         AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza   " & _
    " 			         AND ea.idAmenaza = a.idAmenaza   " & _
    " 			         AND ea.seleccion=1    " & _
    " 			         AND ea.idRiesgoInherente = ri.idRiesgo    " & _
    " 			         AND ri.idRiesgo = rie.idRiesgo     " & _
    " 			         AND rie.idDescripcion = dri.idDescripcion     " & _
    " 			         AND rie.idEmpresa = ea.idEmpresa     " & _
    " 			         AND ea.idProteccionEmpresa = pee.idProteccionEmpresa    " & _
    " 			            AND pee.idProteccion = pe.idProteccion    " & _
    " 			        AND pee.idDescripcionPE = dpe.idDescripcion    " & _
    " 			         AND pee.idDescripcionRR = drr.idDescripcion    " & _
    " 			         AND pee.idEmpresa = ea.idEmpresa    " & _
    " 			         AND ao.idArea= ISNULL(@idArea,ao.idArea)    " & _
    " 			         AND p.idNivel = nr2.idNivel     " & _
    " 			         AND ri.idNivel = nr1.idNivel    " & _
    " 			         AND pe.idProteccion = p.idProteccion     " & _
    " 			         and pe.ValorProteccion in (1,2) and ri.valorRiesgoinherente in (3,4)     " & _
    "     			  )    " & _
         " 	  GROUP BY EEAC.idControl,C.descripcionControl,dmcc.texto,dmtc.texto  " & _
    "    	  ) AS ControlesporAmenazaconDiferenteFrecuencia   " & _
    "    	  GROUP BY idControl, descripcionControl,claseControl,tipoControl  " & _
    "   	)  " & _
        " ) "


        ' The connection is closed in Finally, so it closes on success and on the -1 path alike.
        Try

            ' The parameters are built inside Try, so a failure while building them also ends in
            ' -1.
            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The @idArea in the qualifying subquery always gets NULL here, so its ISNULL
            ' condition matches every area of the study.
            parameters(1) = New CmdParameter("@idArea", DBNull.Value)

            Dim renglones As Integer
            ' The count comes from ExecuteNonQuery and is returned unchanged. A result of 0 means
            ' nothing needed deleting, which differs from the -1 error value.
            renglones = dataBase.ExecuteNonQuery(sql, CommandType.Text, parameters)

            Return renglones

        Catch
            ' Catch swallows the exception. Callers must test for -1, because a failed delete is
            ' otherwise indistinguishable from a normal return.
            Return -1
        Finally
            ' Close runs after the return value is fixed, so it cannot change the result. An
            ' exception thrown by Close itself is outside the Catch and reaches the caller.
            dataBase.Close()
        End Try


    End Function


End Class
End Namespace
