' Reads threat and risk data for audit reports from the database and hands it back as DataSets.
' Every function follows the same path: it gets an IDataBase from LocalizadorAccesoDatos, builds
' either an inline SQL query or a stored procedure name, fills a two-element CmdParameter array
' and calls ExecuteQuery to fill a new DataSet, which it returns. The inline queries join the
' study's threats to their inherent risk, existing protection and residual risk records and filter
' on fixed values. Nothing is cached or shared between calls.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

''' <summary>
''' Declares no fields, so an instance holds no state and its functions can be called in any order
''' or repeatedly.
''' </summary>
Public Class audDaoAmenazas
    
    ''' <summary>
    ''' Devuelve todas las amenazas identificadas
    ''' </summary>
    ''' <param name="IdEstudio">Identificador del estudio</param>
    ''' <param name="IdArea">Identificador del área</param>
    ''' <returns>DataSet con las amenazas</returns>
    ''' <remarks>Como requerimiento del método solamente su uso en el reporte de pruebas de cumplimiento. Por tanto condiciones como valor del riesgo inherente y valor de protección existente fueron creadas solo dentro del método.</remarks>
    Public Function AmenazasPruebasdeCumplimiento(ByVal IdEstudio As Integer, Optional ByVal IdArea As String = "") As DataSet

        ' A fresh IDataBase is taken from the locator on each call rather than kept in a field.
        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        ' Returns one row per selected threat in each study area. Because every join is INNER, a
        ' threat missing any risk, protection, description or level record is left out. Each label
        ' column is built as value plus " - " plus text; for example, value 3 with text "Alto"
        ' gives "3 - Alto". CONVERT to VARCHAR makes + join text rather than add numbers.
        ' RiesgoResidual is matched on both the inherent value and the protection value, so
        ' inherent 4 with protection 1 picks the residual row for the pair (4, 1). The value
        ' filters allow only four pairs: (3,1), (3,2), (4,1) and (4,2).
        Sql = "     SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea, " & _
                "    a.idAmenaza, a.descripcionAmenaza," & _
                "ri.valorRiesgoInherente,pe.valorProteccion,     " & _
                "   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,     " & _
                "   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,      " & _
                "   nr1.colorNivel as colorNivel, ea.idEstudioAmenaza      " & _
                ",RiesgoResidual.valorriesgoresidual, " & _
                "      (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual," & _
                "nivelriesgo.colorNivel AS colorNivelRR       " & _
                "   FROM EstudioArea eao       " & _
                " INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea       " & _
                " INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea         " & _
                "INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1   " & _
                "     INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza         " & _
                "INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo     " & _
                "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa    " & _
                "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa        " & _
                "  INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion       " & _
                "  INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion     " & _
                "   INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion      " & _
                "  INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion         " & _
                "INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel       " & _
                " INNER JOIN NivelRiesgo nr2 ON   pe.idNivel = nr2.idNivel     " & _
                "   INNER JOIN RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente     " & _
                "          AND RiesgoResidual.valorproteccion=pe.valorproteccion       " & _
                "  INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion       " & _
                "   INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel      " & _
                "  WHERE eao.idEstudio = @idEstudio      " & _
                "	  AND ao.idArea= ISNULL(@idArea,ao.idArea)       " & _
                "  AND pe.valorProteccion in (1,2)          " & _
                "AND ri.valorRiesgoInherente in (3,4)   " & _
                "    ORDER BY ao.idArea, a.idAmenaza  "

        ' A new DataSet is created on each call and filled in place by ExecuteQuery.
        dsConsulta = New DataSet

        ' ReDim with upper bound 1 gives two slots, indices 0 and 1, matching the two named
        ' parameters in the SQL.
        ReDim parameters(1)

        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' In VB, a Nothing string also equals "", so both an omitted and a Nothing area send
        ' DBNull. Then ISNULL(@idArea, ao.idArea) compares each area to itself and no area filter
        ' applies. Passing "12" keeps only rows whose idArea is "12".
        If IdArea = "" Then
            parameters(1) = New CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idArea", IdArea)
        End If

        ' The study and area values travel as parameters instead of being concatenated into the
        ' SQL text.
        adp.ExecuteQuery(dsConsulta, Sql, CommandType.Text, parameters)

        Return dsConsulta

    End Function


    ''' <summary>
    ''' Returns the distinct threats that a control is linked to through study scenarios. Only
    ''' threats that also meet the inherent risk, protection and area conditions of the inner
    ''' subquery are kept.
    ''' </summary>
    Public Function AmenazasporcontrolPruebasdeCumplimiento(ByVal IdEstudio As Integer, ByVal idControl As Integer) As DataSet

        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        ' DISTINCT means a threat linked to the control through several scenarios appears once.
        ' The IN subquery keeps threats selected in the study whose protection value is 1 or 2 and
        ' whose inherent value is 3 or 4. They must also lie in an area listed for the study with
        ' stage code '040406', in Sitio or in AreasConOficinasPruebas. UNION merges the two area
        ' lists without duplicates. @idEstudio is used in the outer join and three times in the
        ' subquery, but it is sent once, as a single named parameter.
        Sql = "    SELECT DISTINCT  A.idAmenaza,A.descripcionAmenaza,A.detalleAmenaza " & _
               "   FROM EstudioEscenarioAmenazaControl EEAC  " & _
               "   INNER JOIN estudioAmenazaEscenario EAE ON EEAC.idEstudioAmenazaEscenario=EAE.idEstudioAmenazaEscenario " & _
               "   INNER JOIN EstudioAmenaza EA ON EA.idEstudioAmenaza=EAE.idEstudioAmenaza      " & _
               "     AND EA.idestudio= @idEstudio " & _
               "   INNER JOIN Amenaza A ON A.idAmenaza=EA.idAmenaza  " & _
               "   INNER JOIN Control C ON C.idControl=EEAC.idControl " & _
               "   WHERE c.idControl=@idControl  " & _
               "        AND EA.idAmenaza in    " & _
                "		    ( " & _
                "                  SELECT  DISTINCT  a.idAmenaza  " & _
                "                  FROM EstudioAmenazaarea eaa " & _
                "                  INNER JOIN  EstudioArea eao ON eao.idEstudioarea = eaa.idEstudioarea " & _
                "                  INNER JOIN AreaOrganizacional ao ON ao.idArea = eao.idArea  " & _
                "                  INNER JOIN EstudioAmenaza ea  ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                "                                               AND ea.seleccion = 1" & _
                "                 INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
                "                 INNER JOIN RiesgoInherente ri ON ea.idRiesgoInherente = ri.idRiesgo " & _
                "                 INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo " & _
                "                                               AND rie.idEmpresa = ea.idEmpresa " & _
                "                 INNER JOIN DescripcionModificada dri ON rie.idDescripcion = dri.idDescripcion " & _
                "                INNER JOIN NivelRiesgo nr1 ON ri.idNivel = nr1.idNivel  " & _
                "                 INNER JOIN ProtExistenteRiesgoResidualEmpresa perrEmp ON ea.idProteccionEmpresa = perrEmp.idProteccionEmpresa " & _
                "                  INNER JOIN ProtExistenteRiesgoResidual perr ON perrEmp.idProteccion = perr.idProteccion     " & _
                "	            INNER JOIN DescripcionModificada dpe  ON perrEmp.idDescripcionPE = dpe.idDescripcion " & _
                "                  INNER JOIN NivelRiesgo nr  ON perr.idNivel = nr.idNivel  " & _
                "                 INNER JOIN RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente " & _
                "                                   AND RiesgoResidual.valorproteccion=perr.valorproteccion " & _
                "                INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion " & _
                "                 INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel " & _
                "                 WHERE ea.idEstudio = @idEstudio " & _
                "                    AND perr.ValorProteccion in (1,2) and ri.ValorRiesgoInherente in (3,4) " & _
                "                    AND ao.idArea IN ( " & _
                "                      SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
                "                      UNION " & _
                "                      SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040406' " & _
                "                   )  " & _
                "			) " & _
                "    ORDER BY A.idAmenaza "

        dsConsulta = New DataSet

        ReDim parameters(1)

        ' Both parameters are required here, so there is no DBNull branch as in the area-filtered
        ' functions.
        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        parameters(1) = New CmdParameter("@idControl", idControl)


        adp.ExecuteQuery(dsConsulta, Sql, CommandType.Text, parameters)

        Return dsConsulta

    End Function

    ''' <summary>
    ''' Runs the SP_ReporteSitioAmenaza stored procedure for a study and stage. The stage is passed
    ''' as a string, like the stage codes written into the inline queries. Which tables come back
    ''' depends on the procedure.
    ''' </summary>
    Public Function SitioAmenazaReporte(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet

        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        'Creación procedimiento almacenado 09-feb-2016
        Sql = "SP_ReporteSitioAmenaza"

        dsConsulta = New DataSet

        ReDim parameters(1)

        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)

        ' CommandType.StoredProcedure makes Sql a procedure name, not query text, so the parameter
        ' names must match the procedure's.
        adp.ExecuteQuery(dsConsulta, Sql, CommandType.StoredProcedure, parameters)

        Return dsConsulta
    End Function

    ''' <summary>
    ''' Same call shape as SitioAmenazaReporte, with the same two parameters, but it runs
    ''' SP_ReporteSitioAmenazaResumido.
    ''' </summary>
    Public Function SitioAmenazaReporteResumido(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet

        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        'Creación procedimiento almacenado 09-feb-2016
        Sql = "SP_ReporteSitioAmenazaResumido"

        dsConsulta = New DataSet

        ReDim parameters(1)

        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)

        adp.ExecuteQuery(dsConsulta, Sql, CommandType.StoredProcedure, parameters)

        Return dsConsulta
    End Function

    ''' <summary>
    ''' Uses the same joins and columns as AmenazasPruebasdeCumplimiento but selects the opposite
    ''' protection band. The optional area works the same way: an empty or Nothing area sends DBNull
    ''' and returns all areas.
    ''' </summary>
    Public Function AmenazaEtapa5(ByVal IdEstudio As Integer, Optional ByVal IdArea As String = "") As DataSet

        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        ' Differs from the first query in two places. Protection must be above 2, so values 1 and
        ' 2 drop out while 3 and above stay. Areas are limited to those under stage code '040407',
        ' either in Sitio rows with no idSitioDebilidad or in AreasConOficinasPruebas.
        ' AmenazaEtapa6 instead requires Sitio rows that have an idSitioDebilidad.
        Sql = "     SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea, " & _
                "    a.idAmenaza, a.descripcionAmenaza," & _
                "ri.valorRiesgoInherente,pe.valorProteccion,     " & _
                "   (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente,     " & _
                "   (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente,      " & _
                "   nr1.colorNivel as colorNivel, ea.idEstudioAmenaza      " & _
                ",RiesgoResidual.valorriesgoresidual, " & _
                "      (CONVERT(VARCHAR, RiesgoResidual.valorriesgoresidual) + ' - ' + descripcionModificada.texto) AS riesgoResidual," & _
                "nivelriesgo.colorNivel AS colorNivelRR       " & _
                "   FROM EstudioArea eao       " & _
                " INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea       " & _
                " INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea         " & _
                "INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1   " & _
                "     INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza         " & _
                "INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo     " & _
                "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa    " & _
                "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa        " & _
                "  INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion       " & _
                "  INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion     " & _
                "   INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion      " & _
                "  INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion         " & _
                "INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel       " & _
                " INNER JOIN NivelRiesgo nr2 ON   pe.idNivel = nr2.idNivel     " & _
                "   INNER JOIN RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente     " & _
                "          AND RiesgoResidual.valorproteccion=pe.valorproteccion       " & _
                "  INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion       " & _
                "   INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel      " & _
                "  WHERE eao.idEstudio = @idEstudio      " & _
                "	  AND ao.idArea= ISNULL(@idArea,ao.idArea)       " & _
                "  AND pe.valorProteccion >2          " & _
                "AND ri.valorRiesgoInherente in (3,4)        " & _
                "  AND ao.idArea IN (        " & _
                "      SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040407'  AND idSitioDebilidad IS NULL        " & _
                "    UNION        " & _
                "      SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040407'          " & _
                "    ) " & _
                "    ORDER BY ao.idArea, a.idAmenaza  "

        dsConsulta = New DataSet

        ReDim parameters(1)

        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' Same rule as in AmenazasPruebasdeCumplimiento: "" or Nothing becomes DBNull, which makes
        ' the IsNull area test match every area.
        If IdArea = "" Then
            parameters(1) = New CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idArea", IdArea)
        End If

        adp.ExecuteQuery(dsConsulta, Sql, CommandType.Text, parameters)

        Return dsConsulta

    End Function

    ''' <summary>
    ''' Returns compliance evaluations per threat for weakness sites of stage '040407' in a study.
    ''' The existing protection and the residual level come from the compliance range that the
    ''' evaluation falls in, not from the study threat's own protection.
    ''' </summary>
    Public Function AmenazaEtapa6(ByVal IdEstudio As Integer, Optional ByVal IdArea As String = "") As DataSet

        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        ' The three fn_RiesgoInherenteAmenaza calls differ only in their last argument and return
        ' the columns Inherente, descripcionInherente and colorInherente. NivelRiesgo and
        ' DescripcionModificada are each joined twice, once by the range's PE keys and once by its
        ' RR keys under the aliases nrResidual and dmResidual. The <= 80 test includes 80 and
        ' drops 81. The area subquery keeps areas whose weakness sites have a SitioCheckList row
        ' with a non-zero idSitioSeleccionado. ISNULL turns a missing checklist row into 0 so the
        ' LEFT JOIN gaps are excluded.
        Sql = " SELECT Amenaza.idAmenaza, Amenaza.descripcionAmenaza, RangosPorcentajeCumplimientoPEyRR.idProteccionExistente AS valorProteccion," & _
                " dbo.fn_RiesgoInherenteAmenaza(Amenaza.idAmenaza, EstudioAmenaza.idEstudio, 'V') AS Inherente," & _
                " dbo.fn_RiesgoInherenteAmenaza(Amenaza.idAmenaza, EstudioAmenaza.idEstudio, 'D') AS descripcionInherente," & _
                " dbo.fn_RiesgoInherenteAmenaza(Amenaza.idAmenaza, EstudioAmenaza.idEstudio, 'C') AS colorInherente," & _
                " EvaluacionCumplimientoPorAmenazaYSitio.porcentajeCumplimiento, EstudioAmenaza.idEstudioAmenaza," & _
                " DescripcionModificada.texto AS Cumplimiento, NivelRiesgo.colorNivel AS nivelCumplimento," & _
                " dmResidual.texto AS Residual, nrResidual.colorNivel AS colorResidual" & _
                " FROM Amenaza" & _
                " INNER JOIN EstudioAmenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza" & _
                " INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza" & _
                " INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado" & _
                " INNER JOIN SitiosDebilidad ON SitiosDebilidad.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado" & _
                " INNER JOIN Sitio ON Sitio.idSitioDebilidad = SitiosDebilidad.idSitioDebilidad AND Sitio.idEstudio = EstudioAmenaza.idEstudio" & _
                " INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento" & _
                " INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE" & _
                " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE" & _
                " INNER JOIN NivelRiesgo AS nrResidual ON nrResidual.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR" & _
                " INNER JOIN DescripcionModificada AS dmResidual ON dmResidual.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR" & _
                " WHERE EstudioAmenaza.idEstudio = @idEstudio" & _
                " AND Sitio.idSitioDebilidad IS NOT NULL" & _
                " AND EvaluacionCumplimientoPorAmenazaYSitio.PorcentajeCumplimiento <= 80" & _
                " AND Sitio.idEtapa = '040407'" & _
                " AND Sitio.idArea = IsNull(@idArea, Sitio.idArea)  " & _
                "	AND Sitio.IdArea IN ( " & _
                "	  SELECT DISTINCT Sitio.idArea  " & _
                "	  FROM Sitio  " & _
                "	  LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
                "	  INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea   " & _
                "	  LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona  " & _
                "	  LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina   " & _
                "	  WHERE Sitio.idEstudio = @idEstudio  " & _
                "	  AND Sitio.idEtapa = '040407'  " & _
                "	  AND Sitio.idSitioDebilidad IS NOT NULL  " & _
                "	  AND ISNULL(SitioCheckList.idSitioSeleccionado, 0)  <> 0  " & _
                "	) "


        dsConsulta = New DataSet

        ReDim parameters(1)

        parameters(0) = New CmdParameter("@idEstudio", IdEstudio)
        ' Sends DBNull for "" or Nothing so that Sitio.idArea = IsNull(@idArea, Sitio.idArea)
        ' passes every site's area.
        If IdArea = "" Then
            parameters(1) = New CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idArea", IdArea)
        End If

        adp.ExecuteQuery(dsConsulta, Sql, CommandType.Text, parameters)

        Return dsConsulta

    End Function

    ''' <summary>
    ''' Runs SP_ReporteSeleccionAmenazaSustantiva. Unlike the site reports, the stage arrives here
    ''' as an Integer.
    ''' </summary>
    Public Function ReporteSeleccionAmenazaSustantiva(ByVal idEstudio As Integer, ByVal Etapa As Integer) As DataSet
        Dim adp As IDataBase
        adp = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsConsulta As DataSet
        Dim Sql As String
        Dim parameters() As CmdParameter

        Sql = "SP_ReporteSeleccionAmenazaSustantiva"

        dsConsulta = New DataSet

        ' Here @Etapa fills slot 0 and @idEstudio slot 1, the reverse of the order in the site
        ' reports. Each parameter carries its own name.
        ReDim parameters(1)
        parameters(0) = New CmdParameter("@Etapa", Etapa)
        parameters(1) = New CmdParameter("@idEstudio", idEstudio)

        adp.ExecuteQuery(dsConsulta, Sql, CommandType.StoredProcedure, parameters)

        Return dsConsulta
    End Function

End Class

End Namespace
