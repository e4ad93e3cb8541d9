' Reads audit-study data for areas, sites and site checklists and returns each result as a
' DataSet, with a few writes that keep SitioCheckList in step. Every method gets an IDataBase from
' LocalizadorAccesoDatos, builds fixed SQL text, binds @idEstudio and sometimes @idArea or
' @idSitio, and calls ExecuteQuery or ExecuteNonQuery. Most area queries share one join chain:
' study areas, their selected threats, the inherent-risk value and the existing-protection value.
' They keep risk values 3 or 4 and then split by protection value, either 1–2 or above 2. The
' Elegibles and Elegidas pairs divide that same candidate set by whether an area already appears
' in Sitio or AreasConOficinasPruebas for a given idEtapa code. The checklist methods seed, add
' and delete SitioCheckList rows, and the stage '040407' site queries read those rows back.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

    ''' <summary>
    ''' Holds no fields, and each method fetches its own database service, so nothing is shared
    ''' between calls. Order still matters for the SitioCheckList queries: they only report a site
    ''' as selected after a checklist row for it has been inserted by AgregaSitioDebil or
    ''' AgregaSitioDebilSeleccionado.
    ''' </summary>
    Public Class audDaoAreasE6yE7

        ''' <summary>
        ''' Returns the study's areas that have at least one selected threat with inherent risk 3 or
        ''' 4 and protection value 1 or 2, leaving out any area already listed for idEtapa '040406'
        ''' in Sitio or AreasConOficinasPruebas. For candidates A, B and C where B is in Sitio and C
        ''' is in AreasConOficinasPruebas, the result is A alone;
        ''' AreasOrganizacionalesPruebasdeCumplimientoElegidas returns B and C.
        ''' </summary>
        Public Function AreasOrganizacionalesPruebasdeCumplimientoElegibles(idEstudio As Integer, Optional idArea As String = "") As DataSet
            ' The service is resolved on every call rather than cached, so each query runs against
            ' whatever the locator supplies at that moment.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The joins yield one row per qualifying threat, and DISTINCT folds them to one row
            ' per study area. Because every join is INNER, an area whose threat lacks a matching
            ' description or NivelRiesgo row drops out entirely. ISNULL(@idArea, ao.idArea)
            ' compares the area to itself when @idArea is NULL, so the same text serves both all
            ' areas and one area. identificadorNombre concatenates id and name, e.g. area 12 named
            ' Caja gives '12 - Caja'. oficinaSeleccionPruebas and AreaComoSitio are constant
            ' columns, '' and 1.
            Dim sql As String = "    SELECT DISTINCT eao.idEstudioArea, ao.idArea, ao.nombreArea, " _
                & "    (Convert(varchar, ao.idArea)+ ' - '+ao.nombreArea) as identificadorNombre, '' as oficinaSeleccionPruebas," _
                & "    1 as  AreaComoSitio" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion in (1,2)  " _
                & "    AND ri.valorRiesgoInherente in (3,4)  " _
                & "    AND ao.idArea NOT IN (" _
                & "          SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040406'" _
                & "          UNION" _
                & "          SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040406'" _
                & "          )"
            ' ExecuteQuery fills this DataSet in place, and the same instance is returned to the
            ' caller.
            Dim data As New DataSet
            ' In VB, params(1) declares two elements, indexes 0 and 1, one for each named
            ' parameter in the SQL.
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' VB's = treats Nothing and "" as equal, so both the default and a Nothing argument
            ' become DBNull and select all areas. Any other string, including spaces, is sent
            ' as-is and must equal an area id.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            ' The text runs as an ad-hoc command, and the caller's values reach it only through
            ' the two bound parameters.
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Returns the complement of AreasOrganizacionalesPruebasdeCumplimientoElegibles over the
        ''' same candidates. These are areas meeting the risk 3–4 and protection 1–2 test that
        ''' already appear for idEtapa '040406' in Sitio or in AreasConOficinasPruebas. Passing
        ''' idArea narrows both the candidates and the result to that one area.
        ''' </summary>
        Public Function AreasOrganizacionalesPruebasdeCumplimientoElegidas(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' This query matches the Elegibles query except that NOT IN becomes IN. The join chain
            ' and both thresholds must stay identical between the two for the pair to keep
            ' splitting one candidate set with no overlap and no gaps. The UNION in the subquery
            ' removes duplicate idArea values coming from the two tables.
            Dim sql As String = "    SELECT DISTINCT eao.idEstudioArea, ao.idArea, ao.nombreArea, " _
                & "    (Convert(varchar, ao.idArea)+ ' - '+ao.nombreArea) as identificadorNombre, '' as oficinaSeleccionPruebas," _
                & "    1 as  AreaComoSitio" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion in (1,2)  " _
                & "    AND ri.valorRiesgoInherente in (3,4)  " _
                & "    AND ao.idArea IN (" _
                & "          SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040406'" _
                & "          UNION" _
                & "          SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040406'" _
                & "          )"
            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The empty-string rule is the same as in the Elegibles method: "" or Nothing means
            ' every area.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            ' Any database error raised by ExecuteQuery propagates to the caller unchanged,
            ' because this method has no handling.
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Returns the full compliance candidate set, with no check against Sitio or
        ''' AreasConOficinasPruebas. For the same idEstudio and idArea, its areas are the union of
        ''' what the Elegibles and Elegidas methods return.
        ''' </summary>
        Public Function AreasOrganizacionalesPruebasdeCumplimiento(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same columns, joins and thresholds as the two previous queries, without the final
            ' idArea IN / NOT IN filter.
            Dim sql As String = "    SELECT DISTINCT eao.idEstudioArea, ao.idArea, ao.nombreArea, " _
                & "    (Convert(varchar, ao.idArea)+ ' - '+ao.nombreArea) as identificadorNombre, '' as oficinaSeleccionPruebas," _
                & "    1 as  AreaComoSitio" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion in (1,2)  " _
                & "    AND ri.valorRiesgoInherente in (3,4)"
            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' An empty idArea again becomes DBNull so the ISNULL in the WHERE clause matches all
            ' areas.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Keeps threats with inherent risk 3 or 4 but protection value strictly above 2, the
        ''' opposite side of the compliance split. The test runs per threat row before DISTINCT. So
        ''' an area with one threat at protection 2 and another at protection 3 appears both here
        ''' and in AreasOrganizacionalesPruebasdeCumplimiento. An area whose only risk-3/4 threat
        ''' has protection 3 appears only here.
        ''' </summary>
        Public Function AreasOrganizacionalesPruebasSustantivasParaValidarEstados(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The output columns match those of the compliance queries, including the constant
            ' oficinaSeleccionPruebas and AreaComoSitio columns.
            Dim sql As String = "    SELECT DISTINCT eao.idEstudioArea, ao.idArea, ao.nombreArea, " _
                & "    (Convert(varchar, ao.idArea)+ ' - '+ao.nombreArea) as identificadorNombre, '' as oficinaSeleccionPruebas," _
                & "    1 as  AreaComoSitio" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion > 2  " _
                & "    AND ri.valorRiesgoInherente in (3,4)"
            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' An empty or Nothing idArea becomes DBNull, which makes the area condition always
            ' true.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function


        ''' <summary>
        ''' Returns whole AreasConOficinasPruebas rows for one study and one idEtapa code,
        ''' optionally for a single area. idEtapa is compared exactly, so a NULL or mismatched code
        ''' returns an empty table. idArea has no default here, so callers must pass "" explicitly
        ''' to get all areas.
        ''' </summary>
        Public Function AreasConOficinasPruebas(idEstudio As Integer, idEtapa As String, idArea As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' SELECT * makes the result's columns follow the table definition, so the DataSet
            ' shape changes whenever that table does.
            Dim sql As String = "  SELECT *  FROM AreasConOficinasPruebas  WHERE idEstudio = @idEstudio  AND idEtapa = @idEtapa  AND idArea = isnull(@idArea, idArea) "
            Dim data As New DataSet
            ' params(2) holds three elements, matching @idEstudio, @idEtapa and @idArea.
            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEtapa", idEtapa)
            ' As in the other methods, "" or Nothing is sent as DBNull and matches every area
            ' through isnull(@idArea, idArea).
            If idArea = "" Then
                params(2) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(2) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Uses the same protection-above-2 filter as
        ''' AreasOrganizacionalesPruebasSustantivasParaValidarEstados, but returns ao.tieneOficinas
        ''' and eao.idEstudio instead of the two constant columns. There is no check against Sitio
        ''' or AreasConOficinasPruebas, so areas already recorded for any stage are included.
        ''' </summary>
        Public Function AreasOrganizacionalesPruebasSustantivas(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' DISTINCT runs over all six selected columns. One row per study area results only as
            ' long as tieneOficinas and the name are single-valued per area, which the one-to-one
            ' join on idArea provides.
            Dim sql As String = "    SELECT DISTINCT  eao.idEstudioArea, ao.idArea, ao.nombreArea, ao.tieneOficinas, " _
                & " eao.idEstudio,      ( CONVERT(varchar, ao.idArea)+ ' - '+ao.nombreArea) as identificadorNombre " _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion > 2  " _
                & "    AND ri.valorRiesgoInherente in (3,4)"
            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' "" or Nothing selects all areas through DBNull; anything else restricts to that
            ' idArea.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Lists stage '040406' entries, from Sitio and from AreasConOficinasPruebas, whose area no
        ''' longer meets the compliance test of risk 3–4 with protection 1–2. An example is an area
        ''' whose only qualifying threat now has seleccion 0 or protection 3. Each returned row
        ''' carries idEstudioArea and idEtapa from its source table.
        ''' </summary>
        Public Function AreasOrganizacionalesqueyanosondePruebasdeCumplimiento(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Each UNION branch repeats the compliance join chain in its own NOT IN subquery.
            ' UNION drops a row only when all four columns match across branches. @idArea narrows
            ' only those subqueries, not the outer Sitio and AreasConOficinasPruebas rows. With
            ' idArea 12 supplied, the result holds every recorded area except 12, and 12 is
            ' included too if it fails the test.
            Dim sql As String = "  SELECT idArea,idEstudio,idEtapa,idEstudioArea" _
                & "  FROM sitio" _
                & "  WHERE idEstudio=@idEstudio" _
                & "  and idEtapa='040406'" _
                & "  and idArea NOT IN" _
                & "  (" _
                & "    SELECT DISTINCT ao.idArea" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion in (1,2)  " _
                & "    AND ri.valorRiesgoInherente in (3,4)" _
                & " )" _
                & "  UNION" _
                & "  SELECT idArea,idEstudio,idEtapa,idEstudioArea" _
                & "  FROM AreasConOficinasPruebas " _
                & "  WHERE idEstudio=@idEstudio" _
                & "  AND idEtapa='040406'" _
                & "  AND idArea NOT IN" _
                & "  (" _
                & "    SELECT DISTINCT ao.idArea" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion in (1,2)  " _
                & "    AND ri.valorRiesgoInherente in (3,4)" _
                & " )" _
                & "  "

            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' "" or Nothing is bound as DBNull, so both subqueries cover every area of the study.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' The substantive counterpart of the previous method. It lists idEtapa '040407' entries in
        ''' Sitio or AreasConOficinasPruebas whose area has no selected threat with risk 3–4 and
        ''' protection above 2. For instance, an area whose remaining risk-4 threat now has
        ''' protection 2 is returned.
        ''' </summary>
        Public Function AreasOrganizacionalesqueyanosondePruebasdeSustantivas(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' This query has the same structure as the compliance version, with '040407' and
            ' valorProteccion > 2 in place of '040406' and in (1,2). Here too @idArea narrows only
            ' the two NOT IN subqueries, and the outer rows stay unfiltered by area.
            Dim sql As String = "  SELECT idArea,idEstudio,idEtapa,idEstudioArea" _
                & "  FROM sitio" _
                & "  WHERE idEstudio=@idEstudio" _
                & "  and idEtapa='040407'" _
                & "  and idArea NOT IN" _
                & "  (" _
                & "    SELECT DISTINCT ao.idArea" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion > 2  " _
                & "    AND ri.valorRiesgoInherente in (3,4)" _
                & " )" _
                & "  UNION" _
                & "  SELECT idArea,idEstudio,idEtapa,idEstudioArea " _
                & "  FROM AreasConOficinasPruebas " _
                & "  WHERE idEstudio=@idEstudio" _
                & "  AND idEtapa='040407'" _
                & "  AND idArea NOT IN" _
                & "  (" _
                & "    SELECT DISTINCT ao.idArea" _
                & "    FROM EstudioArea eao" _
                & "    INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "    INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea " _
                & "    INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "    INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza " _
                & "    INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo " _
                & "    INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "    INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " _
                & "    INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion " _
                & "    INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "    INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "    INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "    INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion " _
                & "    INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "    INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "    WHERE eao.idEstudio = @idEstudio  " & vbTab & "  AND ao.idArea= ISNULL(@idArea,ao.idArea)  " _
                & "    AND pe.valorProteccion > 2  " _
                & "    AND ri.valorRiesgoInherente in (3,4)" _
                & " )" _
                & " "

            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' The empty-string-to-DBNull rule matches the other methods; only the inner subqueries
            ' consume @idArea.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idArea", idArea)
            End If
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function


        ''' <summary>
        ''' Returns study areas with a selected threat at risk 3–4 and protection above 2 that are
        ''' not yet taken for idEtapa '040407'. Only Sitio rows with idSitioDebilidad NULL count as
        ''' taken, plus any AreasConOficinasPruebas row for that code. An area whose only '040407'
        ''' Sitio rows carry an idSitioDebilidad therefore stays eligible. Rows come back ordered by
        ''' idArea.
        ''' </summary>
        Public Function ConsultarAreaEtapa5Elegibles(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' DISTINCT gives one row per area. ORDER BY ao.idArea works with DISTINCT because
            ' ao.idArea is in the select list. There is no @idArea filter, so all areas of the
            ' study are considered.
            Dim sql As String = "      SELECT DISTINCT ao.idArea, ao.nombreArea, ao.tieneOficinas, eao.idEstudioArea, eao.idEstudio," _
                & "      (Convert(VarChar, ao.idArea) + ' - ' + ao.nombreArea) AS identificadorNombre, '' AS oficinaSeleccionPruebas, 1 AS AreaComoSitio" _
                & "       FROM EstudioArea eao" _
                & "       INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "        INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea" _
                & "       INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "        INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza" _
                & "         INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo" _
                & "         INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "        INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa" _
                & "      INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion" _
                & "       INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "       INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "       INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "        INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion" _
                & "         INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "        INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "        WHERE eao.idEstudio = @idEstudio" _
                & "          AND pe.valorProteccion > 2" _
                & "         AND ri.valorRiesgoInherente in (3,4)" _
                & "          AND ao.idArea NOT IN (" _
                & "             SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040407' AND idSitioDebilidad IS NULL" _
                & "             UNION" _
                & "              SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040407'" _
                & "             )" _
                & "      ORDER BY ao.idArea "
            Dim data As New DataSet
            ' params(0) declares a single element, enough for the one @idEstudio parameter this
            ' SQL uses.
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        Public Function ConsultarAreaEtapa5Elegidas(idEstudio As Integer, Optional idArea As String = "") As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The join chain and thresholds must stay identical to those in
            ' ConsultarAreaEtapa5Elegibles for the two lists to partition the candidates. The only
            ' difference is IN instead of NOT IN.
            Dim sql As String = "     SELECT DISTINCT ao.idArea, ao.nombreArea, ao.tieneOficinas, eao.idEstudioArea, eao.idEstudio," _
                & "      (Convert(VarChar, ao.idArea) + ' - ' + ao.nombreArea) AS identificadorNombre, '' AS oficinaSeleccionPruebas, 1 AS AreaComoSitio" _
                & "        FROM EstudioArea eao" _
                & "       INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea" _
                & "        INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea" _
                & "         INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" _
                & "        INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza" _
                & "       INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo" _
                & "         INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa" _
                & "        INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa" _
                & "        INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion" _
                & "      INNER JOIN ProtExistenteRiesgoResidual p  ON pe.idProteccion = p.idProteccion" _
                & "       INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion" _
                & "        INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion" _
                & "        INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion" _
                & "         INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel" _
                & "        INNER JOIN NivelRiesgo nr2 ON   p.idNivel = nr2.idNivel" _
                & "        WHERE eao.idEstudio = @idEstudio" _
                & "          AND pe.valorProteccion > 2" _
                & "         AND ri.valorRiesgoInherente in (3,4)" _
                & "          AND ao.idArea IN (" _
                & "              SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040407'  AND idSitioDebilidad IS NULL" _
                & "            UNION" _
                & "              SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040407'" _
                & "              )" _
                & "      ORDER BY ao.idArea "
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            ' Only @idEstudio is bound; the SQL text contains no other parameter.
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function


        ''' <summary>
        ''' Lists each '040407' Sitio row of the study that has idSitioDebilidad set, with area,
        ''' zone and office names. The LEFT JOINs keep sites with no zone, office or checklist row,
        ''' and those name columns come back NULL. idSitioSeleccionado reads 0 when there is no
        ''' checklist row or its value is NULL. With no DISTINCT, a site with two SitioCheckList
        ''' rows appears twice.
        ''' </summary>
        Public Function ConsultarAreaEtapa6(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The area join is INNER, so a site whose idArea has no AreaOrganizacional row is
            ' omitted, while missing zones or offices are not.
            Dim sql As String = "SELECT " _
                & "Sitio.idSitio, " _
                & "Sitio.idArea, " _
                & "AreaOrganizacional.nombreArea, " _
                & "Sitio.idZona, " _
                & "ZonaGeografica.nombreZona, " _
                & "Sitio.idOficina, " _
                & "Oficina.nombreOficina, " _
                & "(Convert(VarChar, Sitio.idArea) + ' - ' + AreaOrganizacional.nombreArea) AS identificadorNombre  , ISNULL(SitioCheckList.idSitioSeleccionado, 0) AS idSitioSeleccionado " _
                & "FROM Sitio " _
                & "LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio " _
                & "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " _
                & "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " _
                & "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " _
                 & "WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' AND Sitio.idSitioDebilidad IS NOT NULL"
            
            ' The DataSet is filled by ExecuteQuery and returned with whatever tables the service
            ' creates.
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Same rows as ConsultarAreaEtapa6, kept only where the checklist value is non-zero. A
        ''' site with no checklist row, or with a NULL or 0 idSitioSeleccionado, is dropped because
        ''' ISNULL turns the first two cases into 0.
        ''' </summary>
        Public Function ConsultarAreaEtapa6Elegidas(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = " SELECT Sitio.idSitio, Sitio.idArea, AreaOrganizacional.nombreArea, Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idOficina, Oficina.nombreOficina, (Convert(VarChar, Sitio.idArea) + ' - ' + AreaOrganizacional.nombreArea) AS identificadorNombre  , ISNULL(SitioCheckList.idSitioSeleccionado, 0) AS idSitioSeleccionado FROM Sitio LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina"
            ' The WHERE clause starts with a space so it does not run into the last LEFT JOIN's
            ' column name when concatenated.
            sql += " WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' AND Sitio.idSitioDebilidad IS NOT NULL"
            ' Filtering on the ISNULL expression rather than the raw column keeps the NULL from an
            ' unmatched LEFT JOIN from slipping through, since NULL <> 0 would not be true anyway.
            sql += " AND ISNULL(SitioCheckList.idSitioSeleccionado, 0)  <> 0 "
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Returns each area, once, that has at least one '040407' weak site, meaning a site with
        ''' idSitioDebilidad set, marked with a non-zero checklist value. If area 5 has site X
        ''' checked and site Y unchecked, the outer query finds both sites, the IN test passes for
        ''' area 5, and DISTINCT reduces them to a single '5 - name' row.
        ''' </summary>
        Public Function ConsultarPorAreaSeleccionada(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' DISTINCT on idArea and identificadorNombre is what collapses multiple sites and
            ' multiple checklist rows per area into one row.
            Dim sql As String = " SELECT DISTINCT Sitio.idArea, (Convert(VarChar, Sitio.idArea) + ' - ' + AreaOrganizacional.nombreArea) AS identificadorNombre  FROM Sitio LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina"
            sql += " WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' AND Sitio.idSitioDebilidad IS NOT NULL"
            ' The subquery applies the selected-site test; the outer query only maps the
            ' qualifying area ids back to their names.
            sql += " AND Sitio.IdArea IN ("
            ' Each appended fragment begins with a space and tab, so SQL keywords stay separated
            ' from the previous fragment's last token.
            sql += " " & vbTab & "  SELECT DISTINCT Sitio.idArea "
            sql += " " & vbTab & "  FROM Sitio "
            sql += " " & vbTab & "  LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio "
            sql += " " & vbTab & "  INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea  "
            sql += " " & vbTab & "  LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona "
            sql += " " & vbTab & "  LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina  "
            sql += " " & vbTab & "  WHERE Sitio.idEstudio = @idEstudio "
            sql += " " & vbTab & "  AND Sitio.idEtapa = '040407' "
            sql += " " & vbTab & "  AND Sitio.idSitioDebilidad IS NOT NULL "
            ' As in ConsultarAreaEtapa6Elegidas, ISNULL treats a site without a checklist row as
            ' not selected.
            sql += " " & vbTab & "  AND ISNULL(SitioCheckList.idSitioSeleccionado, 0)  <> 0 "
            sql += " " & vbTab & ") "
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)
            Return data
        End Function
        ''' <summary>
        ''' Gives every '040407' site of the study a SitioCheckList row if it has none, whether or
        ''' not idSitioDebilidad is set. Running it twice inserts nothing the second time. The
        ''' insert supplies only idSitio, so idSitioSeleccionado and other columns are not set by
        ''' this statement.
        ''' </summary>
        Public Sub AgregaSitioDebil(idEstudio As Integer)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The NOT IN checks against every SitioCheckList row, not just this study's, so a site
            ' already holding a row from any source is skipped.
            Dim sql As String = "INSERT INTO SitioCheckList (idSitio) SELECT Sitio.idSitio FROM Sitio WHERE idEstudio = @idEstudio AND idEtapa = '040407' AND Sitio.idSitio NOT IN ( SELECT idSitio FROM SitioCheckList)"
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' ExecuteNonQuery returns no rows, and the Sub reports nothing back to the caller.
            db.ExecuteNonQuery(sql, CommandType.Text, params)
        End Sub
        ''' <summary>
        ''' Inserts one SitioCheckList row for a single site, making it visible to the checklist
        ''' joins. Unlike AgregaSitioDebil it does not look for an existing row first, so any
        ''' handling of a repeat insert depends on SitioCheckList's constraints.
        ''' </summary>
        Public Sub AgregaSitioDebilSeleccionado(idSitio As Integer)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "INSERT INTO SitioCheckList (idSitio) " _
                               & " VALUES (@idSitio) "
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            ' idSitio is bound as a parameter, and its value is not checked against Sitio here.
            params(0) = New CmdParameter("@idSitio", idSitio)
            db.ExecuteNonQuery(sql, CommandType.Text, params)
        End Sub
        ''' <summary>
        ''' Removes every SitioCheckList row for the site. Afterwards ConsultarAreaEtapa6 reports
        ''' its idSitioSeleccionado as 0, and the site leaves ConsultarAreaEtapa6Elegidas and
        ''' ConsultarPorAreaSeleccionada. A later AgregaSitioDebil call re-seeds a row for it.
        ''' </summary>
        Public Sub EliminaSitioDebilSeleccionado(idSitio As Integer)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "  DELETE FROM SitioCheckList  " _
                               & " WHERE idSitio = @idSitio "
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            ' Deleting a site with no checklist rows affects zero rows and raises no error from
            ' the SQL itself.
            params(0) = New CmdParameter("@idSitio", idSitio)
            db.ExecuteNonQuery(sql, CommandType.Text, params)
        End Sub
        ''' <summary>
        ''' Lists every '040407' Sitio row of the study with its area name. tieneOficinas is derived
        ''' per site, 1 when the site has an idOficina and 0 otherwise, rather than read from
        ''' AreaOrganizacional. With no DISTINCT, an area with three sites appears three times.
        ''' </summary>
        Public Function ConsultarAreaEtapa7(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Str right-aligns the number in a 10-character field, and LTrim strips the padding.
            ' Area 7 named Caja therefore yields '7 - Caja' rather than '         7 - Caja'.
            Dim sql As String = "SELECT AreaOrganizacional.idArea, " _
                            & "AreaOrganizacional.nombreArea, " _
                        & "Sitio.idEstudioArea, " _
                        & "Sitio.idEstudio, " _
                        & "LTrim(Str(AreaOrganizacional.idArea)) + ' - ' + AreaOrganizacional.nombreArea AS identificadorNombre, " _
                            & "CASE WHEN Sitio.idOficina IS NULL THEN 0 ELSE 1 END AS tieneOficinas " _
                        & "FROM AreaOrganizacional " _
                        & "INNER JOIN Sitio ON Sitio.idArea = AreaOrganizacional.idArea " _
                        & "WHERE Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407'"

            Dim data As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' ExecuteQuery receives the whole params array, whose first element binds @idEstudio.
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

        ''' <summary>
        ''' Reports the study's '040407' Sitio rows that have idSitioDebilidad NULL, joined to
        ''' office and zone. Only areas meeting the substantive test (a selected threat with risk
        ''' 3–4 and protection above 2) and having a RiesgoResidual entry for that risk–protection
        ''' pair are included. Rows are ordered by idArea.
        ''' </summary>
        Public Function ReportarAreaEtapa5(idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' OficinaElegida is 1 when a '040407' Sitio row exists with the same area, office and
            ' zone, else 0. For a site with office 3 and zone 2, the subquery finds that very
            ' site, so the value is 1. With a NULL office or zone the equality fails and ISNULL
            ' yields 0. The derived table ValoresPEyRI joins with comma syntax. Its INNER JOIN to
            ' RiesgoResidual drops an area whose value pair has no RiesgoResidual row. Sitio joins
            ' on idArea only, with its study and stage tested in the WHERE clause.
            Dim sql As String = "SELECT DISTINCT a.idArea, " _
                        & "a.nombreArea, " _
                        & "a.tieneOficinas, " _
                        & "ea.idEstudioArea, " _
                        & "ea.idEstudio, " _
                    & "Sitio.idSitio, " _
                            & "(Convert(VarChar, a.idArea) + ' - ' + a.nombreArea) AS identificadorNombre, " _
                            & "'' AS oficinaSeleccionPruebas, " _
                        & "1 AS AreaComoSitio, " _
                        & "Oficina.idOficina, " _
                        & "Oficina.nombreOficina, " _
                        & "ZonaGeografica.IdZona, " _
                        & "zonaGeografica.nombreZona, " _
                      & "IsNull((SELECT TOP 1 1 FROM Sitio" _
                      & " WHERE idArea = a.idArea AND idOficina = oficina.idOficina" _
                      & " AND idZona = ZonaGeografica.idZona AND idEtapa = '040407'), 0) AS OficinaElegida " _
                      & "FROM AreaOrganizacional a " _
                      & "INNER JOIN EstudioArea ea ON ea.idArea = a.idArea " _
                      & "INNER JOIN EstudioAmenazaArea eaa ON ea.idEstudioArea = eaa.idEstudioArea " _
                      & "INNER JOIN EstudioAmenaza eam ON eaa.idEstudioAmenaza= eam.idEstudioAmenaza " _
                      & "INNER JOIN Sitio ON Sitio.idArea = a.idArea " _
                      & "LEFT JOIN Oficina ON Sitio.idOficina = Oficina.idOficina " _
                      & "LEFT JOIN ZonaGeografica ON Sitio.idZona = ZonaGeografica.idZona " _
                      & "WHERE ea.idEstudio = @idEstudio AND eam.seleccion = 1 " _
                      & "AND a.idArea IN " _
                      & "( " _
                      & "SELECT DISTINCT ValoresPEyRI.idArea " _
                      & "FROM (SELECT eao.idEstudioArea, ao.idArea, ao.nombreArea, a.idAmenaza," _
                      & " a.descripcionAmenaza,valorRiesgoInherente,pe.valorProteccion," _
                      & " (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS RiesgoInherente," _
                      & " (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS ProteccionExistente, nr1.colorNivel AS colorNivel" _
                      & " FROM EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, Amenaza a," _
                      & " RiesgoInherente ri, RiesgoInherenteEmpresa rie, ProtExistenteRiesgoResidual pe," _
                      & " ProtExistenteRiesgoResidualEmpresa pee, DescripcionModificada dri, DescripcionModificada dpe," _
                      & " DescripcionModificada drr, NivelRiesgo nr1, NivelRiesgo nr2," _
                      & " ProtExistenteRiesgoResidual p WHERE eao.idEstudio = @idEstudio" _
                      & " AND eao.idArea = ao.idArea" _
                      & " AND eao.idEstudioArea = eaa.idEstudioArea" _
                      & " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" _
                      & " AND ea.idAmenaza = a.idAmenaza" _
                      & " AND ea.seleccion = 1" _
                      & " AND ea.idRiesgoInherente = ri.idRiesgo" _
                      & " AND ri.idRiesgo = rie.idRiesgo" _
                      & " AND rie.idDescripcion = dri.idDescripcion" _
                      & " AND rie.idEmpresa = ea.idEmpresa" _
                      & " AND ea.idProteccionEmpresa = pee.idProteccionEmpresa" _
                      & " AND pee.idProteccion = pe.idProteccion" _
                      & " AND pee.idDescripcionPE = dpe.idDescripcion" _
                      & " AND pee.idDescripcionRR = drr.idDescripcion" _
                      & " AND pee.idEmpresa = ea.idEmpresa" _
                      & " AND p.idNivel = nr2.idNivel" _
                      & " AND ri.idNivel = nr1.idNivel" _
                      & " AND pe.idProteccion = p.idProteccion" _
                      & " ) AS ValoresPEyRI" _
                      & " INNER JOIN dbo.RiesgoResidual" _
                      & " ON RiesgoResidual.valorRiesgoInherente = ValoresPEyRI.valorRiesgoInherente" _
                      & " AND RiesgoResidual.valorProteccion = ValoresPEyRI.valorProteccion" _
                      & " INNER JOIN Descripcionmodificada" _
                      & " ON RiesgoResidual.idDescripcionRR = DescripcionModificada.idDescripcion" _
                      & " INNER JOIN NivelRiesgo" _
                      & " ON RiesgoResidual.idNivel = NivelRiesgo.idNivel" _
                      & " WHERE ValoresPEyRI.ValorProteccion > 2" _
                      & " AND ValoresPEyRI.valorRiesgoInherente IN (3, 4)" _
                      & " )" _
                      & " AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407'" _
                      & " AND Sitio.idSitioDebilidad IS NULL" _
                      & " ORDER BY a.idArea "

            ' The DataSet is filled in place by ExecuteQuery and then returned.
            Dim data As New DataSet
            Dim params(0) As CmdParameter
            ' @idEstudio is used three times in the SQL, for EstudioArea, the derived table and
            ' Sitio, but one parameter binding covers all uses.
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(data, sql, CommandType.Text, params)

            Return data
        End Function

    End Class

End Namespace
