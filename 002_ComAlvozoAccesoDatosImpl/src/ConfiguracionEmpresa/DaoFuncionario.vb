Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Officials of the company (Funcionario), each holding a position (Cargo).
    ''' </summary>
    Public Class DaoFuncionario

        Private Const SelectFuncionario As String = "SELECT f.idFuncionario, f.idCargo, f.idEmpresa, f.codigo, f.nombreFuncionario, " & _
            " (CONVERT(VARCHAR, f.idFuncionario) + ' - ' + f.nombreFuncionario) AS descripcionLista FROM Funcionario f "

        Private Function Consultar(ByVal sql As String, ByVal parametro As String, ByVal valor As Integer) As DsFuncionario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter(parametro, valor)
            Dim funcionario As New DsFuncionario
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            funcionario.TblFuncionario.Merge(ds.Tables(0))
            Return funcionario
        End Function

        ''' <summary>
        ''' The officials holding the position, by name, with descripcionLista ("id - name").
        ''' </summary>
        Public Function ConsultarFuncionarioPoridCargo(ByVal idCargo As Integer) As DsFuncionario
            Return Consultar(SelectFuncionario & " WHERE f.idCargo = @idCargo ORDER BY f.nombreFuncionario", "@idCargo", idCargo)
        End Function

        Public Function ConsultarFuncionarioPoridFuncionario(ByVal idFuncionario As Integer) As DsFuncionario
            Return Consultar(SelectFuncionario & " WHERE f.idFuncionario = @idFuncionario", "@idFuncionario", idFuncionario)
        End Function

        ''' <summary>
        ''' The officials holding the position, in the order they were registered.
        ''' </summary>
        Public Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As DsFuncionario
            Return Consultar(SelectFuncionario & " WHERE f.idCargo = @idCargo ORDER BY f.idFuncionario", "@idCargo", idCargo)
        End Function

    End Class
End Namespace
