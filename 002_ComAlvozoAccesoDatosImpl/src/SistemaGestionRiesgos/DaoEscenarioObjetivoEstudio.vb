Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Control objectives of the scenarios of a study (EscenarioObjetivoEstudio) and the threats
    ''' related to them (EstudioAmenazaObjetivo).
    ''' </summary>
    Public Class DaoEscenarioObjetivoEstudio
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio

        ''' <summary>
        ''' Despite its name, it runs any SQL with the given parameters, and every read in this
        ''' class goes through it. It uses a fresh connection from the locator, closes it in
        ''' Finally, and returns the untyped DataSet.
        ''' </summary>
        Private Function ConsultarPorEstudio(ByVal sql As String, ByVal params() As CmdParameter) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Threats of the study's scenarios that are related to no control objective of their
        ''' scenario. A non-empty idEstudioEscenario keeps only that scenario.
        ''' </summary>
        Public Function AmenazaSinControlObjetivo(ByVal idEstudio As Integer, ByVal idEstudioEscenario As String) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.AmenazaSinControlObjetivo
            ' A scenario threat counts as unrelated when no EstudioAmenazaObjetivo row names its
            ' idEstudioAmenazaEscenario. Unlike the threat queries for areas and categories,
            ' seleccion is not checked here, so unselected threats are listed too.
            Dim sql As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioEscenario, ee.idEscenario, ea.idEstudioAmenaza, a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao " & _
                "   WHERE eao.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario) "
            ' Two slots are made up front because the scenario filter may add a second
            ' placeholder.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' An empty idEstudioEscenario keeps every scenario of the study, and so does Nothing,
            ' since Visual Basic compares Nothing as equal to an empty string. Any other text must
            ' parse as an integer or CInt throws; "12" adds the filter with 12.
            If idEstudioEscenario <> "" Then
                sql = sql & " AND eae.idEstudioEscenario = @idEstudioEscenario "
                params(1) = New CmdParameter("@idEstudioEscenario", CInt(idEstudioEscenario))
            Else
                ' The second slot still gets a value when unused, so the array has no empty
                ' element; the SQL text does not refer to it in this case.
                params(1) = New CmdParameter("@idEstudioEscenario", DBNull.Value)
            End If
            ' ORDER BY is appended after the optional filter because it has to close the
            ' statement.
            sql = sql & " ORDER BY eae.idEstudioEscenario, a.idAmenaza"
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' Control objectives of the study's scenarios that no threat is related to.
        ''' </summary>
        Public Function ControlSinAmenazaObjetivo(ByVal idEstudio As Integer) As DataSet
            ' The mirror of AmenazaSinControlObjetivo: an objective of the study counts as
            ' unrelated when no EstudioAmenazaObjetivo row names its idEscenarioObjetivoEstudio.
            Dim sql As String = "SELECT eoe.idEscenarioObjetivoEstudio, eoe.idEstudioEscenario, ee.idEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao " & _
                "   WHERE eao.idEscenarioObjetivoEstudio = eoe.idEscenarioObjetivoEstudio) " & _
                " ORDER BY ee.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' The scenarios of the study with their control objectives.
        ''' </summary>
        Public Function ReporteEscenarioObjetivo(ByVal idEstudio As Integer) As DataSet
            ' Ties each scenario of the study to its control objectives through
            ' EscenarioObjetivoEstudio, so a scenario with no objective in the study does not
            ' appear.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio ORDER BY e.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' Same rows as ReporteEscenarioObjetivo, kept to the company's scenarios and objectives.
        ''' </summary>
        Public Function ReporteEscenariosObjetivosControl(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ReporteEscenariosObjetivosControl
            ' @idEmpresa appears twice in the SQL but is passed once. Both the scenario and the
            ' objective must belong to the company, or the row is dropped.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, oc.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eoe.idEstudioEscenario " & _
                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE ee.idEstudio = @idEstudio AND e.idEmpresa = @idEmpresa AND oc.idEmpresa = @idEmpresa " & _
                " ORDER BY e.idEscenario, oc.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            Return ConsultarPorEstudio(sql, params)
        End Function

        ''' <summary>
        ''' Holds the shared column list and joins for the typed reads. It ends without a WHERE, so
        ''' each caller appends its own WHERE and ORDER BY. relacionado is 1 when at least one
        ''' EstudioAmenazaObjetivo row names the objective and 0 otherwise, and the cast to BIT lets
        ''' it arrive as a Boolean.
        ''' </summary>
        Private Const SelectEscenarioObjetivoEstudio As String = "SELECT eoe.idEscenarioObjetivoEstudio, eoe.idEscenarioObjetivo, eoe.idEstudioEscenario, " & _
            " eo.idObjetivo, oc.descripcionObjetivo, " & _
            " CAST(CASE WHEN EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao WHERE eao.idEscenarioObjetivoEstudio = eoe.idEscenarioObjetivoEstudio) THEN 1 ELSE 0 END AS BIT) AS relacionado " & _
            " FROM EscenarioObjetivoEstudio eoe " & _
            " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
            " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo "

        ''' <summary>
        ''' Merges the first result table into a new DsEscenarioObjetivoEstudio. Any returned column
        ''' the typed table lacks is added to it, since Merge's default schema action is Add.
        ''' </summary>
        Private Function ConsultarObjetivos(ByVal sql As String, ByVal params() As CmdParameter) As DsEscenarioObjetivoEstudio
            Dim objetivos As New DsEscenarioObjetivoEstudio
            objetivos.TblEscenarioObjetivoEstudio.Merge(ConsultarPorEstudio(sql, params).Tables(0))
            Return objetivos
        End Function

        ''' <summary>
        ''' The control objectives of the scenario that are not related to it in the study yet.
        ''' </summary>
        Public Function ConsultarRelacionEscenarioObjetivoYNoEstudio(ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ConsultarRelacionEscenarioObjetivoYNoEstudio
            ' Offers the objectives still free to add. If the scenario's EscenarioObjetivo rows
            ' hold objectives 1, 2 and 3, and only 2 already has an EscenarioObjetivoEstudio row
            ' for idEstudioEscenario, the result is 1 and 3.
            Dim sql As String = "SELECT eo.idEscenarioObjetivo, eo.idEscenario, eo.idObjetivo, oc.descripcionObjetivo " & _
                " FROM EscenarioObjetivo eo INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " WHERE eo.idEscenario = @idEscenario AND NOT EXISTS (SELECT 1 FROM EscenarioObjetivoEstudio eoe " & _
                "   WHERE eoe.idEscenarioObjetivo = eo.idEscenarioObjetivo AND eoe.idEstudioEscenario = @idEstudioEscenario) " & _
                " ORDER BY eo.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            params(1) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Dim objetivos As New DsEscenarioObjetivo
            objetivos.TblEscenarioObjetivo.Merge(ConsultarPorEstudio(sql, params).Tables(0))
            Return objetivos
        End Function

        Public Function ConsultarObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ConsultarObjetivosPorIdEstudioEscenario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            ' The WHERE and ORDER BY are appended to the shared select; ordering by idObjetivo
            ' keeps the list stable.
            Return ConsultarObjetivos(SelectEscenarioObjetivoEstudio & " WHERE eoe.idEstudioEscenario = @idEstudioEscenario ORDER BY eo.idObjetivo", params)
        End Function

        Public Function ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEscenarioObjetivoEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            ' Looks up the relation by its own id, so no ORDER BY is appended.
            Return ConsultarObjetivos(SelectEscenarioObjetivoEstudio & " WHERE eoe.idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio", params)
        End Function

        Public Function InsertarEscenarioObjetivoEstudio(ByVal fila As DsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudioRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.InsertarEscenarioObjetivoEstudio
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEscenarioObjetivo", fila.idEscenarioObjetivo)
            params(1) = New CmdParameter("@idEstudioEscenario", fila.idEstudioEscenario)
            ' Only the two keys of the row are inserted. The new id comes from SCOPE_IDENTITY in
            ' the same batch and is returned but not written back into fila, so the caller must
            ' store it if the row is reused.
            Return CInt(db.ExecuteScalar("INSERT INTO EscenarioObjetivoEstudio (idEscenarioObjetivo, idEstudioEscenario) VALUES (@idEscenarioObjetivo, @idEstudioEscenario); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' How many threats are related to the objective in the study, read on the caller's db.
        ''' </summary>
        Public Function ContarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ContarAmenazasPorIdEscenarioObjetivoEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            ' COUNT(*) always yields one row, so the result is 0, not null, when no threat points
            ' at the objective, and CInt never receives a null.
            Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaObjetivo WHERE idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio", CommandType.Text, params))
        End Function

        Public Sub EliminarEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.EliminarEscenarioObjetivoEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            ' Only the EscenarioObjetivoEstudio row is deleted. EstudioAmenazaObjetivo rows that
            ' name it are not touched here; ContarAmenazasPorIdEscenarioObjetivoEstudio gives how
            ' many there are.
            db.ExecuteCommand("DELETE FROM EscenarioObjetivoEstudio WHERE idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' The objectives of the scenario in the study with the existing protection and residual risk
        ''' the company gives to the protection evaluated for each (empty while not evaluated).
        ''' </summary>
        Public Function ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ConsultarPEyRRDeObjetivosPorIdEstudioEscenario
            ' All joins after ObjetivoControl are LEFT, so an objective whose idProteccionEmpresa
            ' is NULL still appears, with both texts NULL. DescripcionModificada is joined twice
            ' under two aliases: once through idDescripcionPE for the existing protection and once
            ' through idDescripcionRR for the residual risk.
            Dim sql As String = "SELECT eoe.idEscenarioObjetivoEstudio, eoe.idEscenarioObjetivo, eoe.idEstudioEscenario, eo.idObjetivo, oc.descripcionObjetivo, " & _
                " eoe.idProteccionEmpresa, dpe.texto AS proteccionExistente, drr.texto AS riesgoResidual " & _
                " FROM EscenarioObjetivoEstudio eoe " & _
                " INNER JOIN EscenarioObjetivo eo ON eo.idEscenarioObjetivo = eoe.idEscenarioObjetivo " & _
                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                " LEFT JOIN ProtExistenteRiesgoResidualEmpresa pee ON pee.idProteccionEmpresa = eoe.idProteccionEmpresa " & _
                " LEFT JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
                " LEFT JOIN DescripcionModificada drr ON drr.idDescripcion = pee.idDescripcionRR " & _
                " WHERE eoe.idEstudioEscenario = @idEstudioEscenario ORDER BY eo.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Return ConsultarObjetivos(sql, params)
        End Function

        ''' <summary>
        ''' The controls applied in the scenario to the threats related to the objective.
        ''' </summary>
        Public Function ConsultarControlesRelacionadosConObjetivos(ByVal idEscenarioObjetivoEstudio As Integer) As DsControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioObjetivoEstudio.ConsultarControlesRelacionadosConObjetivos
            ' Walks from the objective to its threats through EstudioAmenazaObjetivo, then to the
            ' controls applied to each threat in the scenario through
            ' EstudioEscenarioAmenazaControl. The threat-scenario columns are selected too, so a
            ' control linked to two threats of the objective comes back once per threat; DISTINCT
            ' only folds exact repeats.
            Dim sql As String = "SELECT DISTINCT c.idControl, c.codigo, c.descripcionControl, c.detalleControl, c.idClase, c.idTipo, c.idEfectividadControl, c.idEmpresa, " & _
                " eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario " & _
                " FROM EstudioAmenazaObjetivo eao " & _
                " INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenazaEscenario = eao.idEstudioAmenazaEscenario " & _
                " INNER JOIN EstudioEscenarioAmenazaControl eeac ON eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario " & _
                " INNER JOIN Control c ON c.idControl = eeac.idControl " & _
                " WHERE eao.idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio ORDER BY c.idControl"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            Dim controles As New DsControl
            ' The rows go into DsControl.TblControl, so the caller reads the control fields and
            ' the threat-scenario ids from the same rows.
            controles.TblControl.Merge(ConsultarPorEstudio(sql, params).Tables(0))
            Return controles
        End Function

    End Class
End Namespace
