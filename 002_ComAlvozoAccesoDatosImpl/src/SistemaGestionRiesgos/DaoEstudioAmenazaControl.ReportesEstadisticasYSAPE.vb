' Reads risk-study reports and lookups from the database through an IDataBase fetched from the
' service locator. Each method builds a fixed parameterised SQL text, fills a new DataSet with
' ExecuteQuery, and returns the DataSet, its first table or one scalar value. The two scalar
' methods average protection values over the chain that links areas, categories and threats, and
' return 0 when nothing matches. The SAPE reports pair each selected threat's inherent risk with
' its existing protection, then look up the residual risk keyed by those two values. Optional
' string filters are sent as DBNull so that ISNULL in the SQL turns the filter off, and the
' methods keep no state between calls.
Namespace SistemaGestionRiesgos
Partial Public Class DaoEstudioAmenazaControl
    Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl

    ''' <summary>
    ''' Averages the protection value of every threat linked to the given area in the study. The
    ''' path runs from study category to area category, study area, threat-area link and study
    ''' threat, and then to the company protection row whose company equals the area's company. A
    ''' threat counts only when its risk-threat link belongs to one of the study's categories.
    ''' </summary>
    Public Function ObtenerValorProteccionAreaCategoria(ByVal idEstudio As Integer, ByVal idArea As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionAreaCategoria
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' CONVERT to float stops AVG from averaging integers. Values 2 and 3 give 2.5, which ROUND
        ' to 0 decimals turns into 3, where an integer AVG would give 2. The tables are
        ' comma-joined, so each combination that passes the WHERE clause is a separate row. A
        ' threat reached through several categories therefore counts once per path and weighs more
        ' in the average.
        script = "SELECT	ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioCategoria ec, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, " & _
            "EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, " & _
            "ProtExistenteRiesgoResidualEmpresa pee, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra " & _
            "WHERE ec.idEstudio = @idEstudio " & _
            "AND eao.idArea = @idArea " & _
            "AND eao.idArea = ao.idArea " & _
            "AND ec.idEstudioCategoria = ac.idEstudioCategoria " & _
            "AND ac.idEstudioArea = eao.idEstudioArea " & _
            "AND eaa.idEstudioArea = eao.idEstudioArea " & _
            "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
            "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & _
            "AND pee.idProteccion = pe.idProteccion " & _
            "AND pee.idEmpresa = ao.idEmpresa " & _
            "AND rae.idEstudioCategoria = ec.idEstudioCategoria " & _
            "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
            "AND ra.idAmenaza = ea.idAmenaza"

        ' An aggregate without GROUP BY always returns exactly one row, holding NULL when no rows
        ' match, so Rows(0) exists even for an unknown study or area.
        Dim ds As New DataSet
        ' The array bound is the last index, so CmdParameter(1) gives two slots, one for each
        ' named parameter in the script.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(1) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        params(1) = New AccesoDatos.CmdParameter("@idArea", idArea)

        ' ExecuteQuery fills ds with the result of the text command, and only its first table is
        ' read below.
        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Dim valor As Object = ds.Tables(0).Rows(0)(0)
        ' NULL from AVG over no matching rows is reported as 0, so an empty area gives the same
        ' result as a real zero average.
        If IsDBNull(valor) Then Return 0
        ' The float is converted to Integer on return. ROUND has already removed the decimals, so
        ' 3.0 becomes 3.
        Return valor
    End Function
    ''' <summary>
    ''' Returns one row per area and risk category of the study, ordered by area then category. Each
    ''' row carries the rounded average protection value. The join chain is the same as in the area
    ''' lookup, but it also requires the PE and RR description rows of the company protection
    ''' record. Records missing either description drop out, so these averages can differ from the
    ''' scalar lookups.
    ''' </summary>
    Public Function ReporteResumenPEyRRCategoriasAgrupadosPorAreas(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRCategoriasAgrupadosPorAreas
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' Grouping on the area and category ids and their names gives one row per area and
        ' category pair. The averages use the same float conversion and rounding as the scalar
        ' lookups, so values 1, 2 and 4 give 2.33 and then 2.
        script = "SELECT " & _
                        "ao.idArea, " & _
                        "ao.nombreArea, " & _
                        "cr.idCategoriaRiesgo, " & _
                        "cr.descripcionCategoria," & _
                        "	 ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE, " & _
                        "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionRR " & _
                            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  " & _
                            "DescripcionModificada drr, DescripcionModificada dpe, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra " & _
                            "WHERE ec.idEstudio = @idEstudio " & _
                            "AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo " & _
                            "AND ec.idEstudioCategoria = ac.idEstudioCategoria " & _
                            "AND ac.idEstudioArea = eao.idEstudioArea " & _
                            "AND eao.idArea = ao.idArea " & _
                            "AND eaa.idEstudioArea = eao.idEstudioArea " & _
                            "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                            "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & _
                            "AND pee.idProteccion = pe.idProteccion " & _
                            "AND pee.idEmpresa = ao.idEmpresa " & _
                            "AND pee.idDescripcionRR = drr.idDescripcion " & _
                            "AND pee.idDescripcionPE = dpe.idDescripcion " & _
                            "AND rae.idEstudioCategoria = ec.idEstudioCategoria " & _
                            "AND ac.idEstudioCategoria = rae.idEstudioCategoria " & _
                            "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
                            "AND ra.idAmenaza = ea.idAmenaza " & _
                        "GROUP BY ao.idArea, ao.nombreArea, cr.idCategoriaRiesgo, cr.descripcionCategoria " & _
                        "ORDER BY ao.idArea, cr.idCategoriaRiesgo  "

        Dim ds As New DataSet
        ' Only @idEstudio is used, so the array bound is 0 and there is one slot.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(0) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        ' The whole DataSet is returned, with the report in its first table.
        Return ds
    End Function
    ''' <summary>
    ''' Gives the same average as ObtenerValorProteccionAreaCategoria, further limited by
    ''' ec.idCategoriaRiesgo to one area and category pair. For example, study 5, area 2 and
    ''' category 7 reads only the threats tied to category 7 within area 2.
    ''' </summary>
    Public Function ObtenerValorProteccionCategoriaRiesgoArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal IdCategoriaRiesgo As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgoArea
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        script = "SELECT	ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioCategoria ec, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, " & _
            "EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, " & _
            "ProtExistenteRiesgoResidualEmpresa pee, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra " & _
            "WHERE ec.idEstudio = @idEstudio " & _
            "AND eao.idArea = @idArea " & _
            "AND eao.idArea = ao.idArea " & _
            "AND ec.idEstudioCategoria = ac.idEstudioCategoria " & _
            "AND ec.idCategoriaRiesgo = @idCategoriaRiesgo " & _
            "AND ac.idEstudioArea = eao.idEstudioArea " & _
            "AND eaa.idEstudioArea = eao.idEstudioArea " & _
            "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
            "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & _
            "AND pee.idProteccion = pe.idProteccion " & _
            "AND pee.idEmpresa = ao.idEmpresa " & _
            "AND rae.idEstudioCategoria = ec.idEstudioCategoria " & _
            "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
            "AND ra.idAmenaza = ea.idAmenaza "

        Dim ds As New DataSet
        ' Three slots, one each for @idEstudio, @idArea and @idCategoriaRiesgo. The names must
        ' match the placeholders in the script exactly.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(2) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", idEstudio)
        params(1) = New AccesoDatos.CmdParameter("@idArea", idArea)
        params(2) = New AccesoDatos.CmdParameter("@idCategoriaRiesgo", IdCategoriaRiesgo)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        ' As in the area lookup, the ungrouped aggregate yields one row, and its NULL average
        ' becomes 0.
        Dim valor As Object = ds.Tables(0).Rows(0)(0)
        If IsDBNull(valor) Then Return 0
        Return valor
    End Function
    ''' <summary>
    ''' Detail version of the summary report. It returns one row per area, category and threat with
    ''' no aggregation and shows each protection value next to its PE and RR description texts. It
    ''' adds Amenaza and requires the risk-threat link's category to equal the row's category, so a
    ''' threat is listed only under the categories it is tied to.
    ''' </summary>
    Public Function ReporteResumenPEyRRCategoriasAgrupadosPorAreasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRCategoriasAgrupadosPorAreasDetalle
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        script = "SELECT " & _
                        "ao.idArea, " & _
                        "ao.nombreArea, " & _
                        "cr.idCategoriaRiesgo, " & _
                        "cr.descripcionCategoria, " & _
                        "a.idAmenaza, " & _
                        "a.descripcionAmenaza, " & _
                        "(CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + dpe.texto) as descripcionPE, " & _
                        "(CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + drr.texto) as descripcionRR " & _
                            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  " & _
                            "DescripcionModificada drr, DescripcionModificada dpe, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, Amenaza a " & _
                            "WHERE ec.idEstudio = @idEstudio " & _
                            "AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo " & _
                            "AND ec.idEstudioCategoria = ac.idEstudioCategoria " & _
                            "AND ac.idEstudioArea = eao.idEstudioArea " & _
                            "AND eao.idArea = ao.idArea " & _
                            "AND eaa.idEstudioArea = eao.idEstudioArea " & _
                            "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                            "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa " & _
                            "AND pee.idProteccion = pe.idProteccion " & _
                            "AND pee.idEmpresa = ao.idEmpresa " & _
                            "AND pee.idDescripcionRR = drr.idDescripcion " & _
                            "AND pee.idDescripcionPE = dpe.idDescripcion " & _
                            "AND rae.idEstudioCategoria = ec.idEstudioCategoria " & _
                            "AND ac.idEstudioCategoria = rae.idEstudioCategoria " & _
                            "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
                            "AND ra.idAmenaza = ea.idAmenaza " & _
                            "AND ra.idAmenaza = a.idAmenaza " & _
                            "AND ra.idCategoriaRiesgo = cr.idCategoriaRiesgo " & _
                        "ORDER BY ao.idArea, cr.idCategoriaRiesgo  "

        Dim ds As New DataSet
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(0) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
    ''' <summary>
    ''' Counts the controls assigned to the study, grouped by the description text of each control's
    ''' class. Classes whose texts are equal merge into one row, and controls without a class or a
    ''' description drop out of the joins.
    ''' </summary>
    Public Function ReporteEstadisticaConstrolesPorClaseEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteEstadisticaConstrolesPorClaseEstudio
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' Porcentaje is a constant in the SQL text and holds the same value in every row.
        script = "SELECT dm.texto as Clase, COUNT(c.idControl) as Cantidad, 0.1 as Porcentaje " & _
                            " FROM EstudioControl ec, Control c, ClaseControl cc, DescripcionModificada dm WHERE ec.idEstudio = @idEstudio " & _
                            "AND ec.idControl = c.idControl AND c.idClase = cc.idClase AND cc.idDescripcion = dm.idDescripcion " & _
                            "GROUP BY dm.texto "

        Dim ds As New DataSet
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(0) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
    ''' <summary>
    ''' Works like the class count but groups by the description text of each control's type. Types
    ''' with equal texts merge, and controls whose type has no description row are left out.
    ''' </summary>
    Public Function ReporteEstadisticaConstrolesPorTipoEstudio(ByVal IdEstudio As Integer) As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteEstadisticaConstrolesPorTipoEstudio
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        script = "SELECT dm.texto as TipoControl, COUNT(c.idControl) as Cantidad, 0.0 as Porcentaje" & _
                            " FROM EstudioControl ec, Control c, TipoControl tc, DescripcionModificada dm " & _
                            " WHERE ec.idEstudio = @idEstudio " & _
                            "AND ec.idControl = c.idControl AND c.idTipo = tc.idTipo AND tc.idDescripcion = dm.idDescripcion " & _
                            "GROUP BY dm.texto "

        Dim ds As New DataSet
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(0) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
    ''' <summary>
    ''' Returns the ids of the selected threats in the study whose scenario matches and whose
    ''' inherent risk value and protection value equal the two given numbers. It reuses the join
    ''' chain of the scenario SAPE report, so a threat appears only if a residual-risk row exists
    ''' for its pair of values.
    ''' </summary>
    Public Function ConsultaAmenazasPorEscenarioRiesgoProteccion(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEscenario As Integer, ByVal IdEstudio As Integer) As System.Data.DataTable Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultaAmenazasPorEscenarioRiesgoProteccion
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' Protection comes from the threat-scenario link through eae.idProteccionEmpresa, and
        ' inherent risk comes from the study threat. The inherent-risk description is the
        ' company's own, through rie.idEmpresa = ea.idEmpresa. The RiesgoResidual join works as a
        ' lookup on the pair of inherent value and protection value: inherent 4 with protection 2
        ' needs a row holding 4 and 2, or the threat drops out.
        script = "   SELECT a.idAmenaza  " & _
                 " FROM EstudioAmenazaEscenario eae  " & _
                 " INNER JOIN  EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario  " & _
                 " INNER JOIN  Escenario e ON ee.idEscenario = e.idEscenario  " & _
                 " INNER JOIN EstudioAmenaza ea  ON eae.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                 "                                 AND ea.seleccion = 1  " & _
                 " INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
                 " INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo  " & _
                 " INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo " & _
                 "                                        AND rie.idEmpresa = ea.idEmpresa  " & _
                 " INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion  " & _
                 " INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel  " & _
                 " INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON eae.idProteccionEmpresa = perrEmp.idProteccionEmpresa  " & _
                 " INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion  " & _
                 " INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion  " & _
                 " INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel  " & _
                 " INNER JOIN dbo.RiesgoResidual ON " & _
                 "RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente  " & _
                 "                              AND RiesgoResidual.valorproteccion=perr.valorproteccion  " & _
                 " INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
                 " INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                 " WHERE ee.idEstudio = @idEstudio  " & _
                 " AND e.idEscenario = ISNULL(@idEscenario,e.idEscenario)  " & _
                 " AND ri.valorRiesgoInherente = @valorRiesgoInherente  " & _
                 " AND perr.valorProteccion = @ProteccionExistente  " & _
                 " ORDER BY e.idEscenario,a.idAmenaza "

        Dim ds As New DataSet
        ' Four slots. RiesgoAntesControles goes to @valorRiesgoInherente and ProteccionExistente
        ' to @ProteccionExistente.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(3) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
        ' idEscenario is an Integer here and is never DBNull, so the ISNULL fallback in the script
        ' is never used and the scenario filter always applies.
        params(1) = New AccesoDatos.CmdParameter("@idEscenario", idEscenario)
        params(2) = New AccesoDatos.CmdParameter("@valorRiesgoInherente", RiesgoAntesControles)
        params(3) = New AccesoDatos.CmdParameter("@ProteccionExistente", ProteccionExistente)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        ' Only the first result table is returned, with one idAmenaza column ordered by scenario
        ' and then threat.
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Lists every selected threat of the study by scenario, with its inherent risk, its existing
    ''' protection and the residual risk found for that pair. Each value appears as a raw number, as
    ''' a 'value - text' label and as plain text. Colours come from the inherent-risk level and the
    ''' residual level, and opinion is an empty column.
    ''' </summary>
    Public Function ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(ByVal IdEstudio As Integer, Optional ByVal idEscenario As String = "") As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' nr is joined but none of its columns are selected, so it only removes protection rows
        ' that have no matching level. The residual value is converted to VARCHAR in both of its
        ' columns, so callers receive text there, not a number.
        script = "   SELECT ee.idEstudioEscenario, e.idEscenario, e.descripcionEscenario,  " & _
                 "        a.idAmenaza, a.descripcionAmenaza,  " & _
                 "        ri.valorRiesgoInherente,  " & _
                 "        perr.valorProteccion,  " & _
                 "       (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,  " & _
                 "       (CONVERT(VARCHAR, perr.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,  " & _
                 "       dri.texto as TextoriesgoInherente, dpe.texto as textoProteccionExistente,  " & _
                 "        nr1.colorNivel as colorNivel  , CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual, '' as opinion ,  " & _
                 "       (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual ,  " & _
                 "       descripcionModificada.texto as textoRiesgoResidual ,nivelriesgo.colorNivel AS colorNivelRR  " & _
                 " FROM EstudioAmenazaEscenario eae  " & _
                 " INNER JOIN  EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario  " & _
                 " INNER JOIN  Escenario e ON ee.idEscenario = e.idEscenario  " & _
                 " INNER JOIN EstudioAmenaza ea  ON eae.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                 "                                 AND ea.seleccion = 1  " & _
                 " INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
                 " INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo  " & _
                 " INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo " & _
                 "                                        AND rie.idEmpresa = ea.idEmpresa  " & _
                 " INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion  " & _
                 " INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel  " & _
                 " INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON eae.idProteccionEmpresa = perrEmp.idProteccionEmpresa  " & _
                 " INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion  " & _
                 " INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion  " & _
                 " INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel  " & _
                 " INNER JOIN dbo.RiesgoResidual ON " & _
                 "RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente  " & _
                 "                              AND RiesgoResidual.valorproteccion=perr.valorproteccion  " & _
                 " INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
                 " INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                 " WHERE ee.idEstudio = @idEstudio  " & _
                 " AND e.idEscenario = ISNULL(@idEscenario,e.idEscenario)  " & _
                 " ORDER BY e.idEscenario,a.idAmenaza "

        Dim ds As New DataSet
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(1) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
        ' An empty idEscenario is sent as DBNull, so ISNULL(@idEscenario, e.idEscenario) compares
        ' the column with itself and every scenario passes. Any other string is sent as given and
        ' must hold a scenario id for rows to match.
        If idEscenario = "" Then
            params(1) = New AccesoDatos.CmdParameter("@idEscenario", DBNull.Value)
        Else
            params(1) = New AccesoDatos.CmdParameter("@idEscenario", idEscenario)
        End If

        ' ExecuteQuery fills ds, and the caller receives the whole DataSet with the report in its
        ' first table.
        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
    ''' <summary>
    ''' Returns the ids of the selected threats in one study area whose inherent risk value and
    ''' protection value equal the given pair. Protection comes from the study threat itself, and
    ''' inherent risk is reached through rie.idRiesgoInherenteEmpresa. RiesgoResidual is not joined,
    ''' so no residual-risk row is needed for a threat to appear.
    ''' </summary>
    Public Function ConsultaAmenazasPorAreaRiesgoProteccion(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal IdEstudioArea As Integer) As System.Data.DataTable Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ConsultaAmenazasPorAreaRiesgoProteccion
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' The pieces are joined with + and all of them are strings, so this is plain
        ' concatenation. The last piece relies on implicit line continuation after the operator.
        script = "SELECT a.idAmenaza FROM Amenaza a, EstudioAmenaza ea, EstudioAmenazaArea eaa, EstudioArea eao, RiesgoInherenteEmpresa rie,RiesgoInherente ri, " + _
"ProtExistenteRiesgoResidualEmpresa pe,ProtExistenteRiesgoResidual p " + _
"WHERE eao.idEstudioArea = @idEstudioArea " + _
"AND eaa.idEstudioArea = eao.idEstudioArea " + _
"AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " + _
"AND ea.idAmenaza = a.idAmenaza " + _
"AND ea.seleccion = 1 " + _
"AND ea.idRiesgoInherente = rie.idRiesgoInherenteEmpresa " + _
"AND rie.idRiesgo = ri.idRiesgo " + _
"AND ri.valorRiesgoInherente = @valorRiesgoInherente " + _
"AND ea.idProteccionEmpresa = pe.idProteccionEmpresa " + _
"AND pe.idProteccion = p.idProteccion " +
"AND p.valorProteccion=@ProteccionExistente "

        Dim ds As New DataSet
        ' Three slots, matching @idEstudioArea, @valorRiesgoInherente and @ProteccionExistente.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(2) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudioArea", IdEstudioArea)
        params(1) = New AccesoDatos.CmdParameter("@valorRiesgoInherente", RiesgoAntesControles)
        params(2) = New AccesoDatos.CmdParameter("@ProteccionExistente", ProteccionExistente)

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        ' The script has no ORDER BY, so the order of the returned ids is up to the server.
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Area version of the scenario SAPE report, with the same columns keyed by study area and
    ''' area. Protection is taken from the study threat rather than from a link row. The study
    ''' filter is applied on ea.idEstudio, and results are ordered by area and then threat.
    ''' </summary>
    Public Function ReporteProteccionExistenteYRiesgoResidualSAPEPorArea(ByVal IdEstudio As Integer, Optional ByVal IdArea As String = "") As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' A threat in several areas appears once per area, because each threat-area link produces
        ' its own row.
        script = "   SELECT  eao.idEstudioArea, ao.idArea, ao.nombreArea,  " & _
                 "         a.idAmenaza, a.descripcionAmenaza,  " & _
                 "         ri.valorRiesgoInherente,  " & _
                 "         perr.valorProteccion, " & _
                 "         (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente, " & _
                 "         (CONVERT(VARCHAR, perr.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente, " & _
                 "         dri.texto as TextoriesgoInherente, dpe.texto as textoProteccionExistente, " & _
                 "         nr1.colorNivel as colorNivel  , CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual, " & _
                 "         (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual , " & _
                 "         descripcionModificada.texto as textoRiesgoResidual ,nivelriesgo.colorNivel AS colorNivelRR, '' as opinion    " & _
                 " FROM EstudioAmenazaarea eaa  " & _
                 "  INNER JOIN  EstudioArea eao ON eao.idEstudioarea = eaa.idEstudioarea  " & _
                 "  INNER JOIN AreaOrganizacional ao ON ao.idArea = eao.idArea   " & _
                 "  INNER JOIN EstudioAmenaza ea  ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                 "                                   AND ea.seleccion = 1  " & _
                 "  INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza   " & _
                 "  INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo   " & _
                 "  INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo " & _
                 "                                         AND rie.idEmpresa = ea.idEmpresa   " & _
                 "  INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion   " & _
                 "  INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel   " & _
                 "  INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON ea.idProteccionEmpresa = perrEmp.idProteccionEmpresa   " & _
                 "  INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion   " & _
                 "  INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion   " & _
                 "  INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel   " & _
                 "  INNER JOIN dbo.RiesgoResidual ON " & _
                 "RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente  " & _
                 "                              AND RiesgoResidual.valorproteccion=perr.valorproteccion   " & _
                 "  INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
                 "  INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
                 "  WHERE ea.idEstudio = @idEstudio   " & _
                 "  AND ao.idArea = ISNULL(@idArea,ao.idArea)   " & _
                 "  ORDER BY ao.idArea,a.idAmenaza  "

        Dim ds As New DataSet
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(1) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
        ' As in the scenario report, an empty IdArea becomes DBNull so that the ISNULL condition
        ' keeps every area. A non-empty value must hold an area id.
        If IdArea = "" Then
            params(1) = New AccesoDatos.CmdParameter("@idArea", DBNull.Value)
        Else
            params(1) = New AccesoDatos.CmdParameter("@idArea", IdArea)
        End If

        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
    ''' <summary>
    ''' Category version of the SAPE report. An inner query collects the inherent and protection
    ''' values, with their labels, for each study category and selected threat. The outer query then
    ''' joins RiesgoResidual on that pair to add the residual value, its label and its colour. The
    ''' two optional filters are independent, so a caller may give the category, the study category,
    ''' both or neither.
    ''' </summary>
    Public Function ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria(ByVal IdEstudio As Integer, Optional ByVal idCategoria As String = "", Optional ByVal idEstudioCategoria As String = "") As System.Data.DataSet Implements AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria
        'Crear database
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim script As String

        ' ea.idEstudio = ec.idEstudio keeps threats of other studies out, because the link from ra
        ' to ea goes only through idAmenaza. drr adds no columns, but it requires an RR
        ' description on the protection row. ValoresPEyRI.* passes every inner column through, and
        ' the outer query adds the residual columns after them.
        script = "  SELECT ValoresPEyRI.*, CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) as valorriesgoresidual ," & _
                "  (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual," & _
                 "nivelriesgo.colorNivel AS colorNivelRR, '' as opinion   " & _
                 " FROM   ( " & _
                   "    SELECT ec.idEstudioCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria,  " & _
                   "  a.idAmenaza, a.descripcionAmenaza,    " & _
                          "  ri.valorRiesgoInherente,valorProteccion,   " & _
                          "  (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,   " & _
                          "  (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente  " & _
                        "  FROM EstudioCategoria ec, CategoriaRiesgo cr, RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, " & _
                            "    EstudioAmenaza ea, Amenaza a, RiesgoInherente ri, " & _
                              "     RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe, " & _
                              "     ProtExistenteRiesgoResidualEmpresa pee, " & _
                              "     DescripcionModificada dri, " & _
                              "     DescripcionModificada dpe, DescripcionModificada drr   " & _
                        "    WHERE ec.idEstudio = @idEstudio  " & _
                          "    AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo  " & _
                          "    AND ec.idEstudioCategoria = rae.idEstudioCategoria  " & _
                          "    AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza  " & _
                          "    AND ra.idAmenaza = ea.idAmenaza  " & _
                          "    AND ea.idAmenaza = a.idAmenaza  " & _
                          "    AND ea.seleccion=1 " & _
                            "    AND ea.idRiesgoInherente = ri.idRiesgo  " & _
                          "    AND ri.idRiesgo = rie.idRiesgo  " & _
                          "    AND rie.idDescripcion = dri.idDescripcion  " & _
                          "    AND rie.idEmpresa = ea.idEmpresa  " & _
                          "    AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
                          "    AND pee.idProteccion = pe.idProteccion " & _
                         "    AND  cr.idCategoriaRiesgo = ISNULL(@idCategoria, cr.idCategoriaRiesgo)  " & _
                        "  AND pee.idDescripcionPE = dpe.idDescripcion  " & _
                          "    AND pee.idDescripcionRR = drr.idDescripcion  " & _
                          "    AND pee.idEmpresa = ea.idEmpresa  " & _
                          "    AND ea.idEstudio=ec.idEstudio  " & _
                          "    AND ec.idEstudioCategoria = ISNULL(@idEstudioCategoria, ec.idEstudioCategoria)  " & _
                  ") as ValoresPEyRI " & _
               " INNER JOIN dbo.RiesgoResidual ON " & _
                            "             RiesgoResidual.valorriesgoinherente = ValoresPEyRI.valorriesgoinherente " & _
                            "            and RiesgoResidual.valorproteccion=ValoresPEyRI.valorproteccion  " & _
                 " INNER JOIN descripcionmodificada ON " & _
                            "            RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion  " & _
                 " INNER JOIN nivelriesgo ON " & _
                            "             RiesgoResidual.idNivel = nivelriesgo.idNivel  " & _
                " ORDER BY ValoresPEyRI.idCategoriaRiesgo, ValoresPEyRI.idAmenaza "

        Dim ds As New DataSet
        ' Three slots: the study plus the two optional filters.
        Dim params As AccesoDatos.CmdParameter() = New AccesoDatos.CmdParameter(2) {}

        params(0) = New AccesoDatos.CmdParameter("@idEstudio", IdEstudio)
        ' Each empty string becomes DBNull, so its ISNULL condition matches every row. For
        ' example, idCategoria "3" with an empty idEstudioCategoria filters by category 3 alone.
        If idCategoria = "" Then
            params(1) = New AccesoDatos.CmdParameter("@idCategoria", DBNull.Value)
        Else
            params(1) = New AccesoDatos.CmdParameter("@idCategoria", idCategoria)
        End If
        If idEstudioCategoria = "" Then
            params(2) = New AccesoDatos.CmdParameter("@idEstudioCategoria", DBNull.Value)
        Else
            params(2) = New AccesoDatos.CmdParameter("@idEstudioCategoria", idEstudioCategoria)
        End If

        ' The filled DataSet holds the report in its first table, ordered by category and then
        ' threat.
        db.ExecuteQuery(ds, script, System.Data.CommandType.Text, params)

        Return ds
    End Function
End Class
End Namespace
