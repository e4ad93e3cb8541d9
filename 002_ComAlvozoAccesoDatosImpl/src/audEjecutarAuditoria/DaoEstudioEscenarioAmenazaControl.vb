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

    End Class
End Namespace
