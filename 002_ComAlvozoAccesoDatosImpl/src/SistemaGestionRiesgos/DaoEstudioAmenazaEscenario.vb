Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Links between the threats and the scenarios of a study (EstudioAmenazaEscenario), with the
    ''' evaluation of existing protection made on each link.
    ''' </summary>
    Public Class DaoEstudioAmenazaEscenario
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario

        ''' <summary>
        ''' Shared select head that every caller finishes with its own WHERE clause. The INNER JOINs
        ''' drop a link whose study scenario or scenario row is missing. The LEFT JOINs keep links
        ''' with no threat, no cost/benefit pair or no protection yet, and those columns come back
        ''' NULL. promedioClaseControl is a correlated subquery that averages valorClase over the
        ''' controls attached to this link; ISNULL makes it 0 when the link has no controls.
        ''' </summary>
        Private Const SelectEstudioAmenazaEscenario As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario, " & _
            " ee.idEscenario, ee.idEstudio, e.descripcionEscenario, e.idEmpresa, eae.idProteccionEmpresa, " & _
            " eae.criterio1, eae.criterio2, eae.criterio3, eae.criterio4, " & _
            " eae.idCosto, eae.idBeneficio, ef.relacionBeneficioCosto AS eficiencia, ea.tieneControl, " & _
            " dpe.texto AS proteccionExistente, nr.colorNivel, " & _
            " (SELECT CAST(ISNULL(AVG(cc.valorClase), 0) AS FLOAT) FROM EstudioEscenarioAmenazaControl eeac " & _
            "   INNER JOIN Control c ON c.idControl = eeac.idControl INNER JOIN ClaseControl cc ON cc.idClase = c.idClase " & _
            "   WHERE eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario) AS promedioClaseControl " & _
            " FROM EstudioAmenazaEscenario eae " & _
            " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
            " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
            " LEFT JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza " & _
            " LEFT JOIN Eficiencia ef ON ef.idCosto = eae.idCosto AND ef.idBeneficio = eae.idBeneficio " & _
            " LEFT JOIN ProtExistenteRiesgoResidualEmpresa pee ON pee.idProteccionEmpresa = eae.idProteccionEmpresa " & _
            " LEFT JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
            " LEFT JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
            " LEFT JOIN NivelRiesgo nr ON nr.idNivel = pe.idNivel "

        ''' <summary>
        ''' Runs on the caller's db and never closes it, so the connection and any open transaction
        ''' stay with the caller. Only the first result table is merged, and its columns are matched
        ''' to the typed table by name. Typed columns that the query does not return stay null.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter, ByVal db As IDataBase) As DsEstudioAmenazaEscenario
            Dim estudioAmenazaEscenario As New DsEstudioAmenazaEscenario
            Dim ds As New DataSet
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            estudioAmenazaEscenario.TblEstudioAmenazaEscenario.Merge(ds.Tables(0))
            Return estudioAmenazaEscenario
        End Function

        Private Function ConsultarPorEstudio(ByVal sql As String, ByVal idEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Scenarios of the study that no threat of the study is related to.
        ''' </summary>
        Public Function EscenarioSinAmenaza(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.EscenarioSinAmenaza
            ' NOT EXISTS drops a scenario as soon as it has a link to any threat. Only scenarios
            ' with no link at all come back, ordered by scenario number.
            Dim sql As String = "SELECT ee.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario " & _
                " FROM EstudioEscenario ee INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaEscenario eae " & _
                "   WHERE eae.idEstudioEscenario = ee.idEstudioEscenario) " & _
                " ORDER BY ee.idEscenario"
            Return ConsultarPorEstudio(sql, idEstudio)
        End Function

        ''' <summary>
        ''' Areas of the study that no threat of the study is related to.
        ''' </summary>
        Public Function AreaOrganizacionalSinAmenaza(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.AreaOrganizacionalSinAmenaza
            ' Same shape as the scenario query, but it checks EstudioAmenazaArea, so an area with
            ' even one threat link is left out.
            Dim sql As String = "SELECT ea.idEstudioArea, ea.idArea, ao.nombreArea " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " WHERE ea.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaArea eaa " & _
                "   WHERE eaa.idEstudioArea = ea.idEstudioArea) " & _
                " ORDER BY ea.idArea"
            Return ConsultarPorEstudio(sql, idEstudio)
        End Function

        ''' <summary>
        ''' The Return inside Try still runs Finally, so the connection is closed after the dataset
        ''' is filled and before it reaches the caller.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(idEstudioAmenaza, idEstudioEscenario, db)
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Same lookup on the caller's db, so it sees the links written in the same transaction.
        ''' </summary>
        Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenarioConDb
            ' Filters on the pair of study threat and study scenario.
            ' InsertarEstudioAmenazaEscenario never inserts a pair twice, so this normally gives
            ' one row, or an empty table when the pair is not linked.
            Dim sql As String = SelectEstudioAmenazaEscenario & " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza AND eae.idEstudioEscenario = @idEstudioEscenario"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Return Consultar(sql, params, db)
        End Function

        Public Function ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(ByVal idEstudioAmenaza As Integer, ByVal db As IDataBase) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB
            ' Every scenario linked to the threat, with the full column set of the shared select,
            ' ordered by scenario number. Runs on the caller's db so it sees uncommitted links.
            Dim sql As String = SelectEstudioAmenazaEscenario & " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza ORDER BY ee.idEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Return Consultar(sql, params, db)
        End Function

        ''' <summary>
        ''' Clears the existing-protection evaluation of one link (its criteria and the protection
        ''' level it gave), so it has to be evaluated again after its controls changed.
        ''' </summary>
        Public Sub ActualizarCamposDeEvaluacionPE(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ActualizarCamposDeEvaluacionPE
            ' Only the four criteria and idProteccionEmpresa are cleared. idCosto and idBeneficio
            ' are kept, so the eficiencia column of the shared select still shows the earlier
            ' pair. With idProteccionEmpresa NULL, ConsultarAmenazasPorEscenarioConSeleccion
            ' reports seleccionado 0 for this link until ActualizarEvaluacionProteccionOfrecida
            ' runs again. Runs on the caller's db.
            Dim sql As String = "UPDATE EstudioAmenazaEscenario SET criterio1 = NULL, criterio2 = NULL, criterio3 = NULL, criterio4 = NULL, " & _
                                " idProteccionEmpresa = NULL WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' COUNT(*) always returns one row, so a threat with no links gives 0 and not Nothing. The
        ''' connection is closed in Finally.
        ''' </summary>
        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaEscenario(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ContarIdEstudioAmenazaEnEstudioAmenazaEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT COUNT(*) FROM EstudioAmenazaEscenario WHERE idEstudioAmenaza = @idEstudioAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ' Threats of the study related to its scenarios, with their inherent risk.
        Private Const FromAmenazaEscenarioRiesgo As String = " FROM EstudioAmenazaEscenario eae " & _
            " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
            " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
            " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza " & _
            " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente "

        ''' <summary>
        ''' Aggregate head that ends at FROM, so a WHERE clause and AgruparEscenario must follow it.
        ''' SelectColorRiesgo is spliced right after TotalAmenazas with no comma of its own, so it
        ''' has to carry its leading comma. RiesgoInherente is the highest inherent risk among the
        ''' scenario's threats. For example, threats valued 12 and 20 give RiesgoInherente 20 and
        ''' TotalAmenazas 2. COUNT DISTINCT counts each study threat once.
        ''' </summary>
        Private Const SelectTotalesEscenario As String = "SELECT ee.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario, ea.idEmpresa, ee.idEstudio, " & _
            " CAST(MAX(ri.valorRiesgoInherente) AS INT) AS RiesgoInherente, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS TotalAmenazas " & DaoEstudioArea.SelectColorRiesgo & _
            FromAmenazaEscenarioRiesgo

        ''' <summary>
        ''' Lists the plain columns that SelectTotalesEscenario selects. A new non-aggregate column
        ''' added there must also be added here, or SQL Server rejects the query.
        ''' </summary>
        Private Const AgruparEscenario As String = " GROUP BY ee.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario, ea.idEmpresa, ee.idEstudio "

        ''' <summary>
        ''' Wraps Consultar with a connection of its own, closed in Finally. It is used by every
        ''' read that does not need the caller's transaction.
        ''' </summary>
        Private Function ConsultarConConexion(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenazaEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return Consultar(sql, params, db)
            Finally
                db.Close()
            End Try
        End Function

        Private Function ParametrosEstudioEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As CmdParameter()
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEscenario", idEscenario)
            Return params
        End Function

        ''' <summary>
        ''' Only idEstudioAmenaza and idEstudioEscenario are read from the row. The IF NOT EXISTS
        ''' skips the insert when the pair is already linked. The trailing SELECT then returns the
        ''' id either way, so a repeated call gives back the existing link's id instead of adding a
        ''' duplicate.
        ''' </summary>
        Public Function InsertarEstudioAmenazaEscenario(ByVal fila As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.InsertarEstudioAmenazaEscenario
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioEscenario", fila.idEstudioEscenario)
            Return CInt(db.ExecuteScalar("IF NOT EXISTS (SELECT 1 FROM EstudioAmenazaEscenario WHERE idEstudioAmenaza = @idEstudioAmenaza AND idEstudioEscenario = @idEstudioEscenario) INSERT INTO EstudioAmenazaEscenario (idEstudioAmenaza, idEstudioEscenario) VALUES (@idEstudioAmenaza, @idEstudioEscenario); SELECT idEstudioAmenazaEscenario FROM EstudioAmenazaEscenario WHERE idEstudioAmenaza = @idEstudioAmenaza AND idEstudioEscenario = @idEstudioEscenario", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' Deletes by link id on the caller's db. An id that no longer exists affects no rows and
        ''' raises no error from the statement.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.EliminarEstudioAmenazaEscenario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Every scenario of the study; idEstudioAmenazaEscenario is 0 and seleccionado false for the
        ''' scenarios the threat is not related to yet.
        ''' </summary>
        Public Function ConsultarEscenariosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarEscenariosAmenaza
            ' The threat filter sits in the LEFT JOIN's ON clause and not in WHERE, so scenarios
            ' without a link to this threat still come back. For example, a study with scenarios
            ' 1, 2 and 3, where the threat is linked only to 2, gives three rows. Only the second
            ' has seleccionado 1 and a nonzero idEstudioAmenazaEscenario.
            Dim sql As String = "SELECT ee.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario, e.idEmpresa, ee.idEstudio, @idEstudioAmenaza AS idEstudioAmenaza, " & _
                " ISNULL(eae.idEstudioAmenazaEscenario, 0) AS idEstudioAmenazaEscenario, " & _
                " CAST(CASE WHEN eae.idEstudioAmenazaEscenario IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
                " FROM EstudioEscenario ee INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " LEFT JOIN EstudioAmenazaEscenario eae ON eae.idEstudioEscenario = ee.idEstudioEscenario AND eae.idEstudioAmenaza = @idEstudioAmenaza " & _
                " WHERE ee.idEstudio = @idEstudio ORDER BY ee.idEscenario"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarConConexion(sql, params)
        End Function

        ''' <summary>
        ''' One row per scenario of the study with threats of a critical category: the highest
        ''' inherent risk value among its threats and how many they are. The meaning is filled in by
        ''' the caller.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePorEscenario(ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarRiesgoInherentePorEscenario
            ' The category filter fragment is placed between the study condition and the GROUP BY.
            ' A scenario with no qualifying threat has no row at all, rather than a row of zeros.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarConConexion(SelectTotalesEscenario & " WHERE ee.idEstudio = @idEstudio " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & _
                AgruparEscenario & " ORDER BY ee.idEscenario", params)
        End Function

        ''' <summary>
        ''' The same totals for one scenario, with the meaning its company gives to the risk value.
        ''' </summary>
        Public Function ConsultarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarDatosEscenario
            ' The aggregate runs as the derived table t, so the meaning expression is computed
            ' once on the single grouped row of the scenario. If the scenario has no qualifying
            ' threats, the table is empty.
            Dim sql As String = "SELECT t.*, " & DaoEstudioArea.SelectSignificadoRiesgo & " AS significadoRiesgo FROM (" & SelectTotalesEscenario & _
                " WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & AgruparEscenario & ") t"
            Return ConsultarConConexion(sql, ParametrosEstudioEscenario(idEstudio, idEscenario))
        End Function

        ''' <summary>
        ''' How many threats of the scenario fall in each inherent risk level (nivelRiesgo), with one
        ''' idEstudioAmenazaEscenario of the scenario to go on from.
        ''' </summary>
        Public Function ConsultarNivelRiesgoInherentePorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarNivelRiesgoInherentePorEscenario
            ' Despite its name, nivelRiesgo holds a count: the number of distinct threats at each
            ' level. For example, two threats at level 1 and one at level 3 give rows (1, 2) and
            ' (3, 1). MIN picks the lowest link id of each level as the one to continue from.
            Dim sql As String = "SELECT ri.idNivel, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS nivelRiesgo, " & _
                " MIN(eae.idEstudioAmenazaEscenario) AS idEstudioAmenazaEscenario, ee.idEscenario, ee.idEstudio " & FromAmenazaEscenarioRiesgo & _
                " WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & _
                " GROUP BY ri.idNivel, ee.idEscenario, ee.idEstudio ORDER BY ri.idNivel"
            Return ConsultarConConexion(sql, ParametrosEstudioEscenario(idEstudio, idEscenario))
        End Function

        ''' <summary>
        ''' Despite its name, it returns the whole column set of the shared select for one link, or
        ''' an empty table when the id is unknown.
        ''' </summary>
        Public Function CargarIdentificadoresDeEstudioAndEscenario(ByVal idEstudioAmenazaEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.CargarIdentificadoresDeEstudioAndEscenario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            Return ConsultarConConexion(SelectEstudioAmenazaEscenario & " WHERE eae.idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario", params)
        End Function

        ''' <summary>
        ''' Each loss range of the study's company with how many threats of the scenario at the risk
        ''' level fall in it.
        ''' </summary>
        Public Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario
            ' This is the text of a subquery of distinct threat and loss-range pairs, not a
            ' finished query. ConsultarDistribucion receives it with the three parameters and
            ' builds the per-range counts from it.
            Dim amenazas As String = "SELECT DISTINCT ea.idEstudioAmenaza, ea.idRango " & FromAmenazaEscenarioRiesgo & _
                " WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND ri.idNivel = @idNivel " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEscenario", idEscenario)
            params(2) = New CmdParameter("@idNivel", idNivel)
            Dim rangos As DsRangoPerdidaEstudio = DaoEstudioRiesgoAmenaza.ConsultarDistribucion(amenazas, params)
            ' The range rows that come back are stamped with the scenario and level used as
            ' filters, so each row records which distribution it belongs to.
            For Each fila As DsRangoPerdidaEstudio.TblRangoPerdidaEstudioRow In rangos.TblRangoPerdidaEstudio
                fila.idEscenario = idEscenario
                fila.idNivel = idNivel
            Next
            Return rangos
        End Function

        Public Function ConsultarAmenazasPorRangoPerdidaAndEscenario(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarAmenazasPorRangoPerdidaAndEscenario
            ' The loss range is read from the study threat (ea.idRango), not from the link.
            ' DISTINCT removes repeated rows that the joins could produce, and the result is
            ' ordered by threat number.
            Dim sql As String = "SELECT DISTINCT eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario, ee.idEscenario, e.descripcionEscenario, " & _
                " ee.idEstudio, ea.idEmpresa, ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS RiesgoInherente, a.idAmenaza, a.descripcionAmenaza " & _
                FromAmenazaEscenarioRiesgo & " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND ri.idNivel = @idNivel AND ea.idRango = @idRango " & _
                DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & " ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEscenario", idEscenario)
            params(2) = New CmdParameter("@idNivel", idNivel)
            params(3) = New CmdParameter("@idRango", idRango)
            Return ConsultarConConexion(sql, params)
        End Function

        ''' <summary>
        ''' The threats selected in the study that are related to the scenario, with whether the
        ''' protection they get in it is evaluated yet (seleccionado) and whether they have control.
        ''' </summary>
        Public Function ConsultarAmenazasPorEscenarioConSeleccion(ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ConsultarAmenazasPorEscenarioConSeleccion
            ' The condition ea.seleccion = 1 sits in the INNER JOIN, so threats that are not
            ' selected in the study are dropped even when linked. seleccionado depends only on
            ' idProteccionEmpresa: ActualizarEvaluacionProteccionOfrecida sets it, and
            ' ActualizarCamposDeEvaluacionPE clears it.
            Dim sql As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario, ee.idEscenario, ee.idEstudio, ea.idEmpresa, " & _
                " a.idAmenaza, a.descripcionAmenaza, ea.tieneControl, " & _
                " CAST(CASE WHEN eae.idProteccionEmpresa IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE eae.idEstudioEscenario = @idEstudioEscenario ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Return ConsultarConConexion(sql, params)
        End Function

        ' The value of the column in the evaluation row, or else in the first row of its table that
        ' has it: the rows of the controls left unmarked carry no cost nor benefit.
        Private Function PrimerValor(ByVal evaluacion As DataRow, ByVal columna As String) As Object
            ' The evaluation row's own value wins when it is not null. Otherwise the first
            ' non-null value in its table is used. For example, if the row has no idCosto but a
            ' later row has idCosto 4, the result is 4. When no row has the column, DBNull is
            ' returned and the UPDATE writes NULL.
            If Not evaluacion.IsNull(columna) Then Return evaluacion(columna)
            For Each fila As DataRow In evaluacion.Table.Rows
                If Not fila.IsNull(columna) Then Return fila(columna)
            Next
            Return DBNull.Value
        End Function

        ''' <summary>
        ''' Keeps on the link the protection the controls give to the threat in the scenario, the
        ''' cost and benefit evaluated and the criteria of the page: criterio1 the marked controls
        ''' cover every control type (preventive, detective, corrective), criterio2 their average class
        ''' value is at least 3.5, criterio3 the benefit-cost relation is "Razonable"; on the caller's db.
        ''' </summary>
        Public Sub ActualizarEvaluacionProteccionOfrecida(ByVal idEstudioAmenazaEscenario As Integer, ByVal evaluacion As DsEvaluacionProteccionOfrecida.TblEvaluacionProteccionOfrecidaRow, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaEscenario.ActualizarEvaluacionProteccionOfrecida
            ' Cost, benefit and protection are taken through PrimerValor, so one evaluated row
            ' anywhere in the table is enough to fill the link.
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idProteccionEmpresa", PrimerValor(evaluacion, "idProteccionEmpresa"))
            params(1) = New CmdParameter("@idCosto", PrimerValor(evaluacion, "idCosto"))
            params(2) = New CmdParameter("@idBeneficio", PrimerValor(evaluacion, "idBeneficio"))
            params(3) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            ' The criteria are read from EstudioEscenarioAmenazaControl, so the link's controls
            ' must already be saved on this same db before the call. criterio1 compares the number
            ' of distinct control types attached with the row count of TipoControl. With three
            ' types and controls of types A, A and B, 2 is not 3, so it is 0. criterio2 casts
            ' valorClase to float before AVG, so classes 3 and 4 give 3.5, which yields 1. With no
            ' controls, AVG is NULL, the comparison is not true, and the criterion is 0. criterio3
            ' checks the same cost and benefit written in this statement. criterio4 is left
            ' unchanged.
            db.ExecuteCommand("UPDATE EstudioAmenazaEscenario SET idProteccionEmpresa = @idProteccionEmpresa, idCosto = @idCosto, idBeneficio = @idBeneficio, " & _
                " criterio1 = CASE WHEN (SELECT COUNT(DISTINCT c.idTipo) FROM EstudioEscenarioAmenazaControl x INNER JOIN Control c ON c.idControl = x.idControl " & _
                "   WHERE x.idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario) = (SELECT COUNT(*) FROM TipoControl) THEN 1 ELSE 0 END, " & _
                " criterio2 = CASE WHEN (SELECT AVG(CAST(cc.valorClase AS FLOAT)) FROM EstudioEscenarioAmenazaControl x INNER JOIN Control c ON c.idControl = x.idControl " & _
                "   INNER JOIN ClaseControl cc ON cc.idClase = c.idClase WHERE x.idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario) >= 3.5 THEN 1 ELSE 0 END, " & _
                " criterio3 = CASE WHEN EXISTS (SELECT 1 FROM Eficiencia WHERE idCosto = @idCosto AND idBeneficio = @idBeneficio AND relacionBeneficioCosto = 'Razonable') THEN 1 ELSE 0 END " & _
                " WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario", CommandType.Text, params)
        End Sub

    End Class
End Namespace
