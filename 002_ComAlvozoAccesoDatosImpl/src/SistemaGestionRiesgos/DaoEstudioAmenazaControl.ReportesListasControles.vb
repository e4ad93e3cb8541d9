' Builds the study reports on controls, and the protection averages behind them, as parameterized
' SQL text run against a database service taken from the locator. Each method follows the same
' path: it fetches the IDataBase service, builds one SQL string, binds the study id and any
' scenario, area, category or company id as named CmdParameter values, and calls ExecuteQuery to
' fill a new DataSet. The report methods return that DataSet. The ObtenerValorProteccion methods
' read the first cell of its first table, a rounded average of valorProteccion, and need at least
' one matching row. The class keeps no state between calls, so the methods can run in any order.
Imports Com.Alvozo.AccesoDatos

Namespace SistemaGestionRiesgos
    Partial Public Class DaoEstudioAmenazaControl
        Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl

#Region "Reportes"
        ''' <summary>
        ''' Returns, for one company and study, each scenario, threat and control triple that has a
        ''' row in ByPass_EstudioEscenarioAmenazaControl, with the class and type texts of the
        ''' control. Controls are first reached through the company (c.idEmpresa) and then narrowed
        ''' by AmenazaControl to those linked to the threat. The threat must be paired with the
        ''' scenario in EstudioAmenazaEscenario. DISTINCT removes repeats, and the ORDER BY on
        ''' scenario, threat and control lets a report nest rows under the first two.
        ''' </summary>
        Public Function ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios
            ' The database service is fetched on every call rather than held in a field, so each
            ' report method stands alone.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Tabs and spaces between the fragments are the only separators between SQL tokens, so
            ' dropping a vbTab where the next fragment has no leading space would fuse two words.
            ' @idEstudio appears twice and is bound once. It sits in two ON clauses so that both
            ' the threat side (ea) and the scenario side (ee) are held to the same study.
            Dim sql As String = "" & vbTab & " SELECT DISTINCT e.idEscenario,e.descripcionEscenario," & vbTab & " a.idAmenaza,a.descripcionAmenaza,c.idControl,c.descripcionControl," & vbTab & " c.detalleControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo" & vbTab & " FROM EstudioAmenaza ea" & vbTab & " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza" & vbTab & "        AND ea.idEstudio = @idEstudio" & vbTab & " INNER JOIN Control c  ON ea.idEmpresa = c.idEmpresa" & vbTab & " AND c.idEmpresa = @idEmpresa" & vbTab & " INNER JOIN ClaseControl cc ON cc.idClase = c.idClase" & vbTab & " INNER JOIN DescripcionModificada dcc ON dcc.idDescripcion = cc.idDescripcion" & vbTab & " INNER JOIN TipoControl tc ON tc.idTipo = c.idTipo" & vbTab & " INNER JOIN DescripcionModificada dtc ON dtc.idDescripcion = tc.idDescripcion" & vbTab & " INNER JOIN AmenazaControl ac ON ac.idControl = c.idControl" & vbTab & "        AND ac.idAmenaza = a.idAmenaza" & vbTab & " INNER JOIN EstudioEscenario ee ON ee.idEstudio = ea.idEstudio" & vbTab & "        AND ee.idEstudio= @idEstudio" & vbTab & " INNER JOIN Escenario e " & vbTab & "  ON e.idEscenario = ee.idEscenario" & vbTab & " INNER JOIN EstudioAmenazaEscenario eae " & _
 " ON eae.idEstudioEscenario = ee.idEstudioEscenario" & vbTab & "        AND eae.idEstudioAmenaza = ea.idEstudioAmenaza" & vbTab & " INNER JOIN ByPass_EstudioEscenarioAmenazaControl eac ON eac.idEstudioAmenaza = ea.idEstudioAmenaza" & vbTab & "        AND eac.idAmenazaControl = ac.idAmenazaControl" & vbTab & " AND eac.idEstudioEscenario=ee.idEstudioEscenario" & vbTab & " ORDER BY e.idEscenario,a.idAmenaza,c.idControl " & ""
            Dim reportes As New System.Data.DataSet
            ' Declared with upper bound 1, so the array holds two elements. Their names must match
            ' the @ placeholders in the SQL text.
            Dim parameters(1) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEmpresa", IdEmpresa)

            ' The results must land in the DataSet passed in, since that same object is what the
            ' method returns afterwards.
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene la lista de controles aplicados a un estudio.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de controles aplicados.</returns>
        Public Function ReporteListaControlesEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteListaControlesEstudio
            ' Lists the controls registered for the study in EstudioControl. Unlike the other list
            ' reports, this query has no DISTINCT and no ORDER BY. Each EstudioControl row of the
            ' study therefore yields one row, in whatever order the database returns.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' The two DescripcionModificada aliases, dcc and dtc, supply the class text and the
            ' type text of the same control. Most fragments start with vbTab because the previous
            ' one ends without a space. For example, "AS TextoTipo" followed directly by "FROM"
            ' would otherwise become one token.
            Dim sql As String = "SELECT c.idControl,c.descripcionControl," & _
                                vbTab & "c.detalleControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo" & _
                                vbTab & "FROM EstudioControl ec,Control c,ClaseControl cc,DescripcionModificada dcc," & _
                                vbTab & vbTab & "TipoControl tc,DescripcionModificada dtc" & _
                                vbTab & "WHERE ec.idEstudio = @idEstudio  AND c.idControl = ec.idControl" & _
                                vbTab & "AND cc.idClase = c.idClase" & _
                                vbTab & vbTab & "AND dcc.idDescripcion = cc.idDescripcion" & _
                                vbTab & vbTab & "AND tc.idTipo = c.idTipo" & _
                                vbTab & vbTab & "AND dtc.idDescripcion = tc.idDescripcion" & _
                                vbTab & " "
            Dim reportes As New System.Data.DataSet
            ' Upper bound 0 gives a one-element array for the single @idEstudio placeholder.
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene la lista de controles aplicados en los escenarios del estudio.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de controles aplicados en los escenarios del estudio.</returns>
        Public Function ReporteListaControlesEscenario(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteListaControlesEscenario
            ' Lists, for each scenario of the study, the controls recorded in
            ' EstudioEscenarioAmenazaControl for the threat pairings of that scenario. The result
            ' is sorted by scenario, then control, so a report can group controls under each
            ' scenario.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' The eac table (EstudioAmenazaControl) is not joined to the control. It only requires
            ' that the pairing's study threat has at least one row with seleccion = 1, and each
            ' such row repeats the result. For example, a threat with three selected rows would
            ' list each of its controls three times, which DISTINCT collapses to one.
            Dim sql As String = "SELECT DISTINCT e.idEscenario,e.descripcionEscenario,c.idControl,c.descripcionControl, " & _
                                "c.detalleControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo" & _
                                vbTab & "FROM EstudioEscenario ee,Escenario e,EstudioAmenazaEscenario eae,EstudioEscenarioAmenazaControl eeac, " & _
                                "Control c,ClaseControl cc,DescripcionModificada dcc," & _
                                vbTab & "TipoControl tc,DescripcionModificada dtc, EstudioAmenazaControl eac" & _
                                vbTab & "WHERE ee.idEstudio = @idEstudio" & _
                                vbTab & "AND e.idEscenario = ee.idEscenario AND eae.idEstudioEscenario = ee.idEstudioEscenario" & _
                                " AND eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario AND c.idControl = eeac.idControl" & _
                                vbTab & "AND cc.idClase = c.idClase AND dcc.idDescripcion = cc.idDescripcion" & _
                                vbTab & "AND tc.idTipo = c.idTipo" & _
                                vbTab & "AND dtc.idDescripcion = tc.idDescripcion" & _
                                vbTab & "AND eac.idEstudioAmenaza = eae.idEstudioAmenaza AND eac.seleccion = 1 ORDER BY e.idEscenario,c.idControl "
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene los controles aplicados por áreas organizacionales para un estudio.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de controles aplicados por áreas organizacionales.</returns>
        Public Function ReporteListaControlesPorAreaOrganizacional(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteListaControlesPorAreaOrganizacional
            ' Lists, for each organizational area of the study, the controls reached from the
            ' selected threats linked to that area, sorted by area then control.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Here ea is EstudioArea and eam is the study threat. The chain runs from the study
            ' area through EstudioAmenazaArea to a study threat with seleccion = 1. From there it
            ' follows the threat's scenario pairings (eae), whose study scenario must belong to
            ' the same study, and on to EstudioEscenarioAmenazaControl and the control. A control
            ' reached through several threats or scenarios of one area appears once because of
            ' DISTINCT.
            Dim sql As String = "SELECT DISTINCT ao.idArea,ao.nombreArea,c.idControl,c.descripcionControl, " & _
                                "c.detalleControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo" & _
                                " FROM EstudioArea ea,AreaOrganizacional ao,EstudioAmenazaArea eaa,EstudioAmenazaEscenario eae, " & _
                                "EstudioEscenario ee,EstudioEscenarioAmenazaControl eeac, Control c,ClaseControl cc,DescripcionModificada dcc, " & _
                                "TipoControl tc,DescripcionModificada dtc, EstudioAmenaza eam" & _
                                " WHERE(ea.idEstudio = @idEstudio)" & _
                                " AND ao.idArea = ea.idArea AND eaa.idEstudioArea = ea.idEstudioArea" & _
                                " AND eae.idEstudioAmenaza = eaa.idEstudioAmenaza AND eae.idEstudioAmenaza = eam.idEstudioAmenaza" & _
                                " AND eam.seleccion =1 AND ee.idEstudioEscenario = eae.idEstudioEscenario" & _
                                " AND ee.idEstudio = ea.idEstudio AND eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario" & _
                                vbTab & " AND c.idControl = eeac.idControl AND cc.idClase = c.idClase" & _
                                vbTab & " AND dcc.idDescripcion = cc.idDescripcion AND tc.idTipo = c.idTipo AND dtc.idDescripcion = tc.idDescripcion" & _
                                " ORDER BY ao.idArea,c.idControl"
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene los controles aplicados por categorías de riesgo para un estudio.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de controles aplicados por categorías de riesgo.</returns>
        Public Function ReporteListaControlesPorCategoriaRiesgo(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteListaControlesPorCategoriaRiesgo
            ' Lists, for each selected risk category of the study, the selected controls of the
            ' selected threats that belong to that category, sorted by category then control.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Here ec is EstudioCategoria. Three flags gate each row: the category must be
            ' selected for the study, the threat must be selected in the study (ea.seleccion), and
            ' the threat-control pair must be selected (eac.seleccion). A 0 at any step drops the
            ' control from that category. Controls come from EstudioAmenazaControl and
            ' AmenazaControl, not from the scenario-level EstudioEscenarioAmenazaControl used by
            ' the scenario and area lists.
            Dim sql As String = "SELECT DISTINCT cr.idCategoriaRiesgo, cr.descripcionCategoria,c.idControl,c.descripcionControl," & _
                                vbTab & vbTab & "c.detalleControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo" & _
                                vbTab & vbTab & "FROM EstudioCategoria ec,CategoriaRiesgo cr, RiesgoAmenazaEstudio rae," & _
                                vbTab & vbTab & "RiesgoAmenaza ra, EstudioAmenaza ea, Amenaza a, EstudioAmenazaControl eac, AmenazaControl ac," & _
                                vbTab & vbTab & "Control c,ClaseControl cc,DescripcionModificada dcc," & _
                                vbTab & vbTab & "TipoControl tc,DescripcionModificada dtc" & _
                                vbTab & "WHERE ec.idEstudio = @idEstudio" & _
                                vbTab & "AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" & _
                                vbTab & vbTab & "AND ec.seleccionCategoria  = 1" & _
                                vbTab & vbTab & "AND ec.idEstudioCategoria = rae.idEstudioCategoria" & _
                                vbTab & vbTab & "AND rae.idRiesgoAmenaza  = ra.idRiesgoAmenaza" & _
                                vbTab & vbTab & "AND ra.idAmenaza  = a.idAmenaza" & _
                                vbTab & vbTab & "AND a.idAmenaza  = ea.idAmenaza" & _
                                vbTab & vbTab & "AND ea.idEstudio  = ec.idEstudio" & _
                                vbTab & "AND ea.seleccion  = 1" & _
                                vbTab & vbTab & "AND ea.idEstudioAmenaza  = eac.idEstudioAmenaza" & _
                                vbTab & vbTab & "AND eac.seleccion  = 1" & _
                                vbTab & vbTab & "AND  eac.idAmenazaControl  = ac.idAmenazaControl" & _
                                vbTab & vbTab & "AND ac.idControl  = c.idControl" & _
                                vbTab & "AND cc.idClase = c.idClase" & _
                                vbTab & vbTab & "AND dcc.idDescripcion = cc.idDescripcion" & _
                                vbTab & vbTab & "AND tc.idTipo = c.idTipo" & _
                                vbTab & vbTab & "AND dtc.idDescripcion = tc.idDescripcion" & _
                                vbTab & vbTab & "ORDER BY cr.idCategoriaRiesgo,c.idControl" & _
                                vbTab
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene la lista de controles que satisfacen los objetivos de control.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de controles.</returns>
        Public Function ReporteControlesQueSatisfacenObjetivosDeControl(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteControlesQueSatisfacenObjetivosDeControl
            ' Rows come sorted by scenario, objective and control, so a report can nest controls
            ' under each objective of each scenario. The protection value and the PE and RR texts
            ' belong to the scenario objective, so they repeat on every control row of that
            ' objective.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Each scenario objective of the study takes its protection and the PE and RR texts
            ' through EscenarioObjetivoEstudio. Its controls are the EstudioEscenarioAmenazaControl
            ' rows of the objective's threats (EstudioAmenazaObjetivo) in its study scenario. The
            ' effectiveness text comes from EfectividadControl via c.idEfectividadControl, and in
            ' this query ec is EfectividadControl. DISTINCT collapses the repeats the threat joins
            ' cause.
            Dim sql As String = "SELECT DISTINCT e.idEscenario, e.descripcionEscenario," & _
                                "oc.idObjetivo, oc.descripcionObjetivo," & _
                                vbTab & "perr.valorProteccion,dpe.texto AS proteccionExistente,perr.valorProteccion AS valorProteccionResidual,drr.texto AS " & _
                                vbTab & "riesgoResidual,c.idControl,c.descripcionControl,dcc.texto AS TextoClase,dtc.texto AS TextoTipo," & _
                                vbTab & "dme.texto AS TextoEfectividad" & _
                                vbTab & "FROM Escenario e, EstudioEscenario ee, EscenarioObjetivoEstudio eoe, EscenarioObjetivo eo," & _
                                vbTab & "ObjetivoControl oc, ProtExistenteRiesgoResidualEmpresa perre,ProtExistenteRiesgoResidual perr," & _
                                vbTab & "DescripcionModificada dpe,DescripcionModificada drr, EstudioAmenazaObjetivo eao," & _
                                vbTab & "EstudioAmenazaEscenario eae,EstudioEscenarioAmenazaControl eeac, Control c,ClaseControl cc," & _
                                vbTab & "DescripcionModificada dcc,TipoControl tc,DescripcionModificada dtc, EfectividadControl ec, " & _
                                vbTab & "DescripcionModificada dme" & _
                                vbTab & "WHERE ee.idEstudio = @idEstudio" & _
                                vbTab & "AND ee.idEscenario = e.idEscenario" & _
                                vbTab & "AND ee.idEstudioEscenario = eoe.idEstudioEscenario" & _
                                vbTab & "AND eoe.idEscenarioObjetivo = eo.idEscenarioObjetivo" & _
                                vbTab & "AND e.idEscenario = eo.idEscenario" & _
                                vbTab & "AND eo.idObjetivo = oc.idObjetivo" & _
                                vbTab & "AND eoe.idProteccionEmpresa=perre.idProteccionEmpresa" & _
                                vbTab & "AND perre.idProteccion=perr.idProteccion" & _
                                vbTab & "AND perre.idDescripcionPE=dpe.idDescripcion" & _
                                vbTab & "AND perre.idDescripcionRR=drr.idDescripcion" & _
                                vbTab & "AND eao.idEscenarioObjetivoEstudio=eoe.idEscenarioObjetivoEstudio" & _
                                vbTab & "AND eao.idEstudioAmenazaEscenario=eae.idEstudioAmenazaEscenario" & _
                                vbTab & "AND eae.idEstudioEscenario= ee.idEstudioEscenario" & _
                                vbTab & "AND eae.idEstudioAmenazaEscenario=eeac.idEstudioAmenazaEscenario" & _
                                vbTab & "AND eeac.idControl=c.idControl" & _
                                vbTab & "AND cc.idClase = c.idClase" & vbTab & vbTab & _
                                "AND dcc.idDescripcion = cc.idDescripcion" & vbTab & vbTab & _
                                "AND tc.idTipo = c.idTipo" & vbTab & vbTab & _
                                "AND dtc.idDescripcion = tc.idDescripcion" & _
                                vbTab & "AND c.idEfectividadControl= ec.idEfectividadControl" & _
                                vbTab & "AND ec.idDescripcion= dme.idDescripcion" & _
                                vbTab & "ORDER BY  e.idEscenario, oc.idObjetivo, c.idControl" & _
                                vbTab
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene la lista de escenarios y áreas con sus valores de proteccionExistente y riesgoResidual.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de escenarios y áreas con valores de proteccionExistente y riesgoResidual.</returns>
        Public Function ReporteResumenPEyRRAreasAgrupadasPorEscenarios(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRAreasAgrupadasPorEscenarios
            ' Lists each scenario and area link of the study with its protection value and its PE
            ' and RR description texts, sorted by scenario then area.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' One row is produced per EscenarioArea link. ea.idEstudio = ee.idEstudio keeps the
            ' area's study row in the same study as the scenario's, so an area of another study
            ' never pairs with this study's scenario. The protection row is the one named by
            ' escar.idProteccionEmpresa. No DISTINCT or aggregate is applied.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, ao.idArea, ao.nombreArea,perr.valorProteccion," & _
                                vbTab & "dpe.texto AS proteccionExistente,perr.valorProteccion AS valorProteccionResidual,drr.texto AS riesgoResidual" & _
                                vbTab & "FROM Escenario e, EstudioEscenario ee, AreaOrganizacional ao, EstudioArea ea," & _
                                vbTab & "EscenarioArea escar,ProtExistenteRiesgoResidualEmpresa perre,ProtExistenteRiesgoResidual perr," & _
                                vbTab & "DescripcionModificada dpe,DescripcionModificada drr" & _
                                vbTab & "WHERE ee.idEstudio = @idEstudio" & _
                                vbTab & "AND ee.idEscenario = e.idEscenario" & _
                                vbTab & "AND ee.idEstudioEscenario=escar.idEstudioEscenario" & _
                                vbTab & "AND escar.idEstudioArea= ea.idEstudioArea" & _
                                vbTab & "AND ea.idEstudio= ee.idEstudio" & _
                                vbTab & "AND ea.idArea=ao.idArea" & _
                                vbTab & "AND escar.idProteccionEmpresa=perre.idProteccionEmpresa" & _
                                vbTab & "AND perre.idProteccion=perr.idProteccion" & _
                                vbTab & "AND perre.idDescripcionPE=dpe.idDescripcion" & _
                                vbTab & "AND perre.idDescripcionRR=drr.idDescripcion" & _
                                vbTab & "ORDER BY e.idEscenario, ao.idArea"
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene la lista de escenarios y áreas por cada amenaza aplicada con valores de proteccionExistente y riesgoResidual.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de escenarios y áreas con valores de proteccionExistente y riesgoResidual.</returns>
        Public Function ReporteResumenPEyRRAreasAgrupadasPorEscenariosDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRAreasAgrupadasPorEscenariosDetalle
            ' Extends the area and scenario summary with a threat level, sorted by scenario, area
            ' and threat.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' The protection here comes from the threat-scenario pairing
            ' (eae.idProteccionEmpresa), not from EscenarioArea. A threat appears under an area
            ' only when it is selected in the study (eam.seleccion = 1) and linked to that area
            ' through EstudioAmenazaArea. It appears under a scenario only when
            ' EstudioAmenazaEscenario pairs it with that scenario.
            Dim sql As String = "SELECT e.idescenario, e.descripcionEscenario, ao.idArea,ao.nombreArea," & _
                                vbTab & "a.idAmenaza, a.descripcionAmenaza,perr.valorProteccion,dpe.texto AS proteccionExistente," & _
                                vbTab & "perr.valorProteccion AS valorProteccionResidual,drr.texto AS riesgoResidual " & _
                                vbTab & "FROM Escenario e, EstudioEscenario ee, AreaOrganizacional ao, EstudioArea ea," & _
                                vbTab & "EstudioAmenazaEscenario eae,EstudioAmenaza eam,Amenaza a, EstudioAmenazaArea eaa," & _
                                vbTab & "ProtExistenteRiesgoResidualEmpresa perre,ProtExistenteRiesgoResidual perr," & _
                                vbTab & "DescripcionModificada dpe,DescripcionModificada drr" & _
                                vbTab & "WHERE ee.idEstudio = @idEstudio" & _
                                vbTab & "AND ee.idEscenario = e.idEscenario" & _
                                vbTab & "AND ea.idEstudio= ee.idEstudio" & _
                                vbTab & "AND ea.idArea = ao.idArea" & _
                                vbTab & "AND ee.idEstudioEscenario = eae.idEstudioEscenario" & _
                                vbTab & "AND eae.idEstudioAmenaza = eam.idEstudioAmenaza" & _
                                vbTab & "AND eam.idestudio= ea.idEstudio" & _
                                vbTab & "AND eam.seleccion= 1" & _
                                vbTab & "AND eam.idAmenaza= a.idAmenaza" & _
                                vbTab & "AND eam.idEstudioAmenaza= eaa.idEstudioAmenaza" & _
                                vbTab & "AND eaa.idEstudioArea= ea.idEstudioArea" & _
                                vbTab & "AND eae.idProteccionEmpresa=perre.idProteccionEmpresa" & _
                                vbTab & "AND perre.idProteccion=perr.idProteccion" & _
                                vbTab & "AND perre.idDescripcionPE=dpe.idDescripcion" & _
                                vbTab & "AND perre.idDescripcionRR=drr.idDescripcion" & _
                                vbTab & "ORDER BY e.idEscenario, ao.idArea,a.idAmenaza "
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function

        ''' <summary>
        ''' Obtiene el valor de proteccion de un escenario
        ''' </summary>
        ''' <param name="idEstudio">Id del estudio</param>
        ''' <param name="idEscenario">Id del escenario</param>
        ''' <returns>valor de proteccion</returns>
        Public Function ObtenerValorProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccion
            ' Returns the rounded average protection of one scenario in one study. The average is
            ' taken over the EscenarioArea links that
            ' ReporteResumenPEyRRAreasAgrupadasPorEscenarios lists for that scenario.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' valorProteccion is converted to float before AVG so the mean keeps its fraction, and
            ' ROUND(..., 0) then makes it whole. For example, areas at 2, 3 and 3 average 2.667,
            ' which rounds to 3. Both GROUP BY keys are fixed by parameters, so at most one row
            ' comes back.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,valorProteccion)),0) AS proteccionExistente" & _
                                " FROM" & _
                                " Escenario e, EstudioEscenario ee, EstudioArea ea, EscenarioArea escar,ProtExistenteRiesgoResidualEmpresa perre," & _
                                "ProtExistenteRiesgoResidual perr" & _
                                " WHERE(ee.idEstudio = @idEstudio)" & _
                                " AND ee.idEscenario = e.idEscenario AND e.idEscenario = @idEscenario" & _
                                " AND ee.idEstudioEscenario=escar.idEstudioEscenario" & _
                                " AND escar.idEstudioArea= ea.idEstudioArea" & _
                                " AND ea.idEstudio= ee.idEstudio" & _
                                " AND escar.idProteccionEmpresa=perre.idProteccionEmpresa AND perre.idProteccion=perr.idProteccion" & _
                                " GROUP BY ee.idEstudio,e.idEscenario"
            Dim reportes As New System.Data.DataSet
            ' Two elements, for @idEstudio and @idEscenario.
            Dim parameters(1) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEscenario", idEscenario)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            ' When the study has no EscenarioArea link for the scenario, GROUP BY yields no row
            ' and Rows(0) raises an exception, so callers must pass a scenario with at least one
            ' link. Otherwise the rounded float, such as 3.0, converts to the Integer 3.
            Return CType(reportes.Tables(0).Rows(0).Item(0), Integer)
        End Function

        ''' <summary>
        ''' Obtiene el valor de proteccion de un escenario y area
        ''' </summary>
        ''' <param name="idEstudio">Id del estudio</param>
        ''' <param name="idEscenario">Id del escenario</param>
        ''' <param name="IdArea">Id del area</param>
        ''' <returns>valor de proteccion</returns>
        Public Function ObtenerValorProteccion(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal IdArea As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccion
            ' Returns the rounded average protection for one scenario and area of a study. The
            ' average is taken over the same threat-level rows that
            ' ReporteResumenPEyRRAreasAgrupadasPorEscenariosDetalle lists for that scenario and
            ' area.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Only threat-scenario pairings (eae) of threats that are selected in the study and
            ' linked to the area through EstudioAmenazaArea count toward the average. For example,
            ' two such threats with protection 1 and 2 give an AVG of 1.5, which ROUND turns into
            ' 2.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,valorProteccion)),0) AS proteccionExistente" & _
                                " FROM" & _
                                " Escenario e, EstudioEscenario ee, EstudioArea ea, EstudioAmenazaEscenario eae,EstudioAmenaza eam, EstudioAmenazaArea eaa, " & _
                                "ProtExistenteRiesgoResidualEmpresa perre,ProtExistenteRiesgoResidual perr" & _
                                " WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND" & _
                                " ee.idEscenario = e.idEscenario AND ea.idEstudio= ee.idEstudio AND ea.idArea = @idArea AND" & _
                                " ee.idEstudioEscenario = eae.idEstudioEscenario AND eae.idEstudioAmenaza = eam.idEstudioAmenaza AND eam.idestudio= ea.idEstudio AND" & _
                                " eam.seleccion= 1 AND eam.idEstudioAmenaza= eaa.idEstudioAmenaza AND eaa.idEstudioArea= ea.idEstudioArea AND" & _
                                " eae.idProteccionEmpresa=perre.idProteccionEmpresa AND perre.idProteccion=perr.idProteccion" & _
                                " GROUP BY ee.idEstudio,ee.idEscenario,ea.idArea"
            Dim reportes As New System.Data.DataSet
            ' Upper bound 2 gives three elements, one per placeholder.
            Dim parameters(2) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEscenario", idEscenario)
            parameters(2) = New Com.Alvozo.AccesoDatos.CmdParameter("@idArea", IdArea)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            ' As in the two-argument overload, when no selected threat links the area and
            ' scenario, no group row exists and Rows(0) raises an exception.
            Return CType(reportes.Tables(0).Rows(0).Item(0), Integer)
        End Function

        ''' <summary>
        ''' Obtiene el valor de proteccionExistente (pe) para la combinación 
        ''' de estudio y categoría de riesgo
        ''' </summary>
        ''' <param name="idEstudio">Id del estudio</param>
        ''' <param name="idCategoriaRiesgo">Id de la categoría de riesgo</param>
        ''' <returns>Valor de riesgos protección existente</returns>
        Public Function ObtenerValorProteccionCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) _
        As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgo

            ' Returns the rounded average protection of the threat-scenario pairings of every
            ' scenario that EscenarioCategoria ties to the study row of the given category.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Here ec is EstudioCategoria and pe and pee are the protection tables. With no GROUP
            ' BY, the aggregate always returns exactly one row, and its value is NULL when no row
            ' matches.
            Dim sql As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) AS descripcionPE " & _
                                "FROM EstudioCategoria ec, CategoriaRiesgo cr, EstudioEscenario ee, Escenario e, " & _
                                "EstudioAmenazaEscenario eae, EscenarioCategoria esc, " & _
                                "ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee " & _
                                "WHERE ec.idEstudio = @idEstudio AND " & _
                                "ec.idCategoriaRiesgo = @idCategoriaRiesgo AND " & _
                                "ec.idEstudio = ee.idEstudio AND " & _
                                "ee.idEstudioEscenario = eae.idEstudioEscenario AND " & _
                                "eae.idProteccionEmpresa = pee.idProteccionEmpresa AND " & _
                                "pee.idProteccion = pe.idProteccion AND " & _
                                "pee.idEmpresa = cr.idEmpresa AND " & _
                                "ee.idEscenario = e.idEscenario AND " & _
                                "esc.idEstudioEscenario = ee.idEstudioEscenario AND " & _
                                "esc.idEstudioCategoria = ec.idEstudioCategoria"

            Dim reportes As New System.Data.DataSet
            Dim parameters(1) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            ' The Object cell converts to Integer on return, so 3.0 gives 3. A NULL average
            ' arrives as DBNull, and that conversion throws, so callers need at least one matching
            ' protection row.
            Return reportes.Tables(0).Rows(0).Item(0)
        End Function

        ''' <summary>
        ''' Obtiene la lista de escenarios agrupados por categorías de riesgo con sus valores de proteccionExistente y riesgoResidual.
        ''' </summary>
        ''' <param name="IdEstudio">Id del estudio.</param>
        ''' <returns>Lista de escenarios y categorías de riesgo con valores de proteccionExistente y riesgoResidual.</returns>
        Public Function ReporteResumenPEyRREscenariosAgrupadosPorCategorias(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRREscenariosAgrupadosPorCategorias
            ' Returns one row per risk category and scenario of the study, each with the rounded
            ' average protection of that scenario's threat pairings.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' pee.idEmpresa = cr.idEmpresa keeps protection rows to the company of the category.
            ' The dpe and drr joins select no column; they only require that the PE and RR
            ' descriptions named by the protection row exist. No ORDER BY is given, so row order
            ' is left to the database.
            Dim sql As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, e.idEscenario, e.descripcionEscenario, " & _
                                "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as proteccionExistente, " & _
                                "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as riesgoResidual " & _
                                "FROM EstudioCategoria ec, CategoriaRiesgo cr, EstudioEscenario ee, Escenario e, " & _
                                "EstudioAmenazaEscenario eae, EscenarioCategoria esc, " & _
                                "ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, " & _
                                "DescripcionModificada drr, DescripcionModificada dpe " & _
                                "WHERE ec.idEstudio = @idEstudio AND " & _
                                "ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND " & _
                                "ec.idEstudio = ee.idEstudio AND " & _
                                "ee.idEstudioEscenario = eae.idEstudioEscenario AND " & _
                                "eae.idProteccionEmpresa = pee.idProteccionEmpresa AND " & _
                                "pee.idProteccion = pe.idProteccion AND " & _
                                "pee.idDescripcionRR = drr.idDescripcion AND " & _
                                "pee.idDescripcionPE = dpe.idDescripcion AND " & _
                                "pee.idEmpresa = cr.idEmpresa AND " & _
                                "ee.idEscenario = e.idEscenario AND " & _
                                "esc.idEstudioEscenario = ee.idEstudioEscenario AND " & _
                                "esc.idEstudioCategoria = ec.idEstudioCategoria " & _
                                "GROUP BY cr.idCategoriaRiesgo, cr.descripcionCategoria, e.idEscenario, e.descripcionEscenario"
            Dim reportes As New System.Data.DataSet
            Dim parameters(0) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            Return reportes
        End Function


        ''' <summary>
        ''' Obtiene el valor de proteccion de un escenario y categoria riesgo
        ''' </summary>
        ''' <param name="idEstudio">Id del estudio</param>
        ''' <param name="idEscenario">Id del escenario</param>
        ''' <param name="IdCategoriaRiesgo">Id de la categoria riesgo</param>
        ''' <returns>valor de proteccion</returns>
        Public Function ObtenerValorProteccionCategoriaRiesgo(ByVal idEstudio As Integer, _
        ByVal idEscenario As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgo
            ' Returns the rounded average protection of the study threats that belong to one risk
            ' category and reach one scenario through that scenario's study categories.
            Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' Here ec is EscenarioCategoria and ect is EstudioCategoria. The protection comes from
            ' the study threat (ea.idProteccionEmpresa), not from the threat-scenario pairing used
            ' by the two-argument overload. The scenario reaches its study categories through
            ' EscenarioCategoria, and those reach threats through RiesgoAmenazaEstudio and
            ' RiesgoAmenaza, filtered to @idCategoriaRiesgo. The threat's row in the same study
            ' then supplies the protection, held to that row's company by pee.idEmpresa =
            ' ea.idEmpresa.
            Dim sql As String = _
                                "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) AS descripcionPE " & _
                                "FROM EstudioEscenario ee, Escenario e, EscenarioCategoria ec, EstudioCategoria ect, " & _
                                "EstudioAmenaza ea,  ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, " & _
                                " RiesgoAmenazaEstudio rae," & vbTab & "RiesgoAmenaza ra, Amenaza a,  CategoriaRiesgo cr " & _
                                "WHERE ee.idEstudio = @idEstudio AND " & _
                                "ee.idEscenario = @idEscenario AND " & _
                                "ee.idEstudioEscenario = ec.idEstudioEscenario AND " & _
                                "ec.idEstudioCategoria = ect.idEstudioCategoria AND " & _
                                "ect.idEstudioCategoria = rae.idEstudioCategoria AND " & _
                                "rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND " & _
                                "ra.idAmenaza = a.idAmenaza AND " & _
                                "a.idAmenaza = ea.idAmenaza AND " & _
                                "ra.idCategoriaRiesgo = cr.idCategoriaRiesgo AND " & _
                                "ra.idCategoriaRiesgo = @idCategoriaRiesgo AND " & _
                                "ee.idEstudio = ea.idEstudio AND " & _
                                "ea.idProteccionEmpresa = pee.idProteccionEmpresa AND " & _
                                "pe.idProteccion = pee.idProteccion " & _
                                "AND pee.idEmpresa = ea.idEmpresa "

            Dim reportes As New System.Data.DataSet
            ' Three elements, for the study, scenario and category placeholders.
            Dim parameters(2) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEscenario", idEscenario)
            parameters(2) = New Com.Alvozo.AccesoDatos.CmdParameter("@idCategoriaRiesgo", IdCategoriaRiesgo)
            db.ExecuteQuery(reportes, sql, CommandType.Text, parameters)
            ' There is no GROUP BY, so one row always returns. An average of NULL when nothing
            ' matches cannot convert to Integer and throws, while a value such as 2.0 returns 2.
            Return reportes.Tables(0).Rows(0).Item(0)
        End Function

#End Region
    End Class
End Namespace
