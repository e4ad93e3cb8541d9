Imports Com.Alvozo.AccesoDatos

' The tests' own rows, written through the program's DataBase (the SQL Server stand-in on
' PostgreSQL, database made by scripts/db.sh). Ids from 9000 up belong to the tests.
Public Module Bd

    Public Function Nueva() As IDataBase
        Return CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
    End Function

    Public Sub Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim params(valores.Length - 1) As CmdParameter
        For i As Integer = 0 To valores.Length - 1
            params(i) = New CmdParameter("@p" & i, valores(i))
        Next
        Dim db = Nueva()
        Try
            db.ExecuteNonQuery(sql, CommandType.Text, params)
        Finally
            db.Close()
        End Try
    End Sub

    Public Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim params(valores.Length - 1) As CmdParameter
        For i As Integer = 0 To valores.Length - 1
            params(i) = New CmdParameter("@p" & i, valores(i))
        Next
        Dim db = Nueva()
        Try
            Return db.ExecuteScalar(sql, CommandType.Text, params)
        Finally
            db.Close()
        End Try
    End Function

End Module
