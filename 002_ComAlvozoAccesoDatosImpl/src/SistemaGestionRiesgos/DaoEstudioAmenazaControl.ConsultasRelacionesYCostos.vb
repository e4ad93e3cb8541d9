' Reads and changes the links between a study's threats and controls (EstudioAmenazaControl) and
' runs the risk and control report queries built around them. Every method builds a fixed SQL
' string, binds its ids as CmdParameter values and runs it through an IDataBase. Methods without a
' db argument get that IDataBase from LocalizadorAccesoDatos, while those that take one run on the
' instance the caller passes, so their work goes through the same object as the caller's other
' commands. Report methods return the raw DataSet, the Consultar methods copy the first result
' table into the typed DsEstudioAmenazaControl, and the last two methods change rows instead of
' reading them.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Partial Public Class DaoEstudioAmenazaControl
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl

        ''' <summary>
        ''' Returns one row per segment and threat of a study, giving the average inherent risk and
        ''' the average risk after controls. Rows come back ordered by segment id only, so threats
        ''' within a segment have no set order.
        ''' </summary>
        Public Function ReporteEvaluacionAmenazasPorSegmento(ByVal IdEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteEvaluacionAmenazasPorSegmento
            ' The database service is looked up on each call rather than kept in a field, so this
            ' method needs no prior setup of the class.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Each risk value is converted to float before AVG so the average keeps its fraction,
            ' then ROUND(...,0) takes it back to a whole number. For example, values 3 and 4
            ' average to 3.5 and round to 4, whereas an integer AVG would give 3. All joins are
            ' inner joins, so a threat-segment pair appears only if both of its risk ids have a
            ' RiesgoInherenteEmpresa row for the study threat's own idEmpresa and a matching
            ' DescripcionModificada row. The s.idAgente = eas.idAgente condition keeps only
            ' segments that belong to the agent recorded on the link.
            Dim sqlCommand As String = "SELECT s.idSegmento,s.nombreSegmento, " & _
                                       "a.idAmenaza,a.descripcionAmenaza, " & _
                                       "ROUND(AVG(CONVERT(float,ri.valorRiesgoInherente)),0) AS RiesgoInherente, " & _
                                       "ROUND(AVG(CONVERT(float,ri1.valorRiesgoInherente)),0) AS RiesgoDespuesControles " & _
                                       "FROM EstudioAmenazaSegmento eas,EstudioAmenaza ea,AgenteGenerador ag, Segmento s, Amenaza a, RiesgoInherente ri, RiesgoInherente ri1, RiesgoInherenteEmpresa rie, RiesgoInherenteEmpresa rie1, DescripcionModificada dri, DescripcionModificada ddc " & _
                                        "WHERE ea.idEstudio = @idEstudio " & _
                                        "AND ea.idEstudioAmenaza = eas.idEstudioAmenaza " & _
                                        "AND ag.idAgente = eas.idAgente " & _
                                        "AND s.idSegmento = eas.idSegmento " & _
                                        "AND s.idAgente = eas.idAgente " & _
                                        "AND a.idAmenaza = ea.idAmenaza " & _
                                        "AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idDescripcion = dri.idDescripcion AND rie.idEmpresa = ea.idEmpresa " & _
                                        "AND ea.idRiesgoDDControles = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = ddc.idDescripcion AND rie1.idEmpresa = ea.idEmpresa " & _
                                        "GROUP BY s.idSegmento,s.nombreSegmento,a.idAmenaza,a.descripcionAmenaza " & _
                                        "ORDER BY s.idSegmento "

            ' ExecuteQuery fills this DataSet in place, and the method returns it unchanged.
            Dim ds As New DataSet
            ' In Visual Basic the array bound is the last index, so (0) declares room for exactly
            ' one parameter.
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(ds, sqlCommand, CommandType.Text, cmdParams)

            Return ds
        End Function
        ''' <summary>
        ''' Returns risk averages grouped by agent and segment together, ordered by agent and then
        ''' segment, so a caller can print each agent followed by its segments.
        ''' </summary>
        Public Function ReporteResumenEvaluacionAmenazasPorAgenteYSegmento(ByVal IdEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenEvaluacionAmenazasPorAgenteYSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The risk tables are joined twice, under the ria/ria1 and ris/ris1 aliases, giving
            ' separate agent and segment result columns. Each pair uses the same float-then-ROUND
            ' averaging as the per-segment report, so 2, 2 and 3 average to about 2.33 and come
            ' out as 2. Since ag.interno is in the GROUP BY, it is carried into each row without
            ' being aggregated.
            Dim sqlCommand As String = "SELECT ag.idAgente,ag.nombreAgente,ag.interno, " & _
                                       "ROUND(AVG(CONVERT(float,ria.valorRiesgoInherente)),0) AS RiesgoInherenteAgente, " & _
                                       "ROUND(AVG(CONVERT(float,ria1.valorRiesgoInherente)),0) AS RiesgoDespuesControlesAgente, " & _
                                       "s.idSegmento,s.nombreSegmento, " & _
                                       "ROUND(AVG(CONVERT(float,ris.valorRiesgoInherente)),0) AS RiesgoInherenteSegmento, " & _
                                       "ROUND(AVG(CONVERT(float,ris1.valorRiesgoInherente)),0) AS RiesgoDespuesControlesSegmento " & _
                                       "FROM EstudioAmenazaSegmento eas,EstudioAmenaza ea,AgenteGenerador ag, Segmento s, " & _
                                       "RiesgoInherente ria, RiesgoInherente ria1, RiesgoInherenteEmpresa riea, RiesgoInherenteEmpresa riea1, DescripcionModificada dria, DescripcionModificada ddca,  " & _
                                       "RiesgoInherente ris, RiesgoInherente ris1, RiesgoInherenteEmpresa ries, RiesgoInherenteEmpresa ries1, DescripcionModificada dris, DescripcionModificada ddcs  " & _
                                       "WHERE ea.idEstudio = @idEstudio " & _
                                       "AND ea.idEstudioAmenaza = eas.idEstudioAmenaza " & _
                                       "AND ag.idAgente = eas.idAgente " & _
                                       "AND s.idSegmento = eas.idSegmento " & _
                                       "AND s.idAgente = eas.idAgente " & _
                                       "AND ea.idRiesgoInherente = ria.idRiesgo AND ria.idRiesgo = riea.idRiesgo AND riea.idDescripcion = dria.idDescripcion AND riea.idEmpresa = ea.idEmpresa " & _
                                       "AND ea.idRiesgoDDControles = ria1.idRiesgo AND ria1.idRiesgo = riea1.idRiesgo AND riea1.idDescripcion = ddca.idDescripcion AND riea1.idEmpresa = ea.idEmpresa " & _
                                       "AND ea.idRiesgoInherente = ris.idRiesgo AND ris.idRiesgo = ries.idRiesgo AND ries.idDescripcion = dris.idDescripcion AND ries.idEmpresa = ea.idEmpresa " & _
                                       "AND ea.idRiesgoDDControles = ris1.idRiesgo AND ris1.idRiesgo = ries1.idRiesgo AND ries1.idDescripcion = ddcs.idDescripcion AND ries1.idEmpresa = ea.idEmpresa " & _
                                       "GROUP BY ag.idAgente,ag.nombreAgente,ag.interno,s.idSegmento,s.nombreSegmento " & _
                                       "ORDER BY ag.idAgente,s.idSegmento "

            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(ds, sqlCommand, CommandType.Text, cmdParams)

            Return ds
        End Function
        ''' <summary>
        ''' Lists the treatment actions of one improvement plan together with each threat's
        ''' evaluation, its effectiveness, its risk state and its scenario criteria.
        ''' </summary>
        Public Function ReporteSeguimientoAccionesTratamientoPorEstado(ByVal idPlanMejoramientoGeneral As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteSeguimientoAccionesTratamientoPorEstado
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The state label joins the numeric recommendation value and its text, so a value of 2
            ' becomes "2 - " followed by that text. With SQL Server's default null handling, a
            ' NULL text makes the whole label NULL. DISTINCT removes the duplicate rows that the
            ' many joins can produce. The query has no ORDER BY, so rows come back in whatever
            ' order the server returns them.
            Dim sqlCommand As String = "SELECT DISTINCT (CONVERT(VARCHAR, er.valorRecomendacion)+' - ' +der.texto) as EstadoAccionTratamiento, a.idAmenaza, a.descripcionAmenaza, dpe.texto as Evaluacion, det.texto as EfectividadAT, derie.texto as EstadoRiesgo,  eae.criterio1, eae.criterio2, eae.criterio3, eae.criterio4,  at.idAccionTratamiento, at.descripcionAccion,  at.detalleAccion, at.comentario " & _
                                       "FROM AccionTratamiento at, PlanMejoramientoAmenaza pma, EstadoRecomendacion er, DescripcionModificada der, EfectividadTratamiento et, DescripcionModificada det, EstadoRiesgo erie, DescripcionModificada derie, EstudioAmenaza ea, ProtExistenteRiesgoResidualEmpresa pee, DescripcionModificada dpe, EstudioAmenazaEscenario eae, Amenaza a " & _
                                       "WHERE pma.idPlanMejoramientoGeneral = @idPlanMejoramientoGeneral " & _
                                       "AND pma.idPlanmejoramientoAmenaza = at.idplanMejoramientoAmenaza " & _
                                       "AND at.idEstadoAccion = er.idEstadoAccion AND er.idDescripcion = der.idDescripcion " & _
                                       "AND pma.idEfectividad = et.idEfectividad AND et.idDescripcion = det.idDescripcion " & _
                                       "AND pma.idEstadoRiesgo = erie.idEstadoRiesgo AND erie.idDescripcion = derie.idDescripcion " & _
                                       "AND pma.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idDescripcionPE = dpe.idDescripcion " & _
                                       "AND eae.idProteccionEmpresa = ea.idProteccionEmpresa AND eae.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                                       "AND pee.idProteccionEmpresa = ea.idProteccionEmpresa AND pee.idProteccionEmpresa = eae.idProteccionEmpresa " & _
                                       "AND ea.idAmenaza = a.idAmenaza "
            ' The plan id is the only input. An unknown plan id gives an empty table, not an
            ' error.
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idPlanMejoramientoGeneral", idPlanMejoramientoGeneral)

            db.ExecuteQuery(ds, sqlCommand, CommandType.Text, cmdParams)

            Return ds
        End Function

        ''' <summary>
        ''' Consulta los controles de una amenaza pero solo los que existen realcionados en amenaza control dado a que este dato es requerido por el analisis costo beneficio
        ''' </summary>
        Public Function ConsultarEstudioAmenazaControlPorIdEstudioAmenazaParaCalcularFactorCosto(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl

            ' This method is not marked as an interface member, so it is reached only through the
            ' class itself. It still gets its own database service in the same way.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Rows are kept only when the study threat has tieneControl = 1 and the link has
            ' seleccion = 1, so a threat marked as having no controls returns nothing even if
            ' links exist. ISNULL turns a missing cost factor into 0, so callers always get a
            ' number instead of DBNull.
            Dim sqlSelect As String = "SELECT c.idControl, c.descripcionControl,eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, " & _
                                      "eac.idAmenazaControl, dmcc.texto as claseControl, dmtc.texto as tipoControl, c.idTipo, cc.valorClase, ea.tieneControl, ISNULL(eac.idFactorCostoControl, 0) as idFactorCostoControl FROM Control c, AmenazaControl ac, EstudioAmenazaControl eac, DescripcionModificada dmcc, DescripcionModificada dmtc, TipoControl tc, ClaseControl cc, EstudioAmenaza ea WHERE eac.idEstudioAmenaza = @idEstudioAmenaza AND ea.tieneControl = 1 AND eac.seleccion = 1 AND eac.idEstudioAmenaza = ea.idEstudioAmenaza AND eac.idAmenazaControl = ac.idAmenazaControl AND ac.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dmtc.idDescripcion AND c.idClase = cc.idClase AND cc.idDescripcion = dmcc.idDescripcion ORDER BY c.idControl"

            Dim dsEstudioAmenazaControl As New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            ' Merge copies the rows into the typed table. With the default schema action, any
            ' result column the typed table lacks is added to it. This step needs ExecuteQuery to
            ' have produced at least one table.
            dsEstudioAmenazaControl.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dsEstudioAmenazaControl


        End Function

        ''' <summary>
        ''' Lists, per organizational area of the study, the controls whose class has clase = 1,
        ''' with each control's type, effectiveness, supervising position and that position's area.
        ''' </summary>
        Public Function ReporteControlesAutomaticosEjecutadosPorAreasOrganizacionales(ByVal idEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteControlesAutomaticosEjecutadosPorAreasOrganizacionales
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only study areas with seleccionImprimir = 1 are included. The supervising area is
            ' not the row's own area: it comes from the supervisor position's idArea through the
            ' second AreaOrganizacional alias ao1. No executor position is joined here, so links
            ' without one still appear.
            Dim sqlSelect As String = "SELECT ao.idArea, ao.nombreArea, c.idControl, c.descripcionControl,dm1.texto AS TextoTipo, dm2.texto AS TextoEfectividad, ao1.nombreArea AS AreaOrganizacionalSupervisora, ca.nombreCargo AS CargoSupervisor " & _
                                      "FROM EstudioArea ea,AreaOrganizacional ao, EstudioAreaControl eac, EstudioControl ec, Control c, ClaseControl cc, TipoControl tc, DescripcionModificada dm1, EfectividadControl efc, DescripcionModificada dm2, Cargo ca, AreaOrganizacional ao1 " & _
                                      "WHERE(ea.idEstudio = @idEstudio) AND ea.idArea = ao.idArea AND ea.seleccionImprimir = 1 AND ea.idEstudioArea = eac.idEstudioArea AND eac.idEstudioControl = ec.idEstudioControl AND ec.idControl = c.idControl AND c.idClase  =cc.idClase AND cc.clase  =1 " & _
                                      "AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm1.idDescripcion AND c.idEfectividadControl = efc.idEfectividadControl AND efc.idDescripcion = dm2.idDescripcion AND eac.idCargoSupervisor = ca.idcargo AND ca.idArea = ao1.idArea ORDER BY ao.idArea, c.idControl, ao1.idArea, ca.idCargo"

            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            Return ds
        End Function
        ''' <summary>
        ''' Same report as the clase = 1 version, but for controls whose class has clase = 2. This
        ''' version also adds the executing position.
        ''' </summary>
        Public Function ReporteControlesManualesEjecutadosPorAreasOrganizacionales(ByVal idEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteControlesManualesEjecutadosPorAreasOrganizacionales
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Executor and supervisor are both inner joins, so a link whose idCargoEjecutor is
            ' NULL or has no matching Cargo row is left out of this report. The sort order puts
            ' the executor before the supervisor's area and position.
            Dim sqlSelect As String = "SELECT ao.idArea, ao.nombreArea, c.idControl, c.descripcionControl,dm1.texto AS TextoTipo, dm2.texto AS TextoEfectividad, ca1.nombreCargo AS  CargoEjecutor, ao1.nombreArea AS AreaOrganizacionalSupervisora,  ca.nombreCargo AS CargoSupervisor " & _
                                            "FROM EstudioArea ea,AreaOrganizacional ao, EstudioAreaControl eac, EstudioControl ec,  Control c, ClaseControl cc, TipoControl tc, DescripcionModificada dm1, EfectividadControl efc, DescripcionModificada dm2, Cargo ca, AreaOrganizacional ao1, Cargo ca1 " & _
                                            "WHERE ea.idEstudio = @idEstudio AND ea.idArea = ao.idArea AND ea.seleccionImprimir = 1 AND ea.idEstudioArea = eac.idEstudioArea AND eac.idEstudioControl = ec.idEstudioControl AND ec.idControl = c.idControl AND c.idClase  =cc.idClase AND cc.clase  =2 AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm1.idDescripcion AND c.idEfectividadControl = efc.idEfectividadControl AND efc.idDescripcion = dm2.idDescripcion AND eac.idCargoSupervisor = ca.idcargo AND ca.idArea = ao1.idArea AND eac.idCargoEjecutor = ca1.idCargo ORDER BY ao.idArea, c.idControl, ca1.idCargo, ao1.idArea, ca.idCargo "
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            Return ds
        End Function
        ''' <summary>
        ''' Gives, per area and position, each control that the position either supervises or
        ''' executes.
        ''' </summary>
        Public Function ReporteAsignacionResponsabilidadesPorEjecucionYSupervisionControles(ByVal idEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteAsignacionResponsabilidadesPorEjecucionYSupervisionControles
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The two SELECTs differ only in joining the position through idCargoSupervisor or
            ' through idCargoEjecutor. UNION then drops identical rows. If control 7 is supervised
            ' by position 3 and executed by position 5, it appears twice, once under 3 and once
            ' under 5. If both roles are position 3, the two rows match exactly and only one
            ' remains. A NULL executor is shown as 0 and matches no Cargo row in the second
            ' branch. The final ORDER BY sorts the combined result.
            Dim sqlSelect As String = "SELECT ao.idArea, ao.nombreArea, ca.idCargo, ca.nombreCargo, c.idControl, c.descripcionControl, dm1.texto as TextoTipo, dm2.texto as TextoClase, eac.idCargoSupervisor, ISNULL(eac.idCargoEjecutor, 0) as idCargoEjecutor FROM AreaOrganizacional ao, EstudioArea ea, EstudioAreaControl eac, EstudioControl ec, Control c, Cargo ca,TipoControl tc, DescripcionModificada dm1, ClaseControl efc, DescripcionModificada dm2 WHERE(ea.idEstudio = @idEstudio) AND ea.idArea = ao.idArea AND ea.seleccionImprimir = 1 AND ea.idEstudioArea = eac.idEstudioArea AND eac.idEstudioControl = ec.idEstudioControl AND ec.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm1.idDescripcion AND c.idClase = efc.idClase AND efc.idDescripcion = dm2.idDescripcion AND ca.idCargo= eac.idCargoSupervisor " & _
                                            "UNION SELECT ao.idArea, ao.nombreArea, ca.idCargo, ca.nombreCargo, c.idControl, c.descripcionControl, dm1.texto as TextoTipo, dm2.texto as TextoClase, eac.idCargoSupervisor, ISNULL(eac.idCargoEjecutor, 0) as idCargoEjecutor FROM AreaOrganizacional ao, EstudioArea ea, EstudioAreaControl eac, EstudioControl ec, Control c, Cargo ca,TipoControl tc, DescripcionModificada dm1, ClaseControl efc, DescripcionModificada dm2 WHERE(ea.idEstudio = @idEstudio) AND ea.idArea = ao.idArea AND ea.seleccionImprimir = 1 AND ea.idEstudioArea = eac.idEstudioArea AND eac.idEstudioControl = ec.idEstudioControl AND ec.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm1.idDescripcion AND c.idClase = efc.idClase AND efc.idDescripcion = dm2.idDescripcion AND ca.idCargo= eac.idCargoEjecutor ORDER BY ao.idArea, ca.idCargo, c.idControl"
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            Return ds
        End Function


        ''' <summary>
        ''' Finds the study threat's control links whose control is also attached to one of that
        ''' threat's scenarios. An empty table means no such link exists. The caller supplies the
        ''' database object.
        ''' </summary>
        Public Function ConsultarExistenciaDeControlesPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarExistenciaDeControlesPorAmenaza
            ' The path runs from the link, through the threat's scenarios and their scenario
            ' controls, back to the same AmenazaControl row. A link is returned only when the
            ' control passed in sits at both ends. A control on several scenarios gives one row
            ' per scenario.
            Dim sqlSelect As String = "SELECT eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, ac.idControl FROM EstudioAmenazaControl eac, " & _
                                      "EstudioAmenazaEscenario eae, EstudioEscenarioAmenazaControl eeac, AmenazaControl ac " & _
                                      "WHERE eac.idEstudioAmenaza = @idEstudioAmenaza AND eac.idEstudioAmenaza = eae.idEstudioAmenaza AND " & _
                                      "eae.idEstudioAmenazaEscenario = eeac.idEstudioAmenazaEscenario AND eeac.idControl = @idControl AND " & _
                                      "eeac.idControl = ac.idControl AND ac.idAmenazaControl = eac.idAmenazaControl"

            Dim dataSet As DsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim ds As New DataSet
            ' The bound of 1 gives two slots, one for the study threat id and one for the control
            ' id.
            Dim cmdParams(1) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            cmdParams(1) = New CmdParameter("@idControl", idControl)
            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function


        ''' <summary>
        ''' Returns every control link of the study threat whatever its seleccion value. It
        ''' contrasts with the ParaActualizarEstudioAmenaza variant, which keeps only selected
        ''' links.
        ''' </summary>
        Public Function ConsultarControlesDeAmenazaPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarControlesDeAmenazaPorIdEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Only ids are selected: the link's threat and AmenazaControl ids, plus the control id
            ' resolved through AmenazaControl.
            Dim sqlSelect As String = "SELECT eac.idEstudioAmenaza, eac.idAmenazaControl, ac.idControl FROM EstudioAmenazaControl eac, " & _
                                      "AmenazaControl ac WHERE eac.idEstudioAmenaza = @idEstudioAmenaza AND " & _
                                      "eac.idAmenazaControl = ac.idAmenazaControl"

            Dim dataSet As New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function


        ''' <summary>
        ''' Returns only the links currently selected (seleccion = 1), running on the database
        ''' object the caller passes. After ActulizarRelacionesDeAmenazaConControlesEnFalso runs for
        ''' the same threat, this returns an empty table.
        ''' </summary>
        Public Function ConsultarExistenciaDeControlesPorAmenazaParaActualizarEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarExistenciaDeControlesPorAmenazaParaActualizarEstudioAmenaza
            Dim sqlSelect As String = "SELECT eac.idEstudioAmenaza, eac.idAmenazaControl, ac.idControl FROM EstudioAmenazaControl eac, " & _
                                      "AmenazaControl ac WHERE eac.idEstudioAmenaza = @idEstudioAmenaza AND " & _
                                      "eac.idAmenazaControl = ac.idAmenazaControl AND eac.seleccion = 1"

            Dim dataSet As DsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function


        ''' <summary>
        ''' Checks whether one specific study threat and AmenazaControl pair is already linked,
        ''' reading only EstudioAmenazaControl itself. No rows means no link. Nothing here stops the
        ''' same pair from being stored more than once, so a caller may get several rows back.
        ''' </summary>
        Public Function ConsultarExistenciaDeRelacionEntreEstudioAmenazaAndAmenazaControl(ByVal idEstudioAmenaza As Integer, ByVal idAmenazaControl As Integer, ByVal db As IDataBase) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarExistenciaDeRelacionEntreEstudioAmenazaAndAmenazaControl
            Dim sqlSelect As String = "SELECT  idEstudioAmenazaControl, idEstudioAmenaza, idAmenazaControl  " & _
                                      "FROM EstudioAmenazaControl  " & _
                                      "WHERE idEstudioAmenaza = @idEstudioAmenaza " & _
                                      " AND idAmenazaControl = @idAmenazaControl "

            Dim dataSet As DsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(1) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            cmdParams(1) = New CmdParameter("@idAmenazaControl", idAmenazaControl)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function


        ''' <summary>
        ''' Este método consulta el costo total de un control es decir sume de los costos asignados al respectivo control para una amenaza, este método se implementa para actualizar el estudio de amenzas y controles despues de haber realizado el analisis costo beneficio
        ''' </summary>
        Public Function ConsultarCostoTotalDeControl(ByVal idEstudioAmenazaControl As Integer) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarCostoTotalDeControl
            ' Although the summary above speaks of summing costs, the query sums nothing. It
            ' returns the whole EstudioAmenazaControl row for the given id, cost columns included,
            ' as they are stored.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' SELECT * copies every column, so any column later added to the table also flows into
            ' the typed table through Merge.
            Dim sqlSelect As String = "SELECT * FROM EstudioAmenazaControl eac WHERE eac.idEstudioAmenazaControl = @idEstudioAmenazaControl "

            Dim dataSet As New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenazaControl", idEstudioAmenazaControl)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function


        ''' <summary>
        ''' Returns the selected controls of a study threat with their cost and contribution fields,
        ''' ordered by control id, for the cost-benefit step.
        ''' </summary>
        Public Function ConsultarControlesSeleccionadosPorAmenazaAnalisisCostoBeneficio(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarControlesSeleccionadosPorAmenazaAnalisisCostoBeneficio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Each cost column and aporteControl go through ISNULL, so a control whose costs have
            ' never been entered reads 0 rather than DBNull. That way arithmetic on the returned
            ' rows does not fail. For example, acquisition 500 with the other costs unset gives
            ' 500, 0, 0, 0.
            Dim sqlSelect As String = "SELECT c.idControl, c.descripcionControl, eac.idEstudioAmenazaControl, " & _
                                      "ISNULL(eac.costoAdquisicion, 0) as costoAdquisicion, " & _
                                      "ISNULL(eac.costoOperacional, 0) as costoOperacional, " & _
                                      "ISNULL(eac.costoInstalacion, 0) as costoInstalacion, " & _
                                      "ISNULL(eac.costoMantenimiento, 0) as costoMantenimiento, " & _
                                      "ISNULL(eac.aporteControl, 0) as aporteControl, " & _
                                      "ISNULL(eac.costoTotControl, 0) as costoTotControl, " & _
                                      "dtc.texto as tipoControl, dcc.texto as claseControl " & _
                                      "FROM Control c, EstudioAmenazaControl eac, AmenazaControl ac, TipoControl tc, ClaseControl cc, " & _
                                      "DescripcionModificada dtc, DescripcionModificada dcc " & _
                                      "WHERE eac.idEstudioAmenaza = @idEstudioAmenaza " & _
                                      "AND eac.idAmenazaControl = ac.idAmenazaControl " & _
                                      "AND ac.idControl = c.idControl AND eac.seleccion = 1 " & _
                                      "AND c.idTipo = tc.idTipo AND tc.idDescripcion = dtc.idDescripcion " & _
                                      "AND c.idClase = cc.idClase AND cc.idDescripcion = dcc.idDescripcion " & _
                                      "ORDER BY c.idControl"


            Dim dataSet As DsEstudioAmenazaControl = New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            ' Merge adds to a new typed table, so each call starts from an empty result.
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function

        ''' <summary>
        ''' Returns all control links of the study threat, selected or not, with their class and
        ''' type texts, ordered by control id.
        ''' </summary>
        Public Function ConsultarExistenciaAmenazaEnEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultarExistenciaAmenazaEnEstudioAmenazaControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' idEstudioAmenazaEscenario and tieneControlEscenario are literal constants, 0 and the
            ' text 'False', the same in every row and not read from any table. Merge therefore
            ' creates or fills those columns with that default for every row.
            Dim sqlSelect As String = "SELECT c.idControl, c.descripcionControl,eac.idEstudioAmenazaControl, eac.idEstudioAmenaza, " & _
                                             "eac.idAmenazaControl, dmcc.texto as claseControl, dmtc.texto as tipoControl, " & _
                                             "c.idTipo, cc.valorClase, 0 as idEstudioAmenazaEscenario, " & _
                                             "'False' as tieneControlEscenario FROM Control c, " & _
                                             "AmenazaControl ac, EstudioAmenazaControl eac, DescripcionModificada dmcc, DescripcionModificada dmtc, " & _
                                             "TipoControl tc, ClaseControl cc " & _
                                             "WHERE(eac.idEstudioAmenaza = @idEstudioAmenaza) " & _
                                             "AND eac.idAmenazaControl = ac.idAmenazaControl AND ac.idControl = c.idControl  AND c.idTipo = tc.idTipo " & _
                                             " AND tc.idDescripcion = dmtc.idDescripcion AND c.idClase = cc.idClase AND cc.idDescripcion = dmcc.idDescripcion ORDER BY c.idControl"
            Dim dataSet As New DsEstudioAmenazaControl
            Dim ds As New DataSet
            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            db.ExecuteQuery(ds, sqlSelect, CommandType.Text, cmdParams)
            dataSet.TblEstudioAmenazaControl.Merge(ds.Tables(0))

            Return dataSet
        End Function

        ''' <summary>
        ''' Deletes every control link of the study threat, selected or not, together with any costs
        ''' stored on them. It runs on the caller's database object. A threat with no links simply
        ''' deletes nothing.
        ''' </summary>
        Public Sub EliminarRelacionesDeAmenazaConControles(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.EliminarRelacionesDeAmenazaConControles
            Dim sqlDelete As String = "DELETE FROM EstudioAmenazaControl " & _
                                     "WHERE idEstudioAmenaza = @idEstudioAmenaza "

            Dim cmdParams(0) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            ' ExecuteCommand is used because a DELETE returns no rows.
            db.ExecuteCommand(sqlDelete, CommandType.Text, cmdParams)
        End Sub
        ''' <summary>
        ''' Unlike the delete above, this keeps the links and their costs but marks every one of
        ''' them unselected. Queries that filter on seleccion = 1 then return nothing for this
        ''' threat until links are selected again.
        ''' </summary>
        Public Sub ActulizarRelacionesDeAmenazaConControlesEnFalso(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ActulizarRelacionesDeAmenazaConControlesEnFalso
            Dim sqlUpdate As String = "UPDATE EstudioAmenazaControl " & _
                                     "SET seleccion = @seleccion WHERE idEstudioAmenaza = @idEstudioAmenaza"

            Dim cmdParams(1) As CmdParameter
            cmdParams(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            ' The value is passed as a Boolean parameter rather than written into the SQL text.
            ' The statement string therefore stays the same whatever value is bound.
            cmdParams(1) = New CmdParameter("@seleccion", False)

            db.ExecuteCommand(sqlUpdate, CommandType.Text, cmdParams)
        End Sub

    End Class

End Namespace
