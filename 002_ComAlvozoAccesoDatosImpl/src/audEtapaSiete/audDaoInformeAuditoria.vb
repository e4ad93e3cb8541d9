' Builds the read-only queries behind an audit report for one study and returns each result as a
' DataSet. Each public function follows the same path: it gets the IDataBase service from
' LocalizadorAccesoDatos, builds either a SQL statement or a stored-procedure name, binds its
' arguments as named CmdParameter values, and hands a new DataSet to ExecuteQuery. The class keeps
' no state, so the functions can be called in any order. Most string arguments are optional
' filters: an empty string is sent as DBNull and the SQL compares the column with IsNull(@param,
' column), which switches the filter off. The text queries keep sites, evaluations and motives at
' the fixed idEtapa literal '040407', and the averaging queries pass rounded averages to database
' scalar functions.
Imports Com.Alvozo.AccesoDatos

Namespace audEtapaSiete
''' <summary>
''' Has no fields and no constructor logic. Every function builds its own locals, so separate calls
''' share nothing.
''' </summary>
Public Class audDaoInformeAuditoria
    ''' <summary>
    ''' Lists each threat of the study that has at least one substantive-test response at a selected
    ''' site, paired with that site's idSitioSeleccionado. The join chain runs from the threat
    ''' through the study threat, the company's critical figures, the figure-threat link, the audit
    ''' technique and the response, then to the checklist site and the site. A threat with no
    ''' response row therefore never appears. DISTINCT collapses the many responses one threat can
    ''' have at one site into one row.
    ''' </summary>
    Public Function AmenazaPorSitio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idSitio As String = "") As DataSet
        ' Resolves the database service again on every call instead of keeping it on the instance.
        ' Every other function here repeats this first step.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' The only company condition is CifrasCriticas.idEmpresa = @idEmpresa. The site is tied to
        ' the study twice, once in the Sitio join through EstudioAmenaza.idEstudio and once in
        ' WHERE through @idEstudio. When @idSitio is NULL, the last predicate becomes
        ' idSitioSeleccionado = idSitioSeleccionado. That holds for every row whose value is not
        ' NULL, so all selected sites of the study are returned. Rows are ordered by idAmenaza
        ' only, so their order within one threat is not fixed.
        sql = "SELECT DISTINCT Amenaza.idAmenaza, " &
            "Amenaza.descripcionAmenaza, " &
            "SitioCheckList.idSitioSeleccionado " &
            "FROM Amenaza " &
            "INNER JOIN EstudioAmenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra AND CifrasCriticasPorAmenaza.idAmenaza = Amenaza.idAmenaza " &
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " &
            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = RespuestaPruebaSustantiva.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio AND Sitio.idEstudio = EstudioAmenaza.idEstudio " &
            "WHERE Estudio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' AND Sitio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa " &
            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) ORDER BY Amenaza.idAmenaza"

        ' ReDim takes the upper bound, not the length, so params(2) gives three slots, one per
        ' @name in the statement. Adding a parameter means raising this bound as well, or the new
        ' assignment throws IndexOutOfRangeException.
        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        ' IIf evaluates both branches and returns Object. An empty idSitio becomes DBNull.Value,
        ' which makes the IsNull in WHERE fall back to the column itself. Any other text,
        ' including "0", filters on that exact value.
        params(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        ds = New DataSet
        ' The DataSet is created empty and handed to ExecuteQuery with CommandType.Text. The
        ' function then returns that same instance, so callers get a DataSet object rather than
        ' Nothing even when no row matches.
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns detail rows with no grouping. There is one row per selected study threat (seleccion
    ''' = 1) per site evaluation at the stage, carrying the threat, the opinion, the inherent-risk
    ''' and protection values and their lookup texts and colors. It also carries the compliance
    ''' scores, the compliance range with its texts and colors, a composed site name and the
    ''' findings value. PromedioAgrupadoSitioAmenaza averages this same join per site.
    ''' </summary>
    Public Function AgrupadoSitioAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idSitio As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' DescripcionModificada and NivelRiesgo are each joined several times under different
        ' aliases because each alias follows a different foreign key of the same lookup table. All
        ' of these are INNER JOINs, so a missing lookup row for any one of them removes the whole
        ' evaluation row from the result. The same happens when a site has no OpinionPruebas row
        ' at the stage. If a site has several such opinion rows, its rows repeat once per opinion.
        sql = "SELECT AreaOrganizacional.idArea, " &
            "AreaOrganizacional.nombreArea, " &
            "Amenaza.idAmenaza, " &
            "Amenaza.descripcionAmenaza, " &
            "OpinionPruebas.opinion, " &
            "RiesgoInherente.valorRiesgoInherente, " &
            "ProtExistenteRiesgoResidual.valorProteccion, " &
            "dmProteccion.texto AS PEEtapa5, " &
            "NivelRiesgo.colorNivel AS colorNivel, " &
            "EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible, " &
            "EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido, " &
            "EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento, " &
            "RangosPorcentajeCumplimientoPEyRR.idRangoporcentajeCumplimiento, " &
            "RangosPorcentajeCumplimientoPEyRR.DescripcionRangoPorcentajeCumplimiento, " &
            "RangosPorcentajeCumplimientoPEyRR.idProteccionExistente, " &
            "dmCumplimiento.Texto AS PEEtapa7, " &
            "nrProteccion.colorNivel AS colorPEEtapa7, " &
            "RangosPorcentajeCumplimientoPEyRR.idRiesgoResidual, " &
            "dmRREtapa7.Texto AS RREtapa7, " &
            "nrResidual.colorNivel AS colorRREtapa7, " &
            "Sitio.idSitio, " &
            "SitioCheckList.idSitioSeleccionado, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio, " &
            "dbo.fn_HallazgosAuditoria(@idEstudio, '040407', SitioCheckList.idSitioSeleccionado, EstudioAmenaza.idEstudioAmenaza, NULL) AS Hallazgo " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " &
            "INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo " &
            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa " &
            "AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion " &
            "INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RiesgoInherenteEmpresa.idDescripcion " &
            "INNER JOIN DescripcionModificada AS dmProteccion ON dmProteccion.idDescripcion = ProtExistenteRiesgoResidualEmpresa.idDescripcionPE " &
            "INNER JOIN DescripcionModificada dmResidual ON dmResidual.idDescripcion = ProtExistenteRiesgoResidualEmpresa.idDescripcionRR " &
            "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel " &
            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " &
            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " &
            "INNER JOIN DescripcionModificada AS dmCumplimiento ON dmCumplimiento.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE " &
            "INNER JOIN DescripcionModificada AS dmRREtapa7 ON dmRREtapa7.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " &
            "INNER JOIN NivelRiesgo AS nrProteccion ON  nrProteccion.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " &
            "INNER JOIN NivelRiesgo nrResidual ON nrResidual.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " &
            "INNER JOIN OpinionPruebas ON OpinionPruebas.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado AND OpinionPruebas.idEstudio = EstudioAmenaza.idEstudio AND OpinionPruebas.idEtapa = '040407' " &
            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " &
            "WHERE EstudioAmenaza.idEstudio = @idEstudio " &
            "AND EstudioAmenaza.idEmpresa = @idEmpresa " &
            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' " &
            "AND EstudioAmenaza.seleccion = 1 AND Sitio.idEtapa = '040407' " &
            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) "

        ' Three slots for the three names used in the statement. The site filter follows the same
        ' empty-string-to-DBNull rule as AmenazaPorSitio.
        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Collapses the evaluations of AgrupadoSitioAmenaza into one row per selected site, averaging
    ''' over the study's selected threats. Both idSitio and idEstudioArea are required arguments,
    ''' but an empty string in either one turns that filter off. Passing two empty strings therefore
    ''' returns one row per site of the whole study at the stage.
    ''' </summary>
    Public Function PromedioAgrupadoSitioAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' Each integer column is cast to Decimal(5, 2) before Avg so the average keeps its
        ' fraction. Round(..., 2) then fixes two decimals, and Cast AS Int truncates. For values
        ' 3, 4 and 4 the steps give 3.666666, then 3.67, then 3. proPorcentajeCumplimiento skips
        ' the final cast, so 50, 75 and 80 give 68.33.
        sql = "SELECT " &
            "Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int) AS proRI, " &
            "Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int) AS proPE, " &
            "dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'D') AS descripcionProPE_AC, " &
            "dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProPE_AC, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible AS Decimal(5, 2))), 2) AS Int) AS proPuntajeMaximo, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proPuntajeObtenido, " &
            "Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2) AS proPorcentajeCumplimiento, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'ID') AS proRangoPorcentaje, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProRango, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VP') AS valorProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DP') AS descripcionProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProRR, " &
            "Sitio.idSitio, " &
            "SitioCheckList.idSitioSeleccionado, " &
            "AreaOrganizacional.idArea, " &
            "Areaorganizacional.nombreArea, " &
            "Sitio.idEstudioArea, " &
            "OpinionPruebas.opinion, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio, " &
            "dbo.fn_HallazgosAuditoria(@idEstudio, '040407', SitioCheckList.idSitioSeleccionado, NULL, @idEstudioArea) AS Hallazgo " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " &
            "INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo " &
            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa " &
            "AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion " &
            "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel " &
            "INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel " &
            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " &
            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " &
            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " &
            "LEFT JOIN OpinionPruebas ON OpinionPruebas.idEstudioArea = Sitio.idEstudioArea AND OpinionPruebas.idEstudio = @idEstudio AND OpinionPruebas.idEtapa = '040407' AND OpinionPruebas.Tipo = 'AS' " &
            "WHERE EstudioAmenaza.idEstudio = @idEstudio " &
            "AND EstudioAmenaza.idEmpresa = @idEmpresa " &
            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' " &
            "AND EstudioAmenaza.seleccion = 1 " &
            "AND Sitio.idEtapa = '040407' " &
            "AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado) " &
            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) AND Sitio.idEstudio = @idEstudio " &
            "GROUP BY AreaOrganizacional.idArea, " &
            "AreaOrganizacional.nombreArea, " &
            "Sitio.idSitio, " &
            "SitioCheckList.idSitioSeleccionado, " &
            "Sitio.idEstudioArea, " &
            "OpinionPruebas.opinion, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') "

        ds = New DataSet
        ' This statement uses four distinct names, so the array needs upper bound 3. Both string
        ' filters use the empty-to-DBNull rule.
        ReDim params(3)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        params(3) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Produces one row per study area with the same averages and function columns as
    ''' PromedioAgrupadoSitioAmenaza, taken over all selected threats of every site in that area.
    ''' The label holds only the area number and name. Office and zone are not part of it, although
    ''' the LEFT JOINs to them are still present.
    ''' </summary>
    Public Function PromedioAgrupadoArea(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' The OpinionPruebas join matches only on the study, the stage and Tipo 'AC', not on the
        ' area. Every area row therefore shows the same study-level opinion, and if there are
        ' several such opinions, each area is split into one group per opinion.
        sql = "SELECT " &
            "Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int) AS proRI, " &
            "Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int) AS proPE, " &
            "dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'D') AS descripcionProPE_AC, " &
            "dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProPE_AC, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible AS Decimal(5, 2))), 2) AS Int) AS proPuntajeMaximo, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proPuntajeObtenido, " &
            "Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2) AS proPorcentajeCumplimiento, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'ID') AS proRangoPorcentaje, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProRango, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VP') AS valorProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DP') AS descripcionProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProRR, " &
            "Sitio.idArea, " &
            "AreaOrganizacional.nombreArea, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea AS nombreSitio, " &
            "OpinionPruebas.opinion, " &
            "dbo.fn_HallazgosAuditoria(@idEstudio, '040407', NULL, NULL, Sitio.idEstudioArea) AS hallazgo " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " &
            "INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo " &
            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa " &
            "AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion " &
            "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel " &
            "INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel " &
            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " &
            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " &
            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " &
            "LEFT JOIN OpinionPruebas ON OpinionPruebas.idEstudio = Sitio.idEstudio AND OpinionPruebas.idEtapa = '040407' AND OpinionPruebas.Tipo = 'AC' " &
            "WHERE EstudioAmenaza.idEstudio = @idEstudio " &
            "AND EstudioAmenaza.idEmpresa = @idEmpresa " &
            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' " &
            "AND EstudioAmenaza.seleccion = 1 AND Sitio.idEtapa = '040407' AND Sitio.idEstudio = @idEstudio " &
            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) " &
            "GROUP BY OpinionPruebas.opinion, " &
            "Sitio.idEstudioArea, " &
            "Sitio.idArea, " &
            "AreaOrganizacional.nombreArea, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea "

        ds = New DataSet
        ' Three slots: company, study and the optional study area. No site filter exists at this
        ' level.
        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Counts nonconformities per motive per selected site and gives each motive's share of that
    ''' site's total. The derived table Cantidad counts every nonconformity of each selected site
    ''' under the same study, stage and site filters. It does not join
    ''' MotivosIncumplimientoONoConformidad, so the motive's idEstudio and idEtapa conditions
    ''' applied outside do not lower Total.
    ''' </summary>
    Public Function CantidadNoConformidad(ByVal idEstudio As Integer, ByVal idSitio As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' porcentaje divides the motive count by Total cast to Decimal(5, 2), rounds to two
        ' decimals and only then multiplies by 100. For a site with 8 nonconformities and a motive
        ' seen 3 times, the steps give 3 / 8.00 = 0.375, then 0.38, then 38.00, so shares are
        ' effectively whole percentages. A site or motive with no nonconformity has no row at all,
        ' because the joins from the response to the motive are INNER.
        sql = "SELECT MotivosIncumplimientoONoConformidad.idMotivoIoNC, " &
            "MotivosIncumplimientoONoConformidad.Motivo, " &
            "Sitio.idSitio, " &
            "SitioCheckList.idSitioSeleccionado, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio, " &
            "Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces, " &
            "Round(Count(NoConformidadPruebaSustantiva.idMotivo) / Cast(Cantidad.Veces AS Decimal(5, 2)), 2) * 100 AS porcentaje, " &
            "Cantidad.Veces AS Total " &
            "FROM Sitio " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " &
            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " &
            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " &
            "INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo " &
            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea LEFT JOIN (SELECT SitioCheckList.idSitioSeleccionado, " &
            "Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces " &
            "FROM Sitio" &
            " INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio" &
            " INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" &
            " INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta" &
            " WHERE Sitio.idEstudio = @idEstudio" &
            " AND Sitio.idEtapa = '040407'" &
            " AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado)" &
            " GROUP BY SitioCheckList.idSitioSeleccionado) AS Cantidad ON Cantidad.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " &
            "LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " &
            "LEFT JOIN ZonaGeografica ON Zonageografica.idZona = Sitio.idZona" &
            " WHERE Sitio.idEstudio = @idEstudio" &
            " AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio" &
            " AND Sitio.idEtapa = '040407'" &
            " AND MotivosIncumplimientoONoConformidad.idEtapa = '040407'" &
            " AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado)" &
            " GROUP BY MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo, Sitio.idSitio, SitioCheckList.idSitioSeleccionado, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, ''), Cantidad.Veces"

        ' Only two names appear in this statement, so ReDim params(1) gives two slots. An empty
        ' idSitio covers every selected site of the study.
        ReDim params(1)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function

#Region "Informe"
    Public Function AreaSitio(idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SELECT DISTINCT Sitio.idArea, " &
            "Sitio.idEstudioArea, " &
            "AreaOrganizacional.nombreArea " &
            "FROM Sitio INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " &
            "AND EstudioArea.idEstudio = @idEstudio " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " &
            "INNER JOIN AreaOrganizacional ON EstudioArea.idArea = AreaOrganizacional.idArea " &
            "WHERE Sitio.idEtapa = '040407' " &
            "AND Sitio.idEstudio = @idEstudio " &
            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) " &
            "ORDER BY Sitio.idEstudioArea"

        ' The DataSet is created before the parameters here. The order makes no difference,
        ' because nothing touches ds until ExecuteQuery.
        ds = New DataSet
        ReDim params(1)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' sql holds a stored-procedure name rather than a statement, and CommandType.StoredProcedure
    ''' tells ExecuteQuery to run it by name. The columns returned depend on SP_IAAreaSitioMotivo
    ''' itself. The study id and the optional study area, sent as DBNull when empty, are its only
    ''' inputs from here.
    ''' </summary>
    Public Function MatrizAreaSitioMotivo(idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SP_IAAreaSitioMotivo"

        ds = New DataSet
        ReDim params(1)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        db.ExecuteQuery(ds, sql, CommandType.StoredProcedure, params)
        Return ds
    End Function
    ''' <summary>
    ''' Same call pattern as MatrizAreaSitioMotivo, but it runs SP_IASitioMotivo. The same two
    ''' parameters use the same empty-to-DBNull rule.
    ''' </summary>
    Public Function MatrizSitioMotivo(idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SP_IASitioMotivo"

        ds = New DataSet
        ReDim params(1)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        db.ExecuteQuery(ds, sql, CommandType.StoredProcedure, params)
        Return ds
    End Function
    ''' <summary>
    ''' Lists, once each, the motives recorded on nonconformities at sites of the study and stage,
    ''' optionally limited to one study area, ordered by motive id. Unlike the counting queries, it
    ''' puts no condition on the motive's own idEstudio or idEtapa. A motive used at these sites is
    ''' listed whatever study it was defined for.
    ''' </summary>
    Public Function ListaMotivoPorArea(idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' The statement fragments start with a leading blank, except the first joins on the same
        ' line. Each fragment must keep one blank at a joint so that words such as Sitio and INNER
        ' do not run together.
        sql = "SELECT DISTINCT NoConformidadPruebaSustantiva.idMotivo, " &
            "MotivosIncumplimientoONoConformidad.Motivo " &
            "FROM Sitio INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio" &
            " INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" &
            " INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta" &
            " INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo" &
            " WHERE Sitio.idEstudio = @idEstudio" &
            " AND Sitio.idEtapa = '040407'" &
            " AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea)" &
            " ORDER BY NoConformidadPruebaSustantiva.idMotivo"
        ReDim params(1)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns one row per checklist row of each site of the study at the stage, with the composed
    ''' site name. Unlike AreaSitio, there is no DISTINCT, so a site with several checklist rows
    ''' appears several times, once with each idSitioSeleccionado. Ordering is by idEstudioArea
    ''' only, so the site order inside an area is not fixed by the query.
    ''' </summary>
    Public Function ListaSitioPorArea(idEmpresa As Integer, idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SELECT Sitio.idSitio, " &
            "SitioCheckList.idSitioSeleccionado, " &
            "Sitio.idEstudioArea, Sitio.idArea, AreaOrganizacional.nombreArea, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " &
            "FROM Sitio INNER JOIN EstudioArea ON Sitio.idEstudioArea = EstudioArea.idEstudioArea " &
            "AND EstudioArea.idEstudio = @idEstudio " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio " &
            "INNER JOIN AreaOrganizacional ON EstudioArea.idArea = AreaOrganizacional.idArea " &
            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " &
            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " &
            "WHERE Sitio.idEtapa = '040407' " &
            "AND Sitio.idEstudio = @idEstudio " &
            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) " &
            "ORDER BY Sitio.idEstudioArea"

        ' Three slots are filled, company, study and study area, matching the three CmdParameter
        ' lines below.
        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns a single row of study-wide figures built as an average of per-area averages. The
    ''' inner query groups the selected evaluations by Sitio.idArea and produces truncated integer
    ''' averages per area. The outer query then averages those, so each area counts once whatever
    ''' its number of evaluations. If nothing matches, the outer aggregate still returns one row
    ''' with NULL values, and the functions receive NULL.
    ''' </summary>
    Public Function PromedioConsolidadoArea(idEmpresa As Integer, idEstudio As Integer, Optional idEstudioArea As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' Truncation happens at both levels. If area A has protection values 2 and 3, it averages
        ' 2.50 and becomes 2. Area B with the single value 5 gives 5. The outer average 3.50 then
        ' becomes 3, while a flat average of 2, 3 and 5 would give 3.33 and also 3. With other
        ' numbers the two methods can differ by a whole step.
        sql = "SELECT" &
            " Cast(Round(Avg(Cast(PromedioArea.proPE AS Decimal(5, 2))), 2) AS Int) AS proAreaPE," &
            " dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(PromedioArea.proPE AS Decimal(5, 2))), 2) AS Int), 'D') AS descripcionProAreaPE_AC," &
            " dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(PromedioArea.proPE AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProAreaPE_AC," &
            " Cast(Round(Avg(Cast(PromedioArea.proPuntajeMaximo AS Decimal(5, 2))), 2) AS Int) AS proAreaPuntajeMaximo," &
            " Cast(Round(Avg(Cast(promedioArea.proPuntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proAreaPuntajeObtenido," &
            " Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2) AS proAreaPorcentajeCumplimiento," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'ID') AS proAreaRangoPorcentaje," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProAreaRango," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'VP') AS valorProAreaPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'DP') AS descripcionProAreaPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProAreaPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProAreaRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProAreaRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(PromedioArea.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProAreaRR" &
            " FROM" &
            " (SELECT" &
            " Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int) AS proRI," &
            " Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int) AS proPE," &
            " dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'D') AS descripcionProPE_AC," &
            " dbo.fn_PEDespuesControles(@idEmpresa, Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProPE_AC," &
            " Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible AS Decimal(5, 2))), 2) AS Int) AS proPuntajeMaximo," &
            " Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proPuntajeObtenido," &
            " Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2) AS proPorcentajeCumplimiento," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'ID') AS proRangoPorcentaje," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProRango," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VP') AS valorProPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DP') AS descripcionProPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProRR" &
            " FROM EstudioAmenaza" &
            " INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza" &
            " INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo" &
            " INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa" &
            " INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa" &
            " AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa" &
            " INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion" &
            " INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel" &
            " INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel" &
            " INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza" &
            " INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado" &
            " INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea" &
            " INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento" &
            " WHERE EstudioAmenaza.idEstudio = @idEstudio" &
            " AND EstudioAmenaza.idEmpresa = @idEmpresa" &
            " AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407'" &
            " AND EstudioAmenaza.seleccion = 1 AND Sitio.idEtapa = '040407'" &
            " AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea)" &
            " GROUP BY Sitio.idArea ) AS PromedioArea"

        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Counts nonconformities per motive and area, with each motive's share of its area's total,
    ''' optionally narrowed to one study area, one motive or one selected site. Cantidad totals
    ''' nonconformities per Sitio.idArea using only the study, stage and site filters. Narrowing by
    ''' idMotivo therefore still divides by the full area total: with 20 in the area and 5 for the
    ''' motive, the steps give 5 / 20.00 = 0.25, then 25.00.
    ''' </summary>
    Public Function ConsolidadoAreaMotivo(idEmpresa As Integer, idEstudio As Integer, idEstudioArea As String, Optional idMotivo As String = "", Optional idSitio As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' The outer grouping includes Sitio.idEstudioArea, but Cantidad is keyed by Sitio.idArea.
        ' Two study areas with the same idArea each get the area-wide total as their denominator.
        ' Rows are ordered by Sitio.idArea only.
        sql = "SELECT MotivosIncumplimientoONoConformidad.idMotivoIoNC," &
            " MotivosIncumplimientoONoConformidad.Motivo," &
            " Sitio.idArea, AreaOrganizacional.nombreArea," &
            " Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces," &
            " Sitio.idEstudioArea," &
            " Round(Count(NoConformidadPruebaSustantiva.idMotivo) / Cast(Cantidad.Veces AS Decimal(5, 2)), 2) * 100 AS porcentaje," &
            " Cantidad.Veces AS Total" &
            " FROM Sitio" &
            " INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio" &
            " INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" &
            " INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta" &
            " INNER JOIN MotivosIncumplimientoONoConformidad ON MotivosIncumplimientoONoConformidad.idMotivoIoNC = NoConformidadPruebaSustantiva.idMotivo" &
            " INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea" &
            " LEFT JOIN (SELECT Sitio.idArea, Count(NoConformidadPruebaSustantiva.idMotivo) AS Veces" &
            " FROM Sitio" &
            " INNER JOIN SitioCheckList ON SitioCheckList.idSitio = Sitio.idSitio" &
            " INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" &
            " INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta" &
            " WHERE Sitio.idEstudio = @idEstudio" &
            " AND Sitio.idEtapa = '040407'" &
            " AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado)" &
            " GROUP BY Sitio.idArea) AS Cantidad ON Cantidad.idArea = Sitio.idArea" &
            " WHERE Sitio.idEstudio = @idEstudio" &
            " AND MotivosIncumplimientoONoConformidad.idEstudio = @idEstudio" &
            " AND Sitio.idEtapa = '040407'" &
            " AND MotivosIncumplimientoONoConformidad.idEtapa = '040407'" &
            " AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitio, SitioCheckList.idSitioSeleccionado)" &
            " AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea)" &
            " AND MotivosIncumplimientoONoConformidad.idMotivoIoNC = IsNull(@idMotivo, MotivosIncumplimientoONoConformidad.idMotivoIoNC)" &
            " GROUP BY MotivosIncumplimientoONoConformidad.idMotivoIoNC, MotivosIncumplimientoONoConformidad.Motivo, Sitio.idArea, AreaOrganizacional.nombreArea, Cantidad.Veces, Sitio.idEstudioArea" &
            " ORDER BY Sitio.idArea"

        ' Five slots. idMotivo and idSitio are optional, and leaving either one as the empty
        ' default sends DBNull, so that filter matches every motive or site.
        ReDim params(4)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))
        params(3) = New CmdParameter("@idMotivo", IIf(idMotivo = "", DBNull.Value, idMotivo))
        params(4) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns one row per study area comparing inherent risk with protection, before and after the
    ''' compliance tests. fn_RiesgoInherente receives the study and the truncated inherent-risk
    ''' average with 'C' or 'D'. fn_PERiesgoResidual receives the two truncated averages with 'V',
    ''' 'C' or 'D'. fn_PEDespuesPruebas receives the compliance average with five of the codes used
    ''' elsewhere.
    ''' </summary>
    Public Function ComparativoRiesgoResidual(idEmpresa As Integer, idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' proPorcentajeCumplimiento is rounded to one decimal here, while the fn_PEDespuesPruebas
        ' calls still receive the two-decimal average. An average of 66.666 therefore shows as
        ' 66.7 while the functions work from 66.67, which can differ from the shown figure at a
        ' range edge.
        sql = "SELECT " &
            "Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int) AS proRI, " &
            "Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int) AS proPE, " &
            "dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProRI_AC, " &
            "dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), 'D') AS textoProRI_AC, " &
            "dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'V') AS ProRR_AC, " &
            "dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProRR_AC, " &
            "dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'D') AS textoProRR_AC, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible AS Decimal(5, 2))), 2) AS Int) AS proPuntajeMaximo, " &
            "Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proPuntajeObtenido, " &
            "Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 1) AS proPorcentajeCumplimiento, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProRango, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProPE, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProRR, " &
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProRR, " &
            "Sitio.idArea, " &
            "AreaOrganizacional.nombreArea " &
            "FROM EstudioAmenaza INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza " &
            "INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo " &
            "INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa " &
            "AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa " &
            "INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion " &
            "INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel " &
            "INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel " &
            "INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " &
            "INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " &
            "WHERE EstudioAmenaza.idEstudio = @idEstudio " &
            "AND EstudioAmenaza.idEmpresa = @idEmpresa " &
            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' " &
            "AND EstudioAmenaza.seleccion = 1 AND Sitio.idEtapa = '040407' " &
            "AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea) " &
            "GROUP BY Sitio.idEstudioArea, Sitio.idArea, AreaOrganizacional.nombreArea "

        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function
    ''' <summary>
    ''' Returns one study-wide row that averages the per-area rows of ComparativoRiesgoResidual. Its
    ''' inner query is the same grouping by study area, except that compliance is rounded to two
    ''' decimals. The outer columns reuse the same functions on averages of already truncated
    ''' integers, so each area weighs the same. With no matching evaluations, the single row carries
    ''' NULLs.
    ''' </summary>
    Public Function ConsolidadoComparativoRiesgoResidual(idEmpresa As Integer, idEstudio As Integer, idEstudioArea As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' The area-level fn_PERiesgoResidual calls receive the outer averages of proRI and proPE,
        ' not residual values averaged from the inner rows. The residual shown at study level is
        ' therefore recomputed from averaged inputs rather than averaged itself.
        sql = "SELECT" &
            " Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int) AS areaProRI," &
            " Cast(Round(Avg(Cast(Promedio.proPE AS Decimal(5, 2))), 2) AS Int) AS areaProPE," &
            " dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int), 'C') AS areaColorProRI_AC," &
            " dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int), 'D') AS areaTextoProRI_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(Promedio.proPE AS Decimal(5, 2))), 2) AS Int), 'V') AS areaProRR_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(Promedio.proPE AS Decimal(5, 2))), 2) AS Int), 'C') AS areaColorProRR_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(Promedio.proRI AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(Promedio.proPE AS Decimal(5, 2))), 2) AS Int), 'D') AS areaTextoProRR_AC," &
            " Cast(Round(Avg(Cast(Promedio.proPuntajeMaximo AS Decimal(5, 2))), 2) AS Int) AS areaProPuntajeMaximo," &
            " Cast(Round(Avg(Cast(Promedio.proPuntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS areaProPuntajeObtenido," &
            " Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2) AS areaProPorcentajeCumplimiento," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS areaDescripcionProRango," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS areaColorProPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS areaValorProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS areaDescripcionProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(Promedio.proPorcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS areaColorProRR" &
            " FROM ( SELECT Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int) AS proRI," &
            " Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int) AS proPE," &
            " dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProRI_AC," &
            " dbo.fn_RiesgoInherente(@idEstudio, Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), 'D') AS textoProRI_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'V') AS ProRR_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'C') AS colorProRR_AC," &
            " dbo.fn_PERiesgoResidual(Cast(Round(Avg(Cast(RiesgoInherente.valorRiesgoInherente AS Decimal(5, 2))), 2) AS Int), Cast(Round(Avg(Cast(ProtExistenteRiesgoResidual.valorProteccion AS Decimal(5, 2))), 2) AS Int), 'D') AS textoProRR_AC," &
            " Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeMaximoPosible AS Decimal(5, 2))), 2) AS Int) AS proPuntajeMaximo," &
            " Cast(Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.puntajeObtenido AS Decimal(5, 2))), 2) AS Int) AS proPuntajeObtenido," &
            " Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2) AS proPorcentajeCumplimiento," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'RN') AS descripcionProRango," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CP') AS colorProPE," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'VR') AS valorProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'DR') AS descripcionProRR," &
            " dbo.fn_PEDespuesPruebas(@idEmpresa, Round(Avg(Cast(EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento AS Decimal(5, 2))), 2), 'CR') AS colorProRR," &
            " Sitio.idArea," &
            " AreaOrganizacional.nombreArea" &
            " FROM EstudioAmenaza" &
            " INNER JOIN Amenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza" &
            " INNER JOIN RiesgoInherente ON EstudioAmenaza.idRiesgoInherente = RiesgoInherente.idRiesgo" &
            " INNER JOIN RiesgoInherenteEmpresa ON RiesgoInherenteEmpresa.idRiesgo = RiesgoInherente.idRiesgo AND RiesgoInherenteEmpresa.idEmpresa = EstudioAmenaza.idEmpresa" &
            " INNER JOIN ProtExistenteRiesgoResidualEmpresa ON ProtExistenteRiesgoResidualEmpresa.idProteccionEmpresa = EstudioAmenaza.idProteccionEmpresa" &
            " AND ProtExistenteRiesgoResidualEmpresa.idEmpresa = EstudioAmenaza.idEmpresa" &
            " INNER JOIN ProtExistenteRiesgoResidual ON ProtExistenteRiesgoResidualEmpresa.idProteccion = ProtExistenteRiesgoResidual.idProteccion" &
            " INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RiesgoInherente.idNivel" &
            " INNER JOIN NivelRiesgo AS nrNivel ON nrNivel.idNivel = ProtExistenteRiesgoResidual.idNivel" &
            " INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza" &
            " INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado" &
            " INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea" &
            " INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento" &
            " WHERE EstudioAmenaza.idEstudio = @idEstudio" &
            " AND EstudioAmenaza.idEmpresa = @idEmpresa" &
            " AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407'" &
            " AND EstudioAmenaza.seleccion = 1 AND Sitio.idEtapa = '040407'" &
            " AND Sitio.idEstudioArea = IsNull(@idEstudioArea, Sitio.idEstudioArea)" &
            " GROUP BY Sitio.idEstudioArea, Sitio.idArea, AreaOrganizacional.nombreArea) AS Promedio"

        ReDim params(2)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)
        params(1) = New CmdParameter("@idEstudio", idEstudio)
        params(2) = New CmdParameter("@idEstudioArea", IIf(idEstudioArea = "", DBNull.Value, idEstudioArea))

        ds = New DataSet
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function

    Public Function ConsultarAreasParaInforme(idEstudio As Integer, Optional Areas As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' Starts as an empty array rather than Nothing. When no list is given, the loop below runs
        ' zero times and ReDim params(0) leaves only the study slot.
        Dim valoresAreas() As String = New String() {}
        sql = "   SELECT" & vbTab & "DISTINCT S.idArea , AO.nombreArea,  EA.idEstudioArea " &
              " FROM SitioCheckList SC " &
              " INNER JOIN Sitio S ON S.idSitio=SC.idSitio  AND S.idEtapa='040407'  AND S.idEstudio= @idEstudio " &
              " INNER JOIN AreaOrganizacional AO ON S.idArea = AO.idArea " &
              " INNER JOIN EstudioArea EA ON S.idEstudioArea = EA.idEstudioArea  "
        ' The WHERE clause is appended only for a non-empty list. Without it, every area of the
        ' study's sites is returned.
        If Areas <> "" Then
            ' Only commas separate entries, so "12,,15" yields an empty middle entry. That entry
            ' becomes a parameter holding an empty string and matches no study area with a
            ' non-empty id.
            valoresAreas = Areas.Split(","c)
            Dim nombresAreas(valoresAreas.Length - 1) As String
            For i As Integer = 0 To valoresAreas.Length - 1
                nombresAreas(i) = "@area" & i
            Next
            ' Only generated placeholder names are concatenated into the statement. The entry
            ' texts themselves reach the database only as parameter values.
            sql &= "WHERE EA.idEstudioArea IN (" & String.Join(", ", nombresAreas) & ")"
        End If


        ds = New DataSet
        ' The upper bound equals the number of entries, giving one extra slot. Slot 0 holds the
        ' study, and entry i goes into slot i + 1 under the name @area + i, matching the
        ' placeholder built above.
        ReDim params(valoresAreas.Length)
        params(0) = New CmdParameter("@idEstudio ", idEstudio)
        For i As Integer = 0 To valoresAreas.Length - 1
            ' Surrounding blanks are trimmed before single quotes, so " '15'" becomes "'15'" and
            ' then "15". Blanks left inside the quotes, as in "' 15 '", remain in the value.
            params(i + 1) = New CmdParameter("@area" & i, valoresAreas(i).Trim().Trim("'"c))
        Next
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


#End Region

End Class
End Namespace
