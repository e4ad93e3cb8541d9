' Returns the open audits of one company by running a parameterized SELECT on Auditoria, filtered
' by idEmpresa and auditoriaAbierta = 1, and merging the first result table into a new
' DsAuditoria.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
    Public Class audDaoAuditoria
        Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoAuditoria

        Public Function ConsultarAuditoriasPorEntidadAuditada(ByVal idEmpresa As Integer) As DsAuditoria Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoAuditoria.ConsultarAuditoriasPorEntidadAuditada
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "SELECT * FROM Auditoria WHERE idEmpresa = @idEmpresa AND auditoriaAbierta = 1"

            'creando el conjunto de datos del query 1
            Dim dsAuditoria1 As New DsAuditoria
            Dim ds1 As New DataSet
            Dim args1(0) As AccesoDatos.CmdParameter
            'carga de parametros
            args1(0) = New CmdParameter("@idEmpresa", idEmpresa)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            ' Audits whose auditoriaAbierta is anything other than 1 are excluded, so a company
            ' without an open audit yields an empty TblAuditoria rather than Nothing.
            dsAuditoria1.TblAuditoria.Merge(ds1.Tables(0))
            Return dsAuditoria1
        End Function

    End Class
End Namespace
