Namespace audEjecutarAuditoria

    ''' <summary>
    ''' Controls applied to a threat within a scenario of a study (EstudioEscenarioAmenazaControl).
    ''' </summary>
    Public Class DaoEstudioEscenarioAmenazaControl
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenarioAmenazaControl

        ''' <summary>
        ''' Deletes every control of one threat-scenario link, on the caller's db.
        ''' </summary>
        Public Sub EliminarRelacionAmenazaControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenarioAmenazaControl.EliminarRelacionAmenazaControlEnEscenario
            ' Removes every control row of one threat-scenario link on the caller's db without
            ' closing it, so it can run alongside InsertarControlEnEscenario on the same
            ' connection.
            Dim sql As String = "DELETE FROM EstudioEscenarioAmenazaControl WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' The controls identified for the threat in the scenario (ByPass_EstudioEscenarioAmenazaControl), with
        ''' their type and class; tieneControl, idEstudioAmenazaEscenario (else 0) and the frequency of application
        ''' of those the evaluation already applies (EstudioEscenarioAmenazaControl).
        ''' </summary>
        Public Function ConsultarControlesEscenarioPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioEscenarioAmenazaControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenarioAmenazaControl.ConsultarControlesEscenarioPorIdEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Starts from the identified controls (bypass rows) for the threat and scenario; the
            ' inner joins keep only rows whose threat-scenario link exists and whose control has a
            ' type and a class with descriptions. The LEFT JOIN keeps controls that have not been
            ' applied yet: for them eeac is null, so idEstudioAmenazaEscenario becomes 0,
            ' tieneControl 0 and idFrecuenciaAplicacion null. For example, if bypass lists
            ' controls 5 and 8 and only 8 is applied, the result has two rows: 5 with tieneControl
            ' 0 and 8 with tieneControl 1. DISTINCT collapses duplicate rows produced by the
            ' joins.
            Dim sql As String = "SELECT DISTINCT bp.idEstudioAmenaza, ISNULL(eeac.idEstudioAmenazaEscenario, 0) AS idEstudioAmenazaEscenario, c.idControl, c.descripcionControl, " & _
                " dt.texto AS tipoControl, dc.texto AS claseControl, c.idTipo, cl.valorClase, eeac.idFrecuenciaAplicacion, " & _
                " CAST(CASE WHEN eeac.idControl IS NULL THEN 0 ELSE 1 END AS BIT) AS tieneControl, bp.idEstudioEscenarioAmenazaControl AS idEstudioAmenazaControl " & _
                " FROM ByPass_EstudioEscenarioAmenazaControl bp " & _
                " INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenaza = bp.idEstudioAmenaza AND eae.idEstudioEscenario = bp.idEstudioEscenario " & _
                " INNER JOIN AmenazaControl ac ON ac.idAmenazaControl = bp.idAmenazaControl " & _
                " INNER JOIN Control c ON c.idControl = ac.idControl " & _
                " INNER JOIN TipoControl tc ON tc.idTipo = c.idTipo INNER JOIN DescripcionModificada dt ON dt.idDescripcion = tc.idDescripcion " & _
                " INNER JOIN ClaseControl cl ON cl.idClase = c.idClase INNER JOIN DescripcionModificada dc ON dc.idDescripcion = cl.idDescripcion " & _
                " LEFT JOIN EstudioEscenarioAmenazaControl eeac ON eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario AND eeac.idControl = c.idControl " & _
                " WHERE bp.idEstudioAmenaza = @idEstudioAmenaza AND bp.idEstudioEscenario = @idEstudioEscenario ORDER BY c.idControl"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Dim controles As New DsEstudioEscenarioAmenazaControl
            Dim ds As New DataSet
            Try
                ' Runs on its own connection, which is closed in Finally even when the query
                ' fails.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Copies the single result table into the typed table by column name, after the
            ' connection has been closed.
            controles.TblEstudioEscenarioAmenazaControl.Merge(ds.Tables(0))
            Return controles
        End Function

        ''' <summary>
        ''' Adds one applied control with its frequency on the caller's db; it does not look for an
        ''' existing row for the same link and control first.
        ''' </summary>
        Public Sub InsertarControlEnEscenario(ByVal idEstudioAmenazaEscenario As Integer, ByVal idControl As Integer, ByVal idFrecuenciaAplicacion As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenarioAmenazaControl.InsertarControlEnEscenario
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            params(1) = New CmdParameter("@idControl", idControl)
            params(2) = New CmdParameter("@idFrecuenciaAplicacion", idFrecuenciaAplicacion)
            db.ExecuteCommand("INSERT INTO EstudioEscenarioAmenazaControl (idEstudioAmenazaEscenario, idControl, idFrecuenciaAplicacion) " & _
                " VALUES (@idEstudioAmenazaEscenario, @idControl, @idFrecuenciaAplicacion)", CommandType.Text, params)
        End Sub

    End Class
End Namespace
