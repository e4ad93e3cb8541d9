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
            Dim sql As String = "DELETE FROM EstudioEscenarioAmenazaControl WHERE idEstudioAmenazaEscenario = @idEstudioAmenazaEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaEscenario", idEstudioAmenazaEscenario)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' The controls applied to the threat in the scenario, with their frequency of application.
        ''' </summary>
        Public Function ConsultarControlesEscenarioPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioEscenarioAmenazaControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenarioAmenazaControl.ConsultarControlesEscenarioPorIdEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT eeac.idEstudioAmenazaEscenario, eeac.idControl, eeac.idFrecuenciaAplicacion " & _
                " FROM EstudioEscenarioAmenazaControl eeac " & _
                " INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenazaEscenario = eeac.idEstudioAmenazaEscenario " & _
                " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza AND eae.idEstudioEscenario = @idEstudioEscenario ORDER BY eeac.idControl"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            Dim controles As New DsEstudioEscenarioAmenazaControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            controles.TblEstudioEscenarioAmenazaControl.Merge(ds.Tables(0))
            Return controles
        End Function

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
