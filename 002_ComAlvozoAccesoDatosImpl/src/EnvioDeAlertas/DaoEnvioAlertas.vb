Namespace EnvioDeAlertas

    ''' <summary>
    ''' The reminders to send by e-mail: RecordatorioAuditoria, the officials each one alerts
    ''' (RecordatorioAuditoriaFuncionario) and their addresses (Correo).
    ''' </summary>
    Public Class DaoEnvioAlertas
        Implements Com.Alvozo.AccesoDatos.EnvioDeAlertas.IDaoEnvioAlertas

        ''' <summary>
        ''' Both queries use this path: it runs the SELECT, closes the database object even on
        ''' failure, then copies the first result table into TblEnvioAlertas by column name.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEnvioAlertas
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim alertas As New DsEnvioAlertas
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            alertas.TblEnvioAlertas.Merge(ds.Tables(0))
            Return alertas
        End Function

        ''' <summary>
        ''' One row per reminder and alerted official, for the reminders due on or before the date
        ''' that are not sent yet. idEmpresa is the official's company.
        ''' </summary>
        Public Function ConsultarAlertasSegunFechaActual(ByVal fecha As Date) As DsEnvioAlertas Implements Com.Alvozo.AccesoDatos.EnvioDeAlertas.IDaoEnvioAlertas.ConsultarAlertasSegunFechaActual
            ' The bound is midnight of the day after fecha, so every time on fecha counts. For
            ' 10:30 on day D the parameter is D+1 00:00, which includes a reminder at D 23:59 and
            ' excludes one at D+1 00:00. Null and 0 in enviada both mean pending. A reminder with
            ' three officials yields three adjacent rows.
            Dim sql As String = "SELECT r.idRecordatorioAuditoria AS idAlerta, f.idEmpresa, rf.idFuncionario, r.fechaAlerta, r.asuntoAlerta, r.mensajeAlerta " & _
                " FROM RecordatorioAuditoria r " & _
                " INNER JOIN RecordatorioAuditoriaFuncionario rf ON rf.idRecordatorioAuditoria = r.idRecordatorioAuditoria " & _
                " INNER JOIN Funcionario f ON f.idFuncionario = rf.idFuncionario " & _
                " WHERE r.fechaAlerta < @fechaSiguiente AND (r.enviada IS NULL OR r.enviada = 0) " & _
                " ORDER BY r.idRecordatorioAuditoria, rf.idFuncionario"
            ' A VB array bound of 0 means one element.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@fechaSiguiente", fecha.Date.AddDays(1))
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarCorreosDeFuncionario(ByVal idFuncionario As Integer) As DsEnvioAlertas Implements Com.Alvozo.AccesoDatos.EnvioDeAlertas.IDaoEnvioAlertas.ConsultarCorreosDeFuncionario
            ' Only non-empty addresses come back, ordered by idCorreo, and they land in the same
            ' TblEnvioAlertas table used for the reminders.
            Dim sql As String = "SELECT idFuncionario, direccionCorreo FROM Correo " & _
                " WHERE idFuncionario = @idFuncionario AND direccionCorreo IS NOT NULL AND direccionCorreo <> '' ORDER BY idCorreo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFuncionario", idFuncionario)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Marks the reminder sent or pending, on its own connection.
        ''' </summary>
        Public Sub ActualizacionDeAlesrtaEnviada(ByVal idAlerta As Integer, ByVal enviada As Boolean) Implements Com.Alvozo.AccesoDatos.EnvioDeAlertas.IDaoEnvioAlertas.ActualizacionDeAlesrtaEnviada
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            ' Passing False sets the reminder back to pending, so the next
            ' ConsultarAlertasSegunFechaActual returns it again.
            params(0) = New CmdParameter("@enviada", enviada)
            params(1) = New CmdParameter("@idRecordatorioAuditoria", idAlerta)
            Try
                ' No transaction is begun, so the update stands once the command completes; Close
                ' in Finally runs even if it throws.
                db.ExecuteCommand("UPDATE RecordatorioAuditoria SET enviada = @enviada WHERE idRecordatorioAuditoria = @idRecordatorioAuditoria", CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

    End Class
End Namespace
