Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Threats of a scenario of the study related to a control objective of that scenario
    ''' (EstudioAmenazaObjetivo).
    ''' </summary>
    Public Class DaoEstudioAmenazaObjetivo
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaObjetivo

        ''' <summary>
        ''' Opens its own connection, closes it in Finally even when the query fails, and hands back
        ''' the untyped DataSet. Callers then merge its first table into a typed table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DataSet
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
        ''' The threats selected in the study that are related to the scenario and not yet to the
        ''' objective.
        ''' </summary>
        Public Function ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(ByVal idEstudioEscenario As Integer, ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaObjetivo.ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo
            ' NOT EXISTS checks only the given objective, so a threat already tied to another
            ' objective of the scenario is still offered. Threats not selected in the study are
            ' dropped by the join on ea.seleccion = 1.
            Dim sql As String = "SELECT eae.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, eae.idEstudioEscenario, ee.idEscenario, ee.idEstudio, ea.idEmpresa, " & _
                " a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = eae.idEstudioEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND NOT EXISTS (SELECT 1 FROM EstudioAmenazaObjetivo eao " & _
                "   WHERE eao.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario AND eao.idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio) " & _
                " ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            params(1) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            Dim amenazas As New DsEstudioAmenazaEscenario
            ' The rows are merged by column name into the scenario-link typed table. Link columns
            ' that the query does not return stay null.
            amenazas.TblEstudioAmenazaEscenario.Merge(Consultar(sql, params).Tables(0))
            Return amenazas
        End Function

        Public Function ConsultarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaObjetivo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaObjetivo.ConsultarAmenazasPorIdEscenarioObjetivoEstudio
            ' Every threat already tied to the objective, with the link and threat ids needed to
            ' delete or show it, ordered by threat number. The INNER JOINs drop a row whose link,
            ' study threat or threat is missing.
            Dim sql As String = "SELECT eao.idEstudioAmenazaObjetivo, eao.idEscenarioObjetivoEstudio, eao.idEstudioAmenazaEscenario, eae.idEstudioAmenaza, " & _
                " a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaObjetivo eao " & _
                " INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenazaEscenario = eao.idEstudioAmenazaEscenario " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE eao.idEscenarioObjetivoEstudio = @idEscenarioObjetivoEstudio ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", idEscenarioObjetivoEstudio)
            Dim amenazas As New DsEstudioAmenazaObjetivo
            amenazas.TblEstudioAmenazaObjetivo.Merge(Consultar(sql, params).Tables(0))
            Return amenazas
        End Function

        Public Function InsertarEstudioAmenazaObjetivo(ByVal fila As DsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivoRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaObjetivo.InsertarEstudioAmenazaObjetivo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEscenarioObjetivoEstudio", fila.idEscenarioObjetivoEstudio)
            params(1) = New CmdParameter("@idEstudioAmenazaEscenario", fila.idEstudioAmenazaEscenario)
            ' Unlike InsertarEstudioAmenazaEscenario, there is no duplicate check, so calling it
            ' twice ties the threat to the objective twice. SCOPE_IDENTITY returns the id
            ' generated by this INSERT as a numeric value, and CInt converts it. Runs on the
            ' caller's db.
            Return CInt(db.ExecuteScalar("INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) " & _
                " VALUES (@idEscenarioObjetivoEstudio, @idEstudioAmenazaEscenario); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        Public Sub EliminarEstudioAmenazaObjetivo(ByVal idEstudioAmenazaObjetivo As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaObjetivo.EliminarEstudioAmenazaObjetivo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaObjetivo", idEstudioAmenazaObjetivo)
            ' Deletes one threat-objective tie by its own id on the caller's db. The scenario link
            ' it pointed to is left in place.
            db.ExecuteCommand("DELETE FROM EstudioAmenazaObjetivo WHERE idEstudioAmenazaObjetivo = @idEstudioAmenazaObjetivo", CommandType.Text, params)
        End Sub

    End Class
End Namespace
