' Looks up the scenario type that TipoAuditoria holds for a given audit type, as a one-column
' DataSet. An unknown type gives an empty table, so callers must check the row count before
' reading a value.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoEscenarios
        Public Function ConsultarTipoEscenarioporTipoAuditoria(ByVal IdTipoAuditoria As Int32) As DataSet

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String = "SELECT idTipoEscenario FROM TipoAuditoria WHERE idTipoAuditoria= @idTipoAuditoria "
            Dim ds As New DataSet
            Dim pm(0) As CmdParameter
            pm(0) = New CmdParameter("@idTipoAuditoria", IdTipoAuditoria)
            db.ExecuteQuery(ds, sql, CommandType.Text, pm)
            Return ds
        End Function
    End Class
End Namespace
