' Reads and maintains the link between a study's critical figures, its threats and its selected
' audit techniques, all through parameterized SQL run on the database service from the locator.
' Figures are tied to threats in CifrasCriticasPorAmenaza, and each such link row is tied to
' techniques in TecnicaAuditoriaCifraCritica. The link key idCifraCriticaAmenaza is what the
' technique methods take as their figure argument. ConsolidarAmenazaE7 lists the threats that
' qualify for a study, and EliminaCifrasNopasanElegidas deletes figure links whose threat falls
' outside that same set. EliminaCifraAmenaza groups four deletes into one transaction, and the
' report methods flatten these links with areas, sites, scenarios and objectives.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Namespace audEtapaSiete
''' <summary>
''' Holds no fields, so instances share no state. Every method resolves the database service anew
''' and builds its own parameter array before making a single call.
''' </summary>
Public Class audCifra

    ''' <summary>
    ''' Removes figure-to-threat links for one study when the linked threat is not among the threats
    ''' that ConsolidarAmenazaE7 returns for that study. Rows are matched by study alone, with no
    ''' company filter. The two queries repeat the same subquery, so a change to the qualifying
    ''' rules must be made in both places.
    ''' </summary>
    Public Sub EliminaCifrasNopasanElegidas(ByVal idEstudio As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' The outer DELETE joins CifrasCriticas so that the study filter applies to the figure's
        ' study. The NOT IN subquery unions two branches. The first branch keeps selected threats
        ' (seleccion=1) whose protection value is above 2 and whose inherent risk value is 3 or 4,
        ' in areas that have a stage-'040407' site with no weakness or that are listed in
        ' AreasConOficinasPruebas. The second branch keeps threats whose compliance at a weakness
        ' site of that stage is 80 or less. For example, protection 3 with inherent risk 4
        ' qualifies, but protection 2 does not.
        sql = " DELETE CifrasCriticasPorAmenaza " & _
              " FROM CifrasCriticasPorAmenaza " & _
              " INNER JOIN CifrasCriticas on CifrasCriticas.idCifra= CifrasCriticasPorAmenaza.idCifraCritica " & _
              " WHERE idEstudio=@idEstudio " & _
              " AND idAmenaza NOT IN ( " & _
              " 	SELECT DISTINCT AmenazasConsolidadasE7.idAmenaza " & _
              " 	FROM ( " & _
              "        SELECT DISTINCT a.idAmenaza " & _
              "        FROM EstudioArea eao   " & _
              "          INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea   " & _
              "          INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea  " & _
              "          INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" & _
              "          INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
              "        " & _
              "          INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo   " & _
              "     " & _
              "          INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa  " & _
              "      " & _
              "          INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
              "       " & _
              "          INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion  " & _
              "       " & _
              "          INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion   " & _
              "          INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion   " & _
              "          INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion  " & _
              "     " & _
              "          INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel   " & _
              "          INNER JOIN NivelRiesgo nr2 ON   pe.idNivel = nr2.idNivel    " & _
              "             INNER JOIN RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente        " & _
              "        AND RiesgoResidual.valorproteccion=pe.valorproteccion" & _
              "          INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
              "      " & _
              "          INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
              "   " & _
              "       WHERE eao.idEstudio = @idEstudio   " & _
              "         AND pe.valorProteccion >2  " & _
              "        AND ri.valorRiesgoInherente in (3,4) " & _
              "        " & _
              "          AND ao.idArea IN ( " & _
              "              SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040407'  AND idSitioDebilidad IS NULL " & _
              "            UNION " & _
              "              SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040407' " & _
              "             ) " & _
              "     " & _
              " 	  UNION ALL " & _
              " 	  SELECT DISTINCT Amenaza.idAmenaza " & _
              " 	  FROM Amenaza " & _
              " 	  INNER JOIN EstudioAmenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza " & _
              " 	  INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " & _
              " 	  INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " & _
              " 	  INNER JOIN SitiosDebilidad ON SitiosDebilidad.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
              " 	  INNER JOIN Sitio ON Sitio.idSitioDebilidad = SitiosDebilidad.idSitioDebilidad " & _
              " 	  AND Sitio.idEstudio = EstudioAmenaza.idEstudio " & _
              " 	  INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " & _
              " 	  INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " & _
              " 	  INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE " & _
              " 	  INNER JOIN NivelRiesgo AS nrResidual ON nrResidual.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " & _
              " 	  INNER JOIN DescripcionModificada AS dmResidual ON dmResidual.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
              " 	  WHERE EstudioAmenaza.idEstudio = @idEstudio " & _
              " 	  AND Sitio.idSitioDebilidad IS NOT NULL " & _
              "  	  AND EvaluacionCumplimientoPorAmenazaYSitio.PorcentajeCumplimiento <= 80 " & _
              " 	  AND Sitio.idEtapa = '040407'  " & _
              "     		AND Sitio.IdArea IN ( " & _
              "      	  SELECT DISTINCT Sitio.idArea  " & _
              "      	  FROM Sitio  " & _
              "      	  LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
              "      	  INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea   " & _
              "      	  LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona  " & _
              "      	  LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina   " & _
              "      	  WHERE Sitio.idEstudio = @idEstudio  " & _
              "      	  AND Sitio.idEtapa = '040407'  " & _
              "    	  AND Sitio.idSitioDebilidad IS NOT NULL  " & _
              "      	  AND ISNULL(SitioCheckList.idSitioSeleccionado, 0)  <> 0  " & _
              "      	)   " & _
              " 	) AS AmenazasConsolidadasE7 " & _
              " ) "

        ' A single parameter is enough because every occurrence of @idEstudio in the statement
        ' binds to it by name, including those inside both subquery branches.
        Dim paramsfil(0) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteNonQuery(sql, CommandType.Text, paramsfil)
    End Sub

    ''' <summary>
    ''' Returns every column of both tables for each figure-to-threat link of the given company and
    ''' study. Figures with no linked threat drop out because of the inner join.
    ''' </summary>
    Public Function ConsultarCifrasCriticasPorAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT * FROM CifrasCriticas INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica WHERE CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idEstudio = @idEstudio"
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Looks up the link row for one threat and figure pair. An empty table means the pair is not
    ''' linked yet. AgregaCifraAmenaza does no such check itself, so callers that need to avoid
    ''' duplicates must call this first.
    ''' </summary>
    Public Function ExisteCifraCriticaPorAmenaza(ByVal idAmenaza As Integer, ByVal idCifra As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT * FROM CifrasCriticasPorAmenaza WHERE idAmenaza = @idAmenaza AND idCifraCritica = @idCifra "
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idAmenaza", idAmenaza)
        paramsfil(1) = New CmdParameter("@idCifra", idCifra)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Fetches a single figure by its id, and only if it also belongs to the given company and
    ''' study. A figure from another study yields no rows.
    ''' </summary>
    Public Function ConsultarCifrasCriticas(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCifra As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT * FROM CifrasCriticas WHERE idEmpresa = @idEmpresa AND idEstudio = @idEstudio AND idCifra = @idCifra"
        Dim rs As New DataSet
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        paramsfil(2) = New CmdParameter("@idCifra", idCifra)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the qualifying threats of a study as id and description pairs. The qualifying rules
    ''' are the same as the subquery used by EliminaCifrasNopasanElegidas.
    ''' </summary>
    Public Function ConsolidarAmenazaE7(ByVal idEstudio As Integer) As System.Data.DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' Each branch already selects DISTINCT, but UNION ALL keeps a threat that appears in both
        ' branches twice. The outer SELECT DISTINCT collapses those duplicates, so a threat that
        ' passes both the risk rule and the compliance rule is returned once. The many inner joins
        ' to description and level tables add no columns to the result. They act only as filters,
        ' so a threat whose risk, protection or residual-risk row has no matching description or
        ' level is left out.
        sql = "  SELECT DISTINCT AmenazasConsolidadasE7.idAmenaza, AmenazasConsolidadasE7.descripcionAmenaza " & _
              " FROM ( " & _
              "     SELECT DISTINCT a.idAmenaza, a.descripcionAmenaza " & _
              "      FROM EstudioArea eao   " & _
              "        INNER JOIN  AreaOrganizacional ao ON eao.idArea = ao.idArea   " & _
              "        INNER JOIN EstudioAmenazaArea eaa ON   eao.idEstudioArea = eaa.idEstudioArea AND eao.idEstudioArea = eaa.idEstudioArea  " & _
              "        INNER JOIN EstudioAmenaza ea ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza  AND ea.seleccion=1" & _
              "        INNER JOIN Amenaza a ON ea.idAmenaza = a.idAmenaza  " & _
              "      " & _
              "        INNER JOIN RiesgoInherente ri   ON ea.idRiesgoInherente = ri.idRiesgo   " & _
              " " & _
              "        INNER JOIN RiesgoInherenteEmpresa rie ON ri.idRiesgo = rie.idRiesgo   AND rie.idEmpresa = ea.idEmpresa  " & _
              "    " & _
              "        INNER JOIN ProtExistenteRiesgoResidualEmpresa pee   ON pee.idEmpresa = ea.idEmpresa AND ea.idProteccionEmpresa = pee.idProteccionEmpresa  " & _
              "   " & _
              "        INNER JOIN ProtExistenteRiesgoResidual pe   ON   pee.idProteccion = pe.idProteccion  " & _
              "   " & _
              "        INNER JOIN DescripcionModificada dri   ON rie.idDescripcion = dri.idDescripcion   " & _
              "        INNER JOIN DescripcionModificada dpe ON pee.idDescripcionPE = dpe.idDescripcion   " & _
              "        INNER JOIN DescripcionModificada drr ON pee.idDescripcionRR = drr.idDescripcion  " & _
              "   " & _
              "        INNER JOIN NivelRiesgo nr1  ON   ri.idNivel = nr1.idNivel   " & _
              "        INNER JOIN NivelRiesgo nr2 ON   pe.idNivel = nr2.idNivel    " & _
              "           INNER JOIN RiesgoResidual ON RiesgoResidual.valorriesgoinherente = ri.valorriesgoinherente        " & _
              "      AND RiesgoResidual.valorproteccion=pe.valorproteccion " & _
              "        INNER JOIN descripcionmodificada ON RiesgoResidual.idDescripcionRR = descripcionmodificada.idDescripcion   " & _
              " " & _
              "        INNER JOIN nivelriesgo ON RiesgoResidual.idNivel = nivelriesgo.idNivel   " & _
              " " & _
              "        WHERE eao.idEstudio = @idEstudio   " & _
              "           AND pe.valorProteccion >2  " & _
              "        AND ri.valorRiesgoInherente in (3,4) " & _
              "        " & _
              "        AND ao.idArea IN (  " & _
              "            SELECT idArea FROM Sitio WHERE idEstudio=@idEstudio AND idEtapa='040407'  AND idSitioDebilidad IS NULL " & _
              "          UNION " & _
              "            SELECT idArea FROM AreasConOficinasPruebas WHERE idEstudio=@idEstudio AND idEtapa='040407' " & _
              "            ) " & _
              " " & _
              "      UNION ALL " & _
              " " & _
              "      SELECT DISTINCT Amenaza.idAmenaza, Amenaza.descripcionAmenaza " & _
              "      FROM Amenaza " & _
              "      INNER JOIN EstudioAmenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza " & _
              "      INNER JOIN EvaluacionCumplimientoPorAmenazaYSitio ON EvaluacionCumplimientoPorAmenazaYSitio.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza " & _
              "      INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " & _
              "      INNER JOIN SitiosDebilidad ON SitiosDebilidad.idSitioSeleccionado = SitioCheckList.idSitioSeleccionado " & _
              "      INNER JOIN Sitio ON Sitio.idSitioDebilidad = SitiosDebilidad.idSitioDebilidad " & _
              "      AND Sitio.idEstudio = EstudioAmenaza.idEstudio " & _
              "      INNER JOIN RangosPorcentajeCumplimientoPEyRR ON RangosPorcentajeCumplimientoPEyRR.idRangoPorcentajeCumplimiento = EvaluacionCumplimientoPorAmenazaYSitio.idRangoPorcentajeCumplimiento " & _
              "      INNER JOIN NivelRiesgo ON NivelRiesgo.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoPE " & _
              "      INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionPE " & _
              "      INNER JOIN NivelRiesgo AS nrResidual ON nrResidual.idNivel = RangosPorcentajeCumplimientoPEyRR.idNivelRiesgoRR " & _
              "      INNER JOIN DescripcionModificada AS dmResidual ON dmResidual.idDescripcion = RangosPorcentajeCumplimientoPEyRR.idDescripcionRR " & _
              "      WHERE EstudioAmenaza.idEstudio = @idEstudio " & _
              "      AND Sitio.idSitioDebilidad IS NOT NULL " & _
              "      AND EvaluacionCumplimientoPorAmenazaYSitio.PorcentajeCumplimiento <= 80 " & _
              "      AND Sitio.idEtapa = '040407' " & _
              "  	    AND Sitio.IdArea IN ( " & _
              "  	        SELECT DISTINCT Sitio.idArea  " & _
              "  	        FROM Sitio  " & _
              "  	        LEFT JOIN SitioCheckList ON SitioCheckList.idSitio=Sitio.idSitio  " & _
              "  	        INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea   " & _
              "  	        LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona  " & _
              "  	        LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina   " & _
              "  	        WHERE Sitio.idEstudio = @idEstudio  " & _
              "  	        AND Sitio.idEtapa = '040407'  " & _
              "  	        AND Sitio.idSitioDebilidad IS NOT NULL  " & _
              "  	        AND ISNULL(SitioCheckList.idSitioSeleccionado, 0)  <> 0  " & _
              "  	        )   " & _
              "  ) AS AmenazasConsolidadasE7 "


        Dim rs As New DataSet
        Dim paramsfil(0) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the figures of a company and study that are not yet linked to any threat, which are
    ''' the figures still available for assignment.
    ''' </summary>
    Public Function CifraElegible(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' The subquery collects every idCifraCritica that is already linked for the same company
        ' and study. For example, if figures 1, 2 and 3 exist and only 2 has a link row, the
        ' result holds 1 and 3.
        sql = "SELECT idCifra, " & _
            "descripcion " & _
            "FROM CifrasCriticas " & _
            "WHERE idEmpresa = @idEmpresa " & _
            "AND idEstudio = @idEstudio " & _
            "AND idCifra NOT IN (SELECT CifrasCriticasPorAmenaza.idCifraCritica " & _
            "FROM CifrasCriticas " & _
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
            "WHERE CifrasCriticas.idEmpresa = @idEmpresa " & _
            "AND CifrasCriticas.idEstudio = @idEstudio) "
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the linked figures with their threat id. An empty idAmenaza returns the links for
    ''' every threat of the company and study, and any other value limits the result to that one
    ''' threat.
    ''' </summary>
    Public Function CifraElegida(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idAmenaza As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "SELECT CifrasCriticas.idCifra, " & _
            "CifrasCriticas.descripcion, CifrasCriticasPorAmenaza.idAmenaza " & _
            "FROM CifrasCriticas " & _
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
            "WHERE CifrasCriticas.idEmpresa = @idEmpresa " & _
            "AND CifrasCriticas.idEstudio = @idEstudio " & _
            "AND CifrasCriticasPorAmenaza.idAmenaza = IsNull(@idAmenaza, CifrasCriticasPorAmenaza.idAmenaza)"
        Dim rs As New DataSet
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        ' An empty string becomes DBNull. IsNull(@idAmenaza, column) then compares the column with
        ' itself, which matches every row whose idAmenaza is not null. With "15", only links to
        ' threat 15 remain.
        paramsfil(2) = New CmdParameter("@idAmenaza", IIf(idAmenaza = "", DBNull.Value, idAmenaza))
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Inserts one figure-to-threat link row. Nothing here prevents inserting the same pair twice,
    ''' so use ExisteCifraCriticaPorAmenaza to check first.
    ''' </summary>
    Public Sub AgregaCifraAmenaza(ByVal idAmenaza As Integer, ByVal idCifra As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "INSERT INTO CifrasCriticasPorAmenaza (idAmenaza, idCifraCritica) VALUES (@idAmenaza, @idCifraCritica) SELECT SCOPE_IDENTITY()"
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idAmenaza", idAmenaza)
        paramsfil(1) = New CmdParameter("@idCifraCritica", idCifra)
        db.ExecuteNonQuery(sql, CommandType.Text, paramsfil)
    End Sub

    ''' <summary>
    ''' Removes everything hanging off one figure for a company and study: its nonconformities, its
    ''' answers, its technique assignments and finally its threat links.
    ''' </summary>
    Public Sub EliminaCifraAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCifra As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The deletes themselves live in audDaoAjusteE7. This method only orders them and brackets
        ' them with the transaction calls on db.
        Dim ObjDaoAju As New audDaoAjusteE7
        ' The CifraPorAmenaza delete runs last, after the three deletes keyed by the same company,
        ' study and figure. All four run between BeginTran and CommitTran on this db. An exception
        ' rolls back and is rethrown, so the caller sees the failure.
        db.BeginTran()
        Try
            ObjDaoAju.EliminaCifraNoConformidad(idEmpresa, idEstudio, idCifra)
            ObjDaoAju.EliminaCifraRespuesta(idEmpresa, idEstudio, idCifra)
            ObjDaoAju.EliminaCifraTecnicaAuditoria(idEmpresa, idEstudio, idCifra)
            ObjDaoAju.EliminaCifraCifraPorAmenaza(idEmpresa, idEstudio, idCifra)
            db.CommitTran()
        Catch ex As Exception
            ' A failure from any of the four deletes lands here, so none of the calls after the
            ' failing one runs.
            db.RollbackTran()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the figure, link and threat columns for the chosen company and study. An empty
    ''' CifraCritica returns every link. Otherwise the value is matched against
    ''' idCifraCriticaAmenaza, which is the link row's key and not the figure id.
    ''' </summary>
    Public Function CifraAmenazaSeleccionada(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, Optional ByVal CifraCritica As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT * FROM CifrasCriticas " & _
        "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
        "INNER JOIN Amenaza ON Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
        "WHERE CifrasCriticas.idEstudio = @idEstudio " & _
        "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
        "AND CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = IsNull(@CifraCritica, CifrasCriticasPorAmenaza.idCifraCriticaAmenaza) "
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        paramsfil(1) = New CmdParameter("@idEmpresa", idEmpresa)
        ' An empty string is passed as DBNull, so the IsNull in the WHERE clause makes the filter
        ' a no-op. Any other text is handed to SQL Server as is for comparison with the key.
        paramsfil(2) = New CmdParameter("@CifraCritica", IIf(CifraCritica = "", DBNull.Value, CifraCritica))
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Same filter as CifraAmenazaSeleccionada, but each link is widened with the organizational
    ''' areas in which the study applied that threat.
    ''' </summary>
    Public Function ReporteCifraAmenazaSeleccionada(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, Optional ByVal CifraCritica As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' The area comes through EstudioAmenazaArea, which must pair the threat's EstudioAmenaza
        ' row with one of the study's EstudioArea rows. A link whose threat covers three study
        ' areas therefore yields three rows, and a threat tied to no area yields none.
        sql = "SELECT AreaOrganizacional.*, CifrasCriticas.*, Amenaza.*" & _
              "FROM CifrasCriticas " & _
              "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
              "INNER JOIN Amenaza ON Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
              "INNER JOIN Estudio ON Estudio.idEstudio = CifrasCriticas.idEstudio " & _
              "INNER JOIN EstudioArea On EstudioArea.idEstudio = Estudio.idEstudio " & _
              "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idAmenaza = Amenaza.idAmenaza AND EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
              "INNER JOIN EstudioAmenazaArea ON EstudioAmenazaArea.idEstudioAmenaza = EstudioAmenaza.idEstudioAmenaza AND EstudioAmenazaArea.idEstudioArea = EstudioArea.idEstudioArea " & _
              "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = EstudioArea.idArea " & _
              "WHERE CifrasCriticas.idEstudio = @idEstudio " & _
              "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
              "AND CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = IsNull(@CifraCritica, CifrasCriticasPorAmenaza.idCifraCriticaAmenaza)"
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        paramsfil(1) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(2) = New CmdParameter("@CifraCritica", IIf(CifraCritica = "", DBNull.Value, CifraCritica))
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the selected techniques of type 'S' or 'D' for a study that already have at least one
    ''' figure-threat link assigned to them within the same company and study. A display label is
    ''' added to each row.
    ''' </summary>
    Public Function CifraConTecnica(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' Str right-aligns the number in a padded field and LTrim removes the padding. Technique
        ' 12 named "Conteo" therefore becomes "12 - Conteo". Because of SELECT *, rows also carry
        ' every column of both joined tables.
        sql = "SELECT *, LTrim(Str(TecnicaAuditoria.id)) + ' - ' + TecnicaAuditoria.nombre AS nombreTecnica FROM TecnicaAuditoria " & _
            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " & _
            "WHERE TecnicaAuditoria.tipo IN ('S', 'D') " & _
            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
            "AND TecnicaAuditoria.idEmpresa = @idEmpresa " & _
            "AND TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada IN (SELECT TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada " & _
            "FROM TecnicaAuditoriaCifraCritica " & _
            "INNER JOIN CifrasCriticasPorAmenaza ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
            "WHERE CifrasCriticas.idEstudio = @idEstudio " & _
            "AND CifrasCriticas.idEmpresa = @idEmpresa)"
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the figure-threat links of a company and study that no technique has been assigned to
    ''' yet. Each row carries idCifraCriticaAmenaza, the value AgregaCifraTecnica expects as its
    ''' idCifra.
    ''' </summary>
    Public Function CifraTecnicaElegible(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' The subquery reads all of TecnicaAuditoriaCifraCritica with no study filter. A link
        ' assigned to any technique at all is excluded, whichever technique it was.
        sql = "SELECT CifrasCriticas.idCifra, " & _
        "CifrasCriticas.descripcion,  " & _
        "CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
        "FROM CifrasCriticas " & _
        "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
        "WHERE CifrasCriticas.idEmpresa = @idEmpresa " & _
        "AND CifrasCriticas.idEstudio = @idEstudio " & _
        "AND CifrasCriticasPorAmenaza.idCifraCriticaAmenaza NOT IN (SELECT idCifraAmenazaEstudio " & _
        "FROM TecnicaAuditoriaCifraCritica) "
        Dim rs As New DataSet
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists the figure-threat links assigned to techniques for a company and study. An empty
    ''' idTecnica returns links for every technique. A link assigned to two techniques appears
    ''' twice.
    ''' </summary>
    Public Function CifraTecnicaElegida(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idTecnica As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        sql = "SELECT CifrasCriticas.idCifra, " & _
        "CifrasCriticas.descripcion, CifrasCriticasPorAmenaza.idCifraCritica, CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
        "FROM CifrasCriticas " & _
        "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " & _
        "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " & _
        "WHERE CifrasCriticas.idEmpresa = @idEmpresa " & _
        "AND CifrasCriticas.idEstudio = @idEstudio " & _
        "AND TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = IsNull(@idCifra, TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada)"
        Dim rs As New DataSet
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        ' The parameter is named @idCifra but carries idTecnica, and the SQL compares it with
        ' idTecnicaAuditoriaSeleccionada. Keep the name in both places if either is changed.
        paramsfil(2) = New CmdParameter("@idCifra", IIf(idTecnica = "", DBNull.Value, idTecnica))
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Returns the distinct figures recorded in SitioAmenaza for stage-'040407' sites of a study.
    ''' The result can optionally be narrowed to one technique and one site, and an empty string for
    ''' either argument means no filter on it.
    ''' </summary>
    Public Function CifraTecnicaAmenaza(ByVal idEstudio As Integer, ByVal idTecnica As String, ByVal idSitio As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        ' The CASE ties the site join to the SitioAmenaza stage. When that stage is '040405', only
        ' sites whose idSitioDebilidad is null or 0 join. Otherwise the test becomes IsNull(x,0) =
        ' x, which is true only when x is not null, so only weakness sites join. A null x there
        ' compares 0 with NULL and is dropped.
        sql = "SELECT DISTINCT CifrasCriticas.idCifra, " & _
       "CifrasCriticas.descripcion " & _
       "FROM SitioAmenaza " & _
       "INNER JOIN Sitio ON Sitio.idArea = SitioAmenaza.idArea " & _
       "AND Sitio.idEstudio = SitioAmenaza.idEstudio " & _
       "AND IsNull(Sitio.idSitioDebilidad, 0) = CASE WHEN SitioAmenaza.idEtapa = '040405' THEN 0 ELSE Sitio.idSitioDebilidad END " & _
       "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = SitioAmenaza.idTecnica " & _
       "INNER JOIN TecnicaAuditoria ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " & _
       "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = SitioAmenaza.idCifra " & _
       "WHERE Sitio.idEstudio = @idEstudio " & _
       "AND Sitio.idEtapa = '040407' " & _
       "AND Sitio.idSitio = IsNull(@idSitio, Sitio.idSitio) " & _
       "AND SitioAmenaza.idTecnica = IsNull(@idTecnica, SitioAmenaza.idTecnica) "
        Dim rs As New DataSet
        Dim paramsfil(2) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        ' Both optional filters use the same empty-to-DBNull mapping. With a value of DBNull,
        ' IsNull turns each predicate into a column-equals-itself test.
        paramsfil(1) = New CmdParameter("@idTecnica", IIf(idTecnica = "", DBNull.Value, idTecnica))
        paramsfil(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Assigns one figure-threat link to one selected technique. idTecnica is an
    ''' idTecnicaAuditoriaSeleccionada and idCifra is an idCifraCriticaAmenaza, as the joins in
    ''' CifraTecnicaElegida show. No duplicate check is made; ConsultaCifraTecnica reads the same
    ''' pair.
    ''' </summary>
    Public Sub AgregaCifraTecnica(idTecnica As Integer, idCifra As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "INSERT INTO TecnicaAuditoriaCifraCritica(" & _
            "idTecnicaAuditoriaSeleccionada, " & _
            "idCifraAmenazaEstudio) " & _
            "VALUES (@idTecnica, " & _
            "@idCifra); "
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idTecnica", idTecnica)
        paramsfil(1) = New CmdParameter("@idCifra", idCifra)
        db.ExecuteNonQuery(sql, CommandType.Text, paramsfil)
    End Sub

    ''' <summary>
    ''' Deletes the assignment row or rows for this technique and link pair. A pair that does not
    ''' exist deletes nothing and raises no error here.
    ''' </summary>
    Public Sub EliminaCifraTecnica(idTecnica As Integer, idCifra As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "DELETE FROM TecnicaAuditoriaCifraCritica " & _
            "WHERE idTecnicaAuditoriaSeleccionada = @idTecnica " & _
            "AND idCifraAmenazaEstudio = @idCifra "
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idTecnica", idTecnica)
        paramsfil(1) = New CmdParameter("@idCifra ", idCifra)
        db.ExecuteNonQuery(sql, CommandType.Text, paramsfil)
    End Sub

    ''' <summary>
    ''' Reads the assignment rows for one technique and link pair. An empty table means the pair is
    ''' not assigned.
    ''' </summary>
    Public Function ConsultaCifraTecnica(idTecnica As Integer, idCifra As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT * FROM TecnicaAuditoriaCifraCritica " & _
            "WHERE idTecnicaAuditoriaSeleccionada = @idTecnica " & _
            "AND idCifraAmenazaEstudio = @idCifra "
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idTecnica", idTecnica)
        paramsfil(1) = New CmdParameter("@idCifra ", idCifra)
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Lists each 'D' or 'S' technique selected for the study next to the figures assigned to it,
    ''' with their data type. Company and study are checked on both the technique side and the
    ''' figure side, so a row appears only when both sides belong to the same company and study.
    ''' </summary>
    Public Function ReporteTecnicaCifra(idEmpresa As Integer, idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT TecnicaAuditoria.id, TecnicaAuditoria.nombre, CifrasCriticas.idCifra, " & _
            "CifrasCriticas.descripcion, CifrasCriticas.tipoDato " & _
            "FROM TecnicaAuditoria " & _
            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
            "AND TecnicasAuditoriaSeleccionada.idEstudio = @idEstudio " & _
            "AND CifrasCriticas.idEmpresa = @idEmpresa " & _
            "AND CifrasCriticas.idEstudio = @idEstudio " & _
            "AND TecnicaAuditoria.tipo IN ('D', 'S') "
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Expands each technique-to-figure assignment with its threat, the study scenarios of that
    ''' threat and the control objectives of those scenarios. Estudio is joined on both the
    ''' technique's study and the figure's study, so the two must match.
    ''' </summary>
    Public Function ReporteAlcancePruebaSustantiva(idEmpresa As Integer, idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SELECT TecnicaAuditoria.id, TecnicaAuditoria.nombre, CifrasCriticas.idCifra, " & _
            "CifrasCriticas.descripcion, CifrasCriticas.tipoDato, Amenaza.idAmenaza, Amenaza.descripcionAmenaza, " & _
            "Escenario.idEscenario, Escenario.descripcionEscenario, ObjetivoControl.idObjetivo, ObjetivoControl.descripcionObjetivo " & _
            "FROM TecnicaAuditoria " & _
            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnica = TecnicaAuditoria.id " & _
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada = TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada " & _
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCriticaAmenaza = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " & _
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = CifrasCriticasPorAmenaza.idCifraCritica " & _
            "INNER JOIN Estudio ON Estudio.idEstudio = TecnicasAuditoriaSeleccionada.idEstudio " & _
            "AND Estudio.idEstudio = CifrasCriticas.idEstudio " & _
            "INNER JOIN EstudioAmenaza ON EstudioAmenaza.idEstudio = Estudio.idEstudio " & _
            "INNER JOIN Amenaza ON Amenaza.idAmenaza = EstudioAmenaza.idAmenaza " & _
            "AND Amenaza.idAmenaza = CifrasCriticasPorAmenaza.idAmenaza " & _
            "INNER JOIN EstudioAmenazaEscenario ON EstudioAmenaza.idEstudioAmenaza = EstudioAmenazaEscenario.idEstudioAmenaza " & _
            "INNER JOIN EstudioEscenario ON EstudioEscenario.idEstudioEscenario = EstudioAmenazaEscenario.idEstudioEscenario " & _
            "AND EstudioEscenario.idEstudio = Estudio.idEstudio " & _
            "INNER JOIN Escenario ON Escenario.idEscenario = EstudioEscenario.idEscenario " & _
            "LEFT JOIN EstudioAmenazaObjetivo ON EstudioAmenazaObjetivo.idEstudioAmenazaEscenario = EstudioAmenazaEscenario.idEstudioAmenazaEscenario " & _
            "LEFT JOIN EscenarioObjetivoEstudio ON EscenarioObjetivoEstudio.idEscenarioObjetivoEstudio = EstudioAmenazaObjetivo.idEscenarioObjetivoEstudio " & _
            "AND EscenarioObjetivoEstudio.idEstudioEscenario = EstudioEscenario.idEstudioEscenario " & _
            "LEFT JOIN EscenarioObjetivo ON EscenarioObjetivo.idEscenarioObjetivo = EscenarioObjetivoEstudio.idEscenarioObjetivo " & _
            "AND Escenario.idEscenario = EscenarioObjetivo.idEscenario " & _
            "LEFT JOIN ObjetivoControl ON ObjetivoControl.idObjetivo = EscenarioObjetivo.idObjetivo " & _
            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa " & _
            "AND Estudio.idEstudio = @idEstudio " & _
            "AND CifrasCriticas.idEmpresa = @idEmpresa"
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    ''' <summary>
    ''' Builds checklist rows, one per technique, figure and site, for the study's stage-'040407'
    ''' sites. Sitios is an optional comma-separated list of site ids that limits the sites
    ''' returned.
    ''' </summary>
    Public Function ReporteListaChequeo(idEmpresa As Integer, idEstudio As Integer, Optional ByVal Sitios As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' S, CS, SAV, NS and comentario are empty placeholder columns returned blank. In
        ' nombreSitio, a missing office or zone makes the ' - ' + name part null, and IsNull turns
        ' it into an empty string. For example, area 5 "A" with zone "Z" and no office becomes "5
        ' - A - Z".
        sql = "SELECT DISTINCT TecnicaAuditoria.id, TecnicaAuditoria.nombre, CifrasCriticas.idCifra, " & _
            "CifrasCriticas.descripcion, CifrasCriticas.tipoDato, Sitio.idArea, " & _
            "AreaOrganizacional.nombreArea, Sitio.idOficina, Oficina.nombreOficina, " & _
            "Sitio.idZona, ZonaGeografica.nombreZona, Sitio.idSitio, '' AS S, '' AS CS, " & _
            "'' AS SAV, '' AS NS, '' AS comentario, " &
            "LTrim(Str(Sitio.idArea)) + ' - ' + AreaOrganizacional.nombreArea + IsNull(' - ' + Oficina.nombreOficina, '') + IsNull(' - ' + ZonaGeografica.nombreZona, '') AS nombreSitio " &
            "FROM SitioAmenaza " & _
            "INNER JOIN Sitio ON Sitio.idArea = SitioAmenaza.idArea " & _
            "AND Sitio.idEstudio = SitioAmenaza.idEstudio " & _
            "AND IsNull(Sitio.idSitioDebilidad, 0) = CASE WHEN SitioAmenaza.idEtapa = '040405' THEN 0 ELSE Sitio.idSitioDebilidad END " & _
            "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = SitioAmenaza.idTecnica " & _
            "INNER JOIN TecnicaAuditoria ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " & _
            "INNER JOIN SitioCheckList ON Sitio.idSitio = SitioCheckList.idSitio " & _
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idCifra = SitioAmenaza.idCifra " & _
            "INNER JOIN AreaOrganizacional ON AreaOrganizacional.idArea = Sitio.idArea " & _
            "LEFT JOIN Oficina ON Oficina.idOficina = Sitio.idOficina " &
            "LEFT JOIN ZonaGeografica ON ZonaGeografica.idZona = Sitio.idZona " &
            "WHERE Sitio.idEstudio = @idEstudio " & _
            "AND Sitio.idEtapa = '040407' " & _
            "AND TecnicaAuditoria.idEmpresa = @idEmpresa " & _
            "AND CifrasCriticas.idEmpresa = @idEmpresa "
        ' Each entry is trimmed and kept only if it parses as an integer, and it is written back
        ' from the parsed value. So " 3, x,7" becomes IN (3,7), and the dropped entry does not
        ' reach the SQL.
        If Sitios <> "" Then
            Dim listaSitios As New List(Of String)
            For Each sitio As String In Sitios.Split(","c)
                Dim idSitio As Integer
                If Integer.TryParse(sitio.Trim(), idSitio) Then listaSitios.Add(CStr(idSitio))
            Next
            ' When no entry parses, IN (NULL) is used. It matches no row, so a list made only of
            ' invalid entries returns an empty table rather than every site.
            If listaSitios.Count = 0 Then listaSitios.Add("NULL")
            sql = sql & "AND Sitio.idSitio IN (" & String.Join(",", listaSitios) & ")"
        End If
        ' The ORDER BY must stay last, after the optional site filter has been appended to the
        ' WHERE clause.
        sql = sql & " ORDER BY Sitio.idSitio"
        Dim paramsfil(1) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEmpresa", idEmpresa)
        paramsfil(1) = New CmdParameter("@idEstudio", idEstudio)
        Dim rs As New DataSet
        db.ExecuteQuery(rs, sql, CommandType.Text, paramsfil)
        Return rs
    End Function

    Public Sub AgregaEstudioAmenaza(ByVal idEstudio As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        sql = "SP_SitioAmenaza"
        Dim paramsfil(0) As CmdParameter
        paramsfil(0) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteNonQuery(sql, CommandType.StoredProcedure, paramsfil)
    End Sub



End Class
End Namespace
