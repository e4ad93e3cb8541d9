Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Existing protection (PE) levels and the residual risk (RR) meaning each company gives them.
    ''' A percentage of protection maps to a level through the ranges of PorcentajePE.
    ''' </summary>
    Public Class DaoProteccionExistenteRiesgoResidual
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual

        ' Levels of one company with the company's own PE and RR texts.
        Private Const SelectProteccionEmpresa As String = "SELECT pee.idProteccionEmpresa, pee.idEmpresa, pe.idProteccion, pe.idNivel, CAST(pe.valorProteccion AS INT) AS valorProteccion, " & _
            " nr.colorNivel, pee.idDescripcionPE, dpe.texto AS descripcionPE, pee.idDescripcionRR, drr.texto AS descripcionRR " & _
            " FROM ProtExistenteRiesgoResidualEmpresa pee " & _
            " INNER JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
            " INNER JOIN NivelRiesgo nr ON nr.idNivel = pe.idNivel " & _
            " INNER JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
            " INNER JOIN DescripcionModificada drr ON drr.idDescripcion = pee.idDescripcionRR "

        ''' <summary>
        ''' This overload runs on the caller's db and leaves it open. ConsultarDatosPorPorcentajePE
        ''' and ConsultarSignificadoPEAndRR use it so their lookups can share the caller's
        ''' connection.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter, ByVal db As IDataBase) As DsProteccionRiesgo
            Dim proteccion As New DsProteccionRiesgo
            Dim ds As New DataSet
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            ' Merge matches columns by name, so each query's aliases (valorProteccion,
            ' descripcionPE, descripcionRR) must match the typed TblProtExistenteRiesgoResidual
            ' columns.
            proteccion.TblProtExistenteRiesgoResidual.Merge(ds.Tables(0))
            Return proteccion
        End Function

        ''' <summary>
        ''' This overload fetches its own connection and closes it in Finally after the inner
        ''' overload returns, even when the query throws.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsProteccionRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return Consultar(sql, params, db)
            Finally
                db.Close()
            End Try
        End Function

        Private Function Reporte(ByVal sql As String, ByVal IdEstudio As Integer) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", IdEstudio)
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' The protection levels whose PorcentajePE range holds the percentage, with the range id.
        ''' </summary>
        Public Function ConsultarDatosPorPorcentajePE(ByVal porcentajePE As Double, ByVal db As IDataBase) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarDatosPorPorcentajePE
            ' Both bounds are inclusive. Example: with one range from 0 to 25 and another from 25
            ' to 50, a value of 25 matches both and returns rows for both levels. Each
            ' ProtExistenteRiesgoResidual row of a matching level gives one row.
            Dim sql As String = "SELECT pj.idPorcentaje, pe.idProteccion, pe.idNivel, CAST(pe.valorProteccion AS INT) AS valorProteccion, pe.idmetodo " & _
                                " FROM PorcentajePE pj INNER JOIN ProtExistenteRiesgoResidual pe ON pe.idNivel = pj.idNivel " & _
                                " WHERE pj.limiteInferior <= @porcentaje AND @porcentaje <= pj.limiteSuperior"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            ' The percentage goes in as a Double. The SQL compares it with the limits in both
            ' directions, so it is used twice from one parameter.
            params(0) = New CmdParameter("@porcentaje", porcentajePE)
            ' Runs on the caller's db, which stays open for the caller's next steps.
            Return Consultar(sql, params, db)
        End Function

        Public Function ConsultarDatosDeProteccionExistenteAndRiesgoResidual(ByVal idEmpresa As Integer) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccionExistenteAndRiesgoResidual
            ' The rows are sorted by protection value ascending. The inner joins to NivelRiesgo
            ' and to both DescripcionModificada texts drop any level that lacks one of them.
            Dim sql As String = SelectProteccionEmpresa & " WHERE pee.idEmpresa = @idEmpresa ORDER BY pe.valorProteccion"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarSignificadoPEAndRR(ByVal idNivel As Integer, ByVal idProteccion As Integer, ByVal idEmpresa As Integer, ByVal db As IDataBase) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarSignificadoPEAndRR
            ' Both idNivel and idProteccion must match, together with the company, so at most the
            ' rows of that one level and protection for the company are returned.
            Dim sql As String = SelectProteccionEmpresa & " WHERE pe.idNivel = @idNivel AND pe.idProteccion = @idProteccion AND pee.idEmpresa = @idEmpresa"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idNivel", idNivel)
            params(1) = New CmdParameter("@idProteccion", idProteccion)
            params(2) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params, db)
        End Function

        ''' <summary>
        ''' The company's level (idProteccionEmpresa and texts) whose PorcentajePE range holds the
        ''' percentage.
        ''' </summary>
        Public Function ConsultarIdProteccionEmpresaPorPorcentajePE(ByVal proteccionExistente As Decimal, ByVal idEmpresa As Integer) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarIdProteccionEmpresaPorPorcentajePE
            ' The range join is appended after the shared joins. Its WHERE replaces none, because
            ' SelectProteccionEmpresa has no WHERE of its own. Limits are inclusive as in
            ' ConsultarDatosPorPorcentajePE, so a value on a shared boundary returns two levels.
            Dim sql As String = SelectProteccionEmpresa & " INNER JOIN PorcentajePE pj ON pj.idNivel = pe.idNivel " & _
                                " WHERE pee.idEmpresa = @idEmpresa AND pj.limiteInferior <= @porcentaje AND @porcentaje <= pj.limiteSuperior"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Unlike ConsultarDatosPorPorcentajePE, the percentage is passed as a Decimal here.
            params(1) = New CmdParameter("@porcentaje", proteccionExistente)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' idProteccionEmpresa of the company's level with that protection value, 0 when there is
        ''' none.
        ''' </summary>
        Public Function ConsultarIdentificadorDeProteccion(ByVal idEmpresa As Integer, ByVal valorProteccion As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarIdentificadorDeProteccion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT pee.idProteccionEmpresa FROM ProtExistenteRiesgoResidualEmpresa pee " & _
                                " INNER JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
                                " WHERE pee.idEmpresa = @idEmpresa AND pe.valorProteccion = @valorProteccion"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorProteccion", valorProteccion)
            Try
                ' ExecuteScalar takes the first column of the first row. When several levels of
                ' the company share the value, only one of their ids is returned.
                Dim id As Object = db.ExecuteScalar(sql, CommandType.Text, params)
                ' Nothing means no row matched and DBNull means a null id. Both map to 0, so
                ' callers test for 0 and never get an exception.
                If id Is Nothing OrElse IsDBNull(id) Then
                    Return 0
                End If
                Return CInt(id)
            Finally
                db.Close()
            End Try
        End Function

        Public Function ConsultarDatosDeProteccion(ByVal idEmpresa As Integer, ByVal valorProteccion As Integer) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarDatosDeProteccion
            ' Same filter as ConsultarIdentificadorDeProteccion, but it returns the full rows with
            ' colour and texts through the closing overload of Consultar.
            Dim sql As String = SelectProteccionEmpresa & " WHERE pee.idEmpresa = @idEmpresa AND pe.valorProteccion = @valorProteccion"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorProteccion", valorProteccion)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Selected threats of the study under each critical category, with their existing
        ''' protection and residual risk.
        ''' </summary>
        Public Function ReporteProteccionExistenteCatetoriaRiesgoAmenaza(ByVal IdEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ReporteProteccionExistenteCatetoriaRiesgoAmenaza
            ' Only selected categories and selected threats of the study appear. The inner joins
            ' also require an inherent-risk text and an existing protection. Residual risk is a
            ' left join on the pair of values: example, inherent 3 with protection 2 reads the
            ' RiesgoResidual row for 3 and 2. When that pair is missing, the residual columns and
            ' colour are null, and so is the joined residual text.
            Dim sql As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, a.idAmenaza, a.descripcionAmenaza, " & _
                " ri.valorRiesgoInherente, (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS riesgoInherente, " & _
                " pe.valorProteccion, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS proteccionExistente, " & _
                " rr.valorriesgoresidual, (CONVERT(VARCHAR, rr.valorriesgoresidual) + ' - ' + drr.texto) AS riesgoResidual, nr.colorNivel " & _
                " FROM EstudioCategoria ec " & _
                " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
                " INNER JOIN RiesgoAmenazaEstudio rae ON rae.idEstudioCategoria = ec.idEstudioCategoria " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idAmenaza = ra.idAmenaza AND ea.idEstudio = ec.idEstudio AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa " & _
                " INNER JOIN DescripcionModificada dri ON dri.idDescripcion = rie.idDescripcion " & _
                " INNER JOIN ProtExistenteRiesgoResidualEmpresa pee ON pee.idProteccionEmpresa = ea.idProteccionEmpresa " & _
                " INNER JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
                " INNER JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
                " LEFT JOIN RiesgoResidual rr ON rr.valorriesgoinherente = ri.valorRiesgoInherente AND rr.valorproteccion = pe.valorProteccion " & _
                " LEFT JOIN DescripcionModificada drr ON drr.idDescripcion = rr.idDescripcionRR " & _
                " LEFT JOIN NivelRiesgo nr ON nr.idNivel = rr.idNivel " & _
                " WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1 " & _
                " ORDER BY cr.descripcionCategoria, a.descripcionAmenaza"
            ' Reporte opens and closes the connection and binds the study id.
            Return Reporte(sql, IdEstudio)
        End Function

        ''' <summary>
        ''' Selected threats of the study in each of its areas, with their existing protection and
        ''' residual risk.
        ''' </summary>
        Public Function ReporteProteccionExistentePorAreaOrganizacionalYAmenaza(ByVal IdEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ReporteProteccionExistentePorAreaOrganizacionalYAmenaza
            ' The threats are reached through the study's areas rather than its categories. No
            ' area selection flag is checked, so every area of the study is listed. The residual
            ' columns follow the same left-join rule as the category report.
            Dim sql As String = "SELECT ao.idArea, ao.nombreArea, a.idAmenaza, a.descripcionAmenaza, " & _
                " ri.valorRiesgoInherente, (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS riesgoInherente, " & _
                " pe.valorProteccion, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS proteccionExistente, " & _
                " rr.valorriesgoresidual, (CONVERT(VARCHAR, rr.valorriesgoresidual) + ' - ' + drr.texto) AS riesgoResidual, nr.colorNivel " & _
                " FROM EstudioArea eao " & _
                " INNER JOIN AreaOrganizacional ao ON ao.idArea = eao.idArea " & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioArea = eao.idEstudioArea " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eaa.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa " & _
                " INNER JOIN DescripcionModificada dri ON dri.idDescripcion = rie.idDescripcion " & _
                " INNER JOIN ProtExistenteRiesgoResidualEmpresa pee ON pee.idProteccionEmpresa = ea.idProteccionEmpresa " & _
                " INNER JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
                " INNER JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
                " LEFT JOIN RiesgoResidual rr ON rr.valorriesgoinherente = ri.valorRiesgoInherente AND rr.valorproteccion = pe.valorProteccion " & _
                " LEFT JOIN DescripcionModificada drr ON drr.idDescripcion = rr.idDescripcionRR " & _
                " LEFT JOIN NivelRiesgo nr ON nr.idNivel = rr.idNivel " & _
                " WHERE eao.idEstudio = @idEstudio " & _
                " ORDER BY ao.nombreArea, a.descripcionAmenaza"
            ' Reporte opens and closes the connection and binds the study id.
            Return Reporte(sql, IdEstudio)
        End Function

        ''' <summary>
        ''' One row per scenario, threat and control of the study: the protection the scenario
        ''' evaluation gave the threat, its residual risk, and each control with its class, type and
        ''' frequency. A threat without controls gives one row with empty control columns.
        ''' </summary>
        Public Function ReporteProteccionExistentePorEscenarioAmenaza(ByVal IdEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ReporteProteccionExistentePorEscenarioAmenaza
            ' The protection comes from the scenario evaluation (eae), not from the threat. It is
            ' left-joined, so an unevaluated threat still appears with null protection and
            ' residual risk. promedioClaseControl averages the class values of all controls of the
            ' scenario and threat, repeated on each control row. Casting to FLOAT keeps fractions:
            ' classes 1 and 2 give 1.5. With no controls the average is null.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, a.idAmenaza, a.descripcionAmenaza, eae.criterio1, eae.criterio3, " & _
                " (CONVERT(VARCHAR, ri.valorRiesgoInherente) + ' - ' + dri.texto) AS riesgoInherente, " & _
                " pe.valorProteccion, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) AS proteccionExistente, " & _
                " rr.valorriesgoresidual AS valorProteccionResidual, (CONVERT(VARCHAR, rr.valorriesgoresidual) + ' - ' + drr.texto) AS riesgoResidual, " & _
                " drr.texto AS significadoRiesgo, " & _
                " (SELECT AVG(CAST(cc2.valorClase AS FLOAT)) FROM EstudioEscenarioAmenazaControl x " & _
                "    INNER JOIN Control c2 ON c2.idControl = x.idControl INNER JOIN ClaseControl cc2 ON cc2.idClase = c2.idClase " & _
                "    WHERE x.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario) AS promedioClaseControl, " & _
                " c.idControl, c.descripcionControl, dmcc.texto AS TextoClase, dmtc.texto AS TextoTipo, " & _
                " eeac.idFrecuenciaAplicacion, fac.nombrefrecuencia " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa " & _
                " INNER JOIN DescripcionModificada dri ON dri.idDescripcion = rie.idDescripcion " & _
                " LEFT JOIN ProtExistenteRiesgoResidualEmpresa pee ON pee.idProteccionEmpresa = eae.idProteccionEmpresa " & _
                " LEFT JOIN ProtExistenteRiesgoResidual pe ON pe.idProteccion = pee.idProteccion " & _
                " LEFT JOIN DescripcionModificada dpe ON dpe.idDescripcion = pee.idDescripcionPE " & _
                " LEFT JOIN RiesgoResidual rr ON rr.valorriesgoinherente = ri.valorRiesgoInherente AND rr.valorproteccion = pe.valorProteccion " & _
                " LEFT JOIN DescripcionModificada drr ON drr.idDescripcion = rr.idDescripcionRR " & _
                " LEFT JOIN EstudioEscenarioAmenazaControl eeac ON eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario " & _
                " LEFT JOIN Control c ON c.idControl = eeac.idControl " & _
                " LEFT JOIN ClaseControl cc ON cc.idClase = c.idClase " & _
                " LEFT JOIN DescripcionModificada dmcc ON dmcc.idDescripcion = cc.idDescripcion " & _
                " LEFT JOIN TipoControl tc ON tc.idTipo = c.idTipo " & _
                " LEFT JOIN DescripcionModificada dmtc ON dmtc.idDescripcion = tc.idDescripcion " & _
                " LEFT JOIN FrecuenciaAplicacionControl fac ON fac.idFrecuenciaAplicacion = eeac.idFrecuenciaAplicacion " & _
                " WHERE ee.idEstudio = @idEstudio " & _
                " ORDER BY e.idEscenario, a.idAmenaza, c.idControl"
            ' Reporte opens and closes the connection and binds the study id.
            Return Reporte(sql, IdEstudio)
        End Function

        Public Function ConsultarValorAndSignificadoPEPorPorcentaje(ByVal proteccionExistente As Decimal, _
                                                             ByVal idEmpresa As Integer) As DsProteccionRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.ConsultarValorAndSignificadoPEPorPorcentaje
            ' This method delegates, so it returns exactly what
            ' ConsultarIdProteccionEmpresaPorPorcentajePE returns for the same percentage and
            ' company.
            Return ConsultarIdProteccionEmpresaPorPorcentajePE(proteccionExistente, idEmpresa)
        End Function

        ''' <summary>
        ''' Each row keeps its level; its protection value and the company's PE and RR texts are
        ''' replaced.
        ''' </summary>
        Public Sub GuardarProteccionExistenteRiesgoResidual(ByVal proteccion As DsProteccionRiesgo, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoProteccionExistenteRiesgoResidual.GuardarProteccionExistenteRiesgoResidual
            ' Each row issues three updates on the caller's db, which stays open. The rows are not
            ' checked for belonging to one company.
            For Each fila As DsProteccionRiesgo.TblProtExistenteRiesgoResidualRow In proteccion.TblProtExistenteRiesgoResidual
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@valorProteccion", fila("valorProteccion"))
                params(1) = New CmdParameter("@idProteccion", fila.idProteccion)
                ' valorProteccion lives on ProtExistenteRiesgoResidual, keyed only by
                ' idProteccion. Every company whose ProtExistenteRiesgoResidualEmpresa row points
                ' at that idProteccion sees the new value. The reports look up RiesgoResidual by
                ' this value, so changing it changes which residual row they find.
                db.ExecuteCommand("UPDATE ProtExistenteRiesgoResidual SET valorProteccion = @valorProteccion WHERE idProteccion = @idProteccion", CommandType.Text, params)
                Dim paramsPE() As CmdParameter = New CmdParameter(1) {}
                ' The texts are read through the indexer, so a null text is written as DBNull
                ' rather than throwing.
                paramsPE(0) = New CmdParameter("@texto", fila("descripcionPE"))
                paramsPE(1) = New CmdParameter("@idDescripcion", fila.idDescripcionPE)
                ' The PE text is updated in place by its idDescripcion, so any other row that uses
                ' the same idDescripcion shows the new text too.
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, paramsPE)
                Dim paramsRR() As CmdParameter = New CmdParameter(1) {}
                paramsRR(0) = New CmdParameter("@texto", fila("descripcionRR"))
                paramsRR(1) = New CmdParameter("@idDescripcion", fila.idDescripcionRR)
                ' The RR text follows the same in-place rule, through idDescripcionRR.
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, paramsRR)
            Next
        End Sub

    End Class
End Namespace
