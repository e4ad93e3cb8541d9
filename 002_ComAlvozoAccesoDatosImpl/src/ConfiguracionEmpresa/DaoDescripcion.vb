' Declares one private function that composes an UPDATE text for the DescripcionModificada table
' and then returns Nothing.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Data.SqlClient
Namespace ConfiguracionEmpresa
Public Class DaoDescripcion
    Private Function ActualizarDescripcion(ByVal idDescripcion As Integer)


        Dim sql As String = "UPDATE DescripcionModificada SET texto = 'Leve'where idDescripcion = 11"

        Return Nothing
    End Function
End Class
End Namespace
