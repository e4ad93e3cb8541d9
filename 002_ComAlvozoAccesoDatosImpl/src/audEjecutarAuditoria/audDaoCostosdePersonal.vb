' Lists the staff cost plan of a company's audit study as a plain DataSet. For each user in
' AsignarResponsabilidad it gives the name, the hourly cost, the user's share of the study's
' estimated hours, and the resulting cost.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

    Public Class audDaoCostosdePersonal

        Public Function ConsultarCostosdePersonal(ByVal idEmpresa As Int32, ByVal IdEstudio As Int32) As DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' horasauditor = horasestimadas * porcentaje / 100 and valortotal = horasauditor *
            ' costohora. For example, 200 hours at 25 percent give 50 hours, and at 30 per hour
            ' that is 1500. Without a duracionEstimadaAuditoria row both are null. @idAuditoria
            ' carries IdEstudio.
            Dim sql As String = "SELECT asignarresponsabilidad.idUsuario,usuario.nombreUsuario+' '+usuario.apellidoUsuario as auditor, asignarresponsabilidad.costohora ,(duracionEstimadaAuditoria.horasestimadas*asignarresponsabilidad.porcentaje)/100 as horasauditor ,(((duracionEstimadaAuditoria.horasestimadas*asignarresponsabilidad.porcentaje)/100)*asignarresponsabilidad.costohora) as valortotal FROM  AsignarResponsabilidad  LEFT JOIN usuario ON usuario.idUsuario= asignarresponsabilidad.idUsuario  LEFT JOIN duracionEstimadaAuditoria ON AsignarResponsabilidad.idEmpresa=duracionEstimadaAuditoria.idEmpresa                           AND AsignarResponsabilidad.idEstudio=duracionEstimadaAuditoria.idEstudio WHERE AsignarResponsabilidad.idempresa=@idEmpresa AND AsignarResponsabilidad.idEstudio=@idAuditoria "
            Dim ds As New DataSet
            Dim pm(1) As CmdParameter


            pm(0) = New CmdParameter("@idEmpresa", idEmpresa)
            pm(1) = New CmdParameter("@idAuditoria", IdEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            Return ds
        End Function

    End Class

End Namespace
