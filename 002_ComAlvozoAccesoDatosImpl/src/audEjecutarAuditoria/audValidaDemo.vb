' Queries Empresa for the company whose code is EMP_MORR and for licensed companies, and returns
' plain DataSets through the located IDataBase. ConsultarSiExisteLicencia returns the EMP_MORR
' company together with licensed companies that have no idEmpresaAuditora. ConsultarEmpresaDemo
' builds the same kind of union over all licensed companies, then keeps only the EMP_MORR rows,
' optionally narrowed to one idEmpresa. Both map an empty idEmpresa to DBNull.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audValidaDemo
        ''' <summary>
        ''' Obtiene la empresa con licencia y empresa con codigo EMP_MORR
        ''' </summary>
        Public Function ConsultarSiExisteLicencia(Optional ByVal idEmpresa As String = "") As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' UNION removes duplicate rows, so a company that has code EMP_MORR and also meets the
            ' license condition appears once. SELECT * on both sides lines up because both read
            ' the same table.
            Dim sql As String = "" & _
            "  SELECT * " & _
            "  FROM Empresa" & _
            "  WHERE codigo='EMP_MORR' " & _
            " UNION " & _
            " SELECT * " & _
            " FROM Empresa " & _
            " WHERE licencia IS NOT NULL and idEmpresaAuditora IS NULL "

            Dim ds As New DataSet
            Dim parameter(0) As CmdParameter
            If idEmpresa = "" Then
                parameter(0) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                parameter(0) = New CmdParameter("@idEmpresa", idEmpresa)
            End If
            dao.ExecuteQuery(ds, sql, CommandType.Text, parameter)
            Return ds

        End Function

        ''' <summary>
        ''' Obtiene la empresa con codigo EMP_MORR
        ''' </summary>
        Public Function ConsultarEmpresaDemo(Optional ByVal idEmpresa As String = "") As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The outer filter keeps only rows whose Codigo is 'EMP_MORR', so the result is the
            ' EMP_MORR company rows, then narrowed by @idEmpresa.
            Dim sql As String = _
            " SELECT *" & _
            " FROM  (" & _
            " SELECT *  " & _
            " FROM Empresa " & _
            " WHERE codigo='EMP_MORR' " & _
            " UNION " & _
            " SELECT * " & _
            " FROM Empresa " & _
            " WHERE licencia IS NOT NULL" & _
            " ) AS LICENCIAS " & _
            " WHERE LICENCIAS.Codigo='EMP_MORR' AND" & _
            "  LICENCIAS.idEmpresa = isnull(@idEmpresa, LICENCIAS.idEmpresa)"

            Dim ds As New DataSet
            Dim parameter(0) As CmdParameter
            ' With DBNull, isnull(@idEmpresa, LICENCIAS.idEmpresa) compares idEmpresa with itself
            ' and keeps every EMP_MORR row. With "5", only the row whose idEmpresa is 5 remains,
            ' or none if that row lacks the code.
            If idEmpresa = "" Then
                parameter(0) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                parameter(0) = New CmdParameter("@idEmpresa", idEmpresa)
            End If
            dao.ExecuteQuery(ds, sql, CommandType.Text, parameter)
            Return ds

        End Function


    End Class
End Namespace
