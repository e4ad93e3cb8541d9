Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Evaluation methods a company can use for its risk levels (MetodoEvaluacion).
    ''' </summary>
    Public Class DaoMetodoEvaluacion
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMetodoEvaluacion

        ''' <summary>
        ''' Opens a connection from the locator and closes it in Finally, even when the query
        ''' throws. It then merges the first result table into a new DsMetodoEvaluacion, so the rows
        ''' returned are disconnected.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsMetodoEvaluacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim metodo As New DsMetodoEvaluacion
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            metodo.TblMetodoEvaluacion.Merge(ds.Tables(0))
            Return metodo
        End Function

        Public Function ObtenerMetodo() As DsMetodoEvaluacion Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMetodoEvaluacion.ObtenerMetodo
            ' An empty parameter array is passed because the query has no placeholders. The rows
            ' come back sorted by idMetodo.
            Return Consultar("SELECT idMetodo, nombreMetodo FROM MetodoEvaluacion ORDER BY idMetodo", New CmdParameter() {})
        End Function

        Public Function ConsultarMetodoEvaluacionPoridMetodo(ByVal IdMetodo As Integer) As DsMetodoEvaluacion Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMetodoEvaluacion.ConsultarMetodoEvaluacionPoridMetodo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idMetodo", IdMetodo)
            ' An unknown id yields an empty TblMetodoEvaluacion, not an error.
            Return Consultar("SELECT idMetodo, nombreMetodo FROM MetodoEvaluacion WHERE idMetodo = @idMetodo", params)
        End Function

    End Class
End Namespace
