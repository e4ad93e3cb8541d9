' Runs read-only SQL reports and single-value lookups for a risk study, and every method follows
' the same steps. It asks LocalizadorAccesoDatos for the IDataBase service and builds one
' parameterized SELECT whose comma-separated tables are joined by WHERE conditions. It then binds
' named CmdParameter values and lets ExecuteQuery fill a new DataSet. The Reporte methods return
' that DataSet whole; the Obtener methods read the first cell of its first table and convert it
' implicitly to the declared return type. The class keeps no state between calls, so the methods
' can be called in any order. The averages come in inherent and after-controls pairs, for agents
' and for segments, and ObtenerDescripcionRiesgoInherente maps a numeric risk value back to its
' company-specific text.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos


Namespace SistemaGestionRiesgos
    Partial Public Class DaoEstudioAmenazaControl
        Implements IDaoEstudioAmenazaControl

        ''' <summary>
        ''' Averages the protection values of one scenario's control objectives inside a study. The
        ''' path runs from study-scenario to the objectives recorded for it, then to the company
        ''' protection chosen for each objective, then to that protection's numeric value. The
        ''' protection's company must equal the objective's company (pee.idEmpresa = oc.idEmpresa),
        ''' so protections held by any other company are not averaged.
        ''' </summary>
        Public Function ObtenerValorProteccionEscenarioObjetivo(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionEscenarioObjetivo

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sqlProteccionExistente As String

            ' Converting to float before AVG matters because AVG over an integer column truncates:
            ' values 2, 3 and 3 would give 2. The float average 2.67 instead rounds to 3.0, which
            ' becomes 3 on return. ROUND with 0 places keeps the float type, so the conversion to
            ' Integer happens in Visual Basic, not in SQL.
            sqlProteccionExistente = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) AS proteccionExistente " + _
                                               "FROM EstudioEscenario ee, Escenario e,  ObjetivoControl oc, EscenarioObjetivoEstudio eoe, EscenarioObjetivo eo, " + _
                                               "ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee " + _
                                               "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND ee.idEstudioEscenario = eoe.idEstudioEscenario " + _
                                               "AND eoe.idEscenarioObjetivo = eo.idEscenarioObjetivo AND eo.idObjetivo = oc.idObjetivo  AND eo.idEscenario = e.idEscenario " + _
                                               "AND eoe.idProteccionEmpresa = pee.idProteccionEmpresa AND pe.idProteccion = pee.idProteccion AND pee.idEmpresa = oc.idEmpresa"

            Dim resultado As New DataSet

            ' An upper bound of 1 makes a two-element array. Each name must match its @
            ' placeholder in the SQL text exactly.
            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idEscenario", idEscenario)

            db.ExecuteQuery(resultado, sqlProteccionExistente, CommandType.Text, parameters)

            ' An aggregate without GROUP BY always yields exactly one row, so Rows(0) exists even
            ' when nothing matches. In that case AVG returns NULL and the cell holds DBNull rather
            ' than a number. The Object cell is converted to Integer implicitly.
            Return resultado.Tables(0).Rows(0)(0)


        End Function

        ''' <summary>
        ''' Lists every control objective of every scenario in the study with its chosen protection
        ''' value, two captioned versions of that value and a level color. Rows are ordered by
        ''' scenario and then by objective, so grouped report sections come out contiguous.
        ''' </summary>
        Function ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Both caption columns start with the same pe.valorProteccion but take different
            ' texts. ProteccionExistente uses the description linked through idDescripcionPE, and
            ' RiesgoResidual uses the one linked through idDescripcionRR. A value of 3 therefore
            ' yields "3 - " followed by each text. The raw number is also returned under the name
            ' valorriesgoResidual. colorNivel comes from the NivelRiesgo row tied to the
            ' protection value. The joins are inner, so an objective whose protection lacks either
            ' description or a level is left out.
            sql = "SELECT ee.idEstudioEscenario, e.idEscenario,oc.idObjetivo, e.descripcionEscenario,  oc.descripcionObjetivo, (pe.valorProteccion)  as valorriesgoResidual , " + _
                  "(CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente, " + _
                  "(CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + drr.texto) AS RiesgoResidual , n.colorNivel " + _
                  "FROM EstudioEscenario ee, Escenario e,  ObjetivoControl oc, EscenarioObjetivoEstudio eoe, EscenarioObjetivo eo, " + _
                  "ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, " + _
                  "DescripcionModificada dpe, DescripcionModificada drr   ,NivelRiesgo n  " + _
                  "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudioEscenario = eoe.idEstudioEscenario " + _
                  "AND eoe.idEscenarioObjetivo = eo.idEscenarioObjetivo AND eo.idObjetivo = oc.idObjetivo  AND eo.idEscenario = e.idEscenario " + _
                  "AND eoe.idProteccionEmpresa = pee.idProteccionEmpresa AND pe.idProteccion = pee.idProteccion AND pee.idDescripcionRR = drr.idDescripcion " + _
                  "AND pee.idDescripcionPE = dpe.idDescripcion AND pee.idEmpresa = oc.idEmpresa  AND pe.idNivel = n.idNivel ORDER BY e.idEscenario, oc.idObjetivo "

            'CONCATENO EL VALOR DE LA PROTECCION CON EL TEXTO

            Dim resultado As New DataSet

            ' An upper bound of 0 makes a one-element array for the single @idEstudio placeholder.
            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)


            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' The DataSet comes back unchanged; Tables(0) holds the query rows.
            Return resultado


        End Function

        ''' <summary>
        ''' Counts, for each scenario of the study, how many distinct controls of each control type
        ''' are linked to it. The result has one row per scenario and type, and only combinations
        ''' with at least one control appear.
        ''' </summary>
        Function ReporteEstadisticasPorTipoControlEscenario(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorTipoControlEscenario

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' A control counts for a scenario when two things hold: it is linked to one of the
            ' scenario's threat entries through EstudioEscenarioAmenazaControl, and it is listed
            ' in EstudioControl for the same study. eac only requires that the threat has at least
            ' one EstudioAmenazaControl row; it is not matched to the counted control or to any
            ' seleccion flag. The extra rows this produces are absorbed by COUNT(DISTINCT), so a
            ' control reached through three threats of one scenario still counts 1. Porcentaje is
            ' the constant 0.0 in every row, and the query computes no percentage.
            sql = "SELECT e.idEscenario, e.descripcionEscenario, tc.idTipo,  dm.texto as TipoControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 AS Porcentaje " + _
                    "FROM EstudioEscenario ee, Escenario e, EstudioAmenazaEscenario eae, EstudioControl ec, " + _
                    "EstudioAmenazaControl eac, EstudioEscenarioAmenazaControl eeac, Control c, TipoControl tc, DescripcionModificada dm " + _
                    "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudio = ec.idEstudio " + _
                    "AND ee.idEstudioEscenario = eae.idEstudioEscenario AND eae.idEstudioAmenaza = eac.idEstudioAmenaza " + _
                    "AND eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario AND eeac.idControl = ec.idControl " + _
                    "AND ec.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY e.idEscenario, e.descripcionEscenario, tc.idTipo, dm.texto "


            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)


            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Same scenario path and counting as the type report, but grouped by control class. It
        ''' yields one row per scenario and class, and Porcentaje is again the constant 0.0.
        ''' </summary>
        Function ReporteEstadisticasPorClaseDeControlEscenario(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorClaseDeControlEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' ClaseControl takes its text through the class's idDescripcion, so a class with no
            ' DescripcionModificada row drops out of the counts entirely.
            sql = "SELECT e.idEscenario, e.descripcionEscenario, cc.idClase,  dm.texto as ClaseControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 AS Porcentaje  " + _
                    "FROM EstudioEscenario ee, Escenario e, EstudioAmenazaEscenario eae, EstudioControl ec, " + _
                    "EstudioAmenazaControl eac, EstudioEscenarioAmenazaControl eeac, Control c, ClaseControl cc, DescripcionModificada dm " + _
                    "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudio = ec.idEstudio " + _
                    "AND ee.idEstudioEscenario = eae.idEstudioEscenario AND eae.idEstudioAmenaza = eac.idEstudioAmenaza " + _
                    "AND eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario AND eeac.idControl = ec.idControl " + _
                    "AND ec.idControl = c.idControl AND c.idClase = cc.idClase AND cc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY e.idEscenario, e.descripcionEscenario, cc.idClase, dm.texto "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Counts distinct controls per organizational area of the study and per control class. The
        ''' path runs from the area to the area's threats, then to their threat-control rows, then
        ''' through AmenazaControl to the control.
        ''' </summary>
        Function ReporteEstadisticasPorClaseDeControlArea(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorClaseDeControlArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Unlike the scenario reports, a control counts here only when its
            ' EstudioAmenazaControl row has seleccion = 1. The control is also reached through
            ' AmenazaControl rather than through a scenario link. For example, an area with two
            ' selected threats that share one control reports that control once.
            sql = "SELECT  ao.idArea, ao.nombreArea, cc.idClase,  dm.texto as ClaseControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 AS Porcentaje " + _
                    "FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenazaControl eac, EstudioControl ec, AmenazaControl ac, Control c, ClaseControl cc," + _
                    "	DescripcionModificada dm " + _
                    "WHERE eao.idEstudio = @idEstudio AND eao.idArea = ao.idArea AND eao.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = eac.idEstudioAmenaza " + _
                    "AND eac.seleccion = 1 AND eac.idAmenazaControl = ac.idAmenazaControl AND ac.idControl = ec.idControl AND ec.idControl = c.idControl " + _
                    "AND c.idClase = cc.idClase AND cc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY ao.idArea, ao.nombreArea, cc.idClase, dm.texto "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Same area path and seleccion = 1 filter as the class-by-area report, but grouped by
        ''' control type, so each row is one area and one type with its distinct control count.
        ''' </summary>
        Function ReporteEstadisticasPorTipoControlArea(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorTipoControlArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' TipoControl is looked up through the type's idDescripcion, so a type whose
            ' description is missing contributes no row.
            sql = "SELECT  ao.idArea, ao.nombreArea, tc.idTipo,  dm.texto as TipoControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 AS Porcentaje " + _
                    "FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenazaControl eac, EstudioControl ec, AmenazaControl ac, Control c, TipoControl tc," + _
                    "	DescripcionModificada dm " + _
                    "WHERE eao.idEstudio = @idEstudio AND eao.idArea = ao.idArea AND eao.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = eac.idEstudioAmenaza " + _
                    "AND eac.seleccion = 1 AND eac.idAmenazaControl = ac.idAmenazaControl AND ac.idControl = ec.idControl AND ec.idControl = c.idControl " + _
                    "AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY ao.idArea, ao.nombreArea, tc.idTipo, dm.texto "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Counts distinct selected controls per risk category of the study and per control class.
        ''' The counts follow the study's categories, then the category's risk-threat pairs
        ''' registered for the study, then the study's entry for that threat, then its selected
        ''' controls.
        ''' </summary>
        Function ReporteEstadisticasPorClaseDeControlRiesgo(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorClaseDeControlRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Here ec aliases EstudioCategoria, not EstudioControl as in the other reports. The
            ' threat is tied down twice, once through RiesgoAmenaza and once through
            ' AmenazaControl (ac.idAmenaza = ea.idAmenaza). This keeps a control from being
            ' counted under a category whose threat it is not mapped to. ea must belong to the
            ' same study as the category (ec.idEstudio = ea.idEStudio).
            sql = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, cc.idClase, dm.texto as ClaseControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 As Porcentaje " + _
                    "FROM EstudioCategoria ec, CategoriaRiesgo cr, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioAmenaza ea, EstudioAmenazaControl eac, " + _
                    "AmenazaControl ac, ClaseControl cc, DescripcionModificada dm, Control c " + _
                    "WHERE ec.idEstudio = @idEstudio AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo AND cr.idCategoriaRiesgo = ra.idCategoriaRiesgo " + _
                    "AND ra.idAmenaza = ea.idAmenaza AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza AND rae.idEstudioCategoria = ec.idEstudioCategoria " + _
                    "AND ec.idEstudio = ea.idEStudio AND eac.idEstudioAmenaza = ea.idEstudioAmenaza AND eac.idAmenazaControl = ac.idAmenazaControl " + _
                    "AND ac.idAmenaza = ea.idAmenaza AND eac.seleccion = 1 AND ac.idControl = c.idControl AND c.idClase = cc.idClase AND cc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY cr.idCategoriaRiesgo, cr.descripcionCategoria, cc.idClase, dm.texto "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Same category path and seleccion = 1 filter as the class-by-risk report, but grouped by
        ''' control type.
        ''' </summary>
        Function ReporteEstadisticasPorTipoDeControlRiesgo(ByVal IdEstudio As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReporteEstadisticasPorTipoDeControlRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' The type text is returned under the column name ClaseControl, not TipoControl.
            ' Anything reading this DataSet by column name must therefore use ClaseControl.
            sql = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, tc.idTipo,  dm.texto as ClaseControl, COUNT(DISTINCT(c.idControl)) as Cantidad, 0.0 As Porcentaje " + _
                    "FROM EstudioCategoria ec, CategoriaRiesgo cr, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioAmenaza ea, EstudioAmenazaControl eac, " + _
                    "AmenazaControl ac, TipoControl tc, DescripcionModificada dm, Control c " + _
                    "WHERE ec.idEstudio = @idEstudio AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo AND cr.idCategoriaRiesgo = ra.idCategoriaRiesgo " + _
                    "AND ra.idAmenaza = ea.idAmenaza AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza AND rae.idEstudioCategoria = ec.idEstudioCategoria " + _
                    "AND ec.idEstudio = ea.idEStudio AND eac.idEstudioAmenaza = ea.idEstudioAmenaza AND eac.idAmenazaControl = ac.idAmenazaControl " + _
                    "AND ac.idAmenaza = ea.idAmenaza AND eac.seleccion = 1 AND ac.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm.idDescripcion " + _
                    "GROUP BY cr.idCategoriaRiesgo, cr.descripcionCategoria, tc.idTipo, dm.texto "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Lists the treatment actions of one general improvement plan, with each action's threat,
        ''' evaluation text, dates, priority, alternative, state and the responsible cargos and
        ''' functionaries. Only study threats with seleccion = 1 take part. Rows are ordered by
        ''' threat and then by action.
        ''' </summary>
        Function ReportePlaneacionDelSeguimiento(ByVal idPlanMejoramientogeneral As Integer) As DataSet Implements IDaoEstudioAmenazaControl.ReportePlaneacionDelSeguimiento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Functionaries are joined only through their cargo (fe.idCargo = ce.idCargo,
            ' fs.idCargo = cs.idCargo), so an action repeats once for each executor and supervisor
            ' pairing. For example, two functionaries in the executor cargo and three in the
            ' supervisor cargo give six rows for one action. Evaluacion is the text behind
            ' pee.idDescripcionPE even though its alias is drr. pe contributes no column; its join
            ' only requires the protection record to exist.
            sql = "SELECT a.idAmenaza, a.descripcionAmenaza, drr.texto as Evaluacion, at.idAccionTratamiento, " + _
                    "at.descripcionAccion, at.detalleAccion, at.fechaCompromiso, at.fechaSeguimiento, dpat.texto as prioridad, dat.texto as alternativa, der.texto as estado, ce.nombreCargo as cargoEjecutor, " + _
                    "fe.nombreFuncionario as funcionarioEjecutor, cs.nombreCargo as cargoSupervisor, fs.nombreFuncionario as funcionarioSupervisor " + _
                    "FROM EstudioAmenaza ea, PlanMejoramientoAmenaza pma, " + _
                    "	AccionTratamiento at, Amenaza a, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, DescripcionModificada drr, PrioridadAccionTratamiento pat, DescripcionModificada dpat, AlternativaTratamiento alt, " + _
                    "EstudioAmenazaAlternativa eaa, DescripcionModificada dat, EstadoRecomendacion er, DescripcionModificada der, Cargo cs, Cargo ce, Funcionario fs, Funcionario fe " + _
                    "WHERE pma.idPlanMejoramientogeneral = @idPlanMejoramientogeneral AND ea.seleccion = 1 AND pma.idEstudioAmenaza = ea.idEstudioAmenaza AND pma.idPlanMejoramientoAmenaza = at.idPlanMejoramientoAmenaza " + _
                    "AND ea.idAmenaza = a.idAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  AND pee.idProteccion = pe.idProteccion AND pee.idDescripcionPE = drr.idDescripcion AND at.idPrioridad = pat.idPrioridad AND pat.idDescripcion = dpat.idDescripcion " + _
                    "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND eaa.idAlternativa = alt.idAlternativa AND eaa.idEstudioAmenazaAlternativa = at.idEstudioAmenazaAlternativa AND alt.idDescripcion = dat.idDescripcion " + _
                    "AND at.idEstadoAccion = er.idEstadoAccion AND er.idDescripcion = der.idDescripcion AND at.idCargoEjecutor = ce.idCargo AND fe.idCargo = ce.idCargo AND at.idCargoSupervisor = cs.idCargo AND fs.idCargo = cs.idCargo " + _
                    "ORDER BY a.idAmenaza, at.idAccionTratamiento "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            ' The parameter name keeps the lowercase "general" suffix so that it matches the
            ' placeholder in the SQL text.
            parameters(0) = New CmdParameter("@idPlanMejoramientogeneral", idPlanMejoramientogeneral)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado

        End Function

        ''' <summary>
        ''' Averages the inherent-risk value of the study's threats that are linked to one
        ''' generating agent. The agent must belong to the same company as each threat entry
        ''' (ag.idEmpresa = eam.idEmpresa).
        ''' </summary>
        Public Function ObtenerValorRiesgoInherenteAgente(ByVal idEstudio As Integer, ByVal idAgente As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorRiesgoInherenteAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' ri1 is joined but not averaged, so a threat counts only when both its inherent and
            ' its after-controls risk references resolve. The GROUP BY fixes idEstudio and
            ' idAgente through the parameters, so each group is the agent under one nombreAgente.
            ' Unlike an ungrouped aggregate, it returns no row at all when no threat matches.
            sql = "SELECT ROUND(AVG(CONVERT(float,ri.valorRiesgoInherente)),0) AS RiesgoInherente " + _
                "FROM EstudioAmenazaAgente eaa,AgenteGenerador ag, EstudioAmenaza eam, RiesgoInherente ri, RiesgoInherente ri1 " + _
                "WHERE eam.idEstudio = @idEstudio  AND ag.idAgente = @idAgente " + _
                "AND eam.idRiesgoInherente = ri.idRiesgo AND eam.idRiesgoDDControles = ri1.idRiesgo " + _
                "AND ag.idAgente = eaa.idAgente AND eaa.idEstudioAmenaza = eam.idEstudioAmenaza AND ag.idEmpresa = eam.idEmpresa " + _
                "GROUP BY eam.idEstudio, ag.idAgente, ag.nombreAgente "


            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idAgente", idAgente)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' Takes the first group's rounded average; a value of 2.5 rounds to 3.0 and returns 3.
            ' If nothing matched, Tables(0) has no rows for Rows(0) to read.
            Return resultado.Tables(0).Rows(0)(0)

        End Function

        ''' <summary>
        ''' Turns a numeric risk value into the descriptive text a company uses for it.
        ''' </summary>
        Public Function ObtenerDescripcionRiesgoInherente(ByVal valor As Integer, ByVal idEmpresa As Integer) As String Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerDescripcionRiesgoInherente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' The value is looked up on the scale of the company's method (ri.idMetodo =
            ' e.idMetodo), so the same number can map to different texts for companies with
            ' different methods. The text comes from the company's own RiesgoInherenteEmpresa row.
            ' There is no ORDER BY, so if several rows match, the database decides which one
            ' Rows(0) reads.
            sql = "SELECT dm.texto " + _
                "FROM RiesgoInherente ri, Empresa e, RiesgoInherenteEmpresa rie, DescripcionModificada dm " + _
                "WHERE ri.valorRiesgoInherente = @valor AND e.idEmpresa = @idEmpresa " + _
                "AND ri.idMetodo = e.idMetodo  AND rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = e.idEmpresa AND dm.idDescripcion = rie.idDescripcion "


            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@valor", valor)
            parameters(1) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' The text cell is returned as Object and converted implicitly to String.
            Return resultado.Tables(0).Rows(0)(0)

        End Function

        ''' <summary>
        ''' Same joins, filters and grouping as ObtenerValorRiesgoInherenteAgente, but it averages
        ''' the after-controls value ri1, so the two results describe the same set of threats. For
        ''' example, inherent values 4 and 5 with after-controls values 2 and 3 give 5 and 3, since
        ''' 4.5 rounds to 5 and 2.5 rounds to 3.
        ''' </summary>
        Public Function ObtenerValorRiesgoDespuesControlesAgente(ByVal idEstudio As Integer, ByVal idAgente As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorRiesgoDespuesControlesAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            sql = "SELECT ROUND(AVG(CONVERT(float,ri1.valorRiesgoInherente)),0) AS RiesgoDespuesControles " + _
                "FROM EstudioAmenazaAgente eaa,AgenteGenerador ag, EstudioAmenaza eam, RiesgoInherente ri, RiesgoInherente ri1 " + _
                "WHERE eam.idEstudio = @idEstudio AND ag.idAgente = @idAgente AND eam.idRiesgoInherente = ri.idRiesgo AND eam.idRiesgoDDControles = ri1.idRiesgo " + _
                "AND ag.idAgente = eaa.idAgente AND eaa.idEstudioAmenaza = eam.idEstudioAmenaza AND ag.idEmpresa = eam.idEmpresa " + _
                "GROUP BY eam.idEstudio, ag.idAgente, ag.nombreAgente "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idAgente", idAgente)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' As with the inherent value, an agent with no matching threats leaves Tables(0)
            ' empty, so Rows(0) has no row to read.
            Return resultado.Tables(0).Rows(0)(0)

        End Function

        ''' <summary>
        ''' Lists every threat of the study once for each linked agent, with both risk values
        ''' captioned in the company's words. Rows are ordered by agent and then by threat.
        ''' </summary>
        Public Function ReporteEvaluacionAmenazasPorAgente(ByVal IdEstudio As Integer) As DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteEvaluacionAmenazasPorAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Each caption is the number converted to text, then " - ", then the company's
            ' description, so an inherent value of 4 reads "4 - " followed by that text. rie and
            ' rie1 are both filtered to the threat's company (idEmpresa = ea.idEmpresa), and a
            ' threat lacking either company description is left out.
            sql = "SELECT eaa.idAgente, ag.nombreAgente, a.idAmenaza, a.descripcionAmenaza, " + _
                " (CONVERT(VARCHAR,ri.valorRiesgoInherente)+ ' - ' + dri.texto) as RiesgoInherente, " + _
                "(CONVERT(VARCHAR,ri1.valorRiesgoInherente)+ ' - ' + ddc.texto) as RiesgoDespuesControles " + _
                "FROM EstudioAmenaza ea, EstudioAmenazaAgente eaa, AgenteGenerador ag, Amenaza a, " + _
                "RiesgoInherente ri, RiesgoInherente ri1, RiesgoInherenteEmpresa rie, RiesgoInherenteEmpresa rie1, " + _
                "DescripcionModificada dri, DescripcionModificada ddc " + _
                "WHERE ea.idEstudio = @idEstudio AND eaa.idAgente = ag.idAgente AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " + _
                "AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idDescripcion = dri.idDescripcion AND rie.idEmpresa = ea.idEmpresa " + _
                "AND ea.idRiesgoDDControles = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = ddc.idDescripcion AND rie1.idEmpresa = ea.idEmpresa " + _
                "AND ea.idAmenaza = a.idAmenaza ORDER BY ag.idAgente, a.idAmenaza "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(0) {}

            parameters(0) = New CmdParameter("@idEstudio", IdEstudio)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            Return resultado
        End Function

        ''' <summary>
        ''' Averages the inherent-risk value over the study's threats recorded against one segment.
        ''' The segment must belong to the agent on the same EstudioAmenazaSegmento row (s.idAgente
        ''' = eas.idAgente).
        ''' </summary>
        Public Function ObtenerValorRiesgoInherenteSegmento(ByVal idEstudio As Integer, ByVal idSegmento As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorRiesgoInherenteSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            ' Both risk references must resolve to company-specific descriptions (rie, rie1, dri,
            ' ddc), so only fully described threats enter the average, matching the threats shown
            ' by ReporteEvaluacionAmenazasPorAgente. The idSegmento filter leaves at most the one
            ' segment group. ORDER BY therefore has nothing to reorder here.
            sql = "SELECT ROUND(AVG(CONVERT(float,ri.valorRiesgoInherente)),0) AS RiesgoInherente " + _
                " FROM EstudioAmenazaSegmento eas,EstudioAmenaza ea,AgenteGenerador ag, Segmento s, Amenaza a, " + _
                "RiesgoInherente ri, RiesgoInherente ri1, RiesgoInherenteEmpresa rie, RiesgoInherenteEmpresa rie1, " + _
                "DescripcionModificada dri, DescripcionModificada ddc " + _
                "WHERE ea.idEstudio = @idEstudio AND ea.idEstudioAmenaza = eas.idEstudioAmenaza AND ag.idAgente = eas.idAgente AND s.idSegmento = eas.idSegmento AND s.idSegmento = @idSegmento AND s.idAgente = eas.idAgente " + _
                "AND a.idAmenaza = ea.idAmenaza AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idDescripcion = dri.idDescripcion AND rie.idEmpresa = ea.idEmpresa " + _
                "AND ea.idRiesgoDDControles = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = ddc.idDescripcion AND rie1.idEmpresa = ea.idEmpresa " + _
                "GROUP BY s.idSegmento,s.nombreSegmento ORDER BY s.idSegmento "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idSegmento", idSegmento)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' A segment with no qualifying threats produces no group, so Tables(0) has no row for
            ' Rows(0) to read.
            Return resultado.Tables(0).Rows(0)(0)
        End Function

        ''' <summary>
        ''' Same filters and grouping as ObtenerValorRiesgoInherenteSegmento, but it averages ri1,
        ''' the after-controls value, so the two figures cover the same threats for the segment.
        ''' </summary>
        Public Function ObtenerValorRiesgoDespuesControlesSegmento(ByVal idEstudio As Integer, ByVal idSegmento As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorRiesgoDespuesControlesSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String

            sql = "SELECT ROUND(AVG(CONVERT(float,ri1.valorRiesgoInherente)),0) AS RiesgoDespuesControles " + _
                "FROM EstudioAmenazaSegmento eas,EstudioAmenaza ea,AgenteGenerador ag, Segmento s, Amenaza a, " + _
                "RiesgoInherente ri, RiesgoInherente ri1, RiesgoInherenteEmpresa rie, RiesgoInherenteEmpresa rie1, " + _
                "DescripcionModificada dri, DescripcionModificada ddc " + _
                "WHERE ea.idEstudio = @idEstudio AND ea.idEstudioAmenaza = eas.idEstudioAmenaza AND ag.idAgente = eas.idAgente AND s.idSegmento = eas.idSegmento AND s.idSegmento = @idSegmento AND s.idAgente = eas.idAgente " + _
                "AND a.idAmenaza = ea.idAmenaza AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo AND rie.idDescripcion = dri.idDescripcion AND rie.idEmpresa = ea.idEmpresa " + _
                "AND ea.idRiesgoDDControles = ri1.idRiesgo AND ri1.idRiesgo = rie1.idRiesgo AND rie1.idDescripcion = ddc.idDescripcion AND rie1.idEmpresa = ea.idEmpresa " + _
                "GROUP BY s.idSegmento,s.nombreSegmento ORDER BY s.idSegmento "

            Dim resultado As New DataSet

            Dim parameters As CmdParameter() = New CmdParameter(1) {}

            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idSegmento", idSegmento)

            db.ExecuteQuery(resultado, sql, CommandType.Text, parameters)

            ' The rounded float average is converted to Integer implicitly, for example 3.0
            ' becomes 3.
            Return resultado.Tables(0).Rows(0)(0)
        End Function

    End Class
End Namespace
