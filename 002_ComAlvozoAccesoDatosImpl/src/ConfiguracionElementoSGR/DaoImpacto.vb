Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Impact levels (Impacto) with the texts the company gives them (ImpactoEmpresa).
    ''' </summary>
    Public Class DaoImpacto
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto

        Public Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto.ConsultarImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT i.idImpacto, i.valorImpacto, ie.idEmpresa, ie.idDescripcion, dm.texto " & _
                                " FROM Impacto i INNER JOIN ImpactoEmpresa ie ON ie.idImpacto = i.idImpacto " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = ie.idDescripcion " & _
                                " WHERE ie.idEmpresa = @idEmpresa ORDER BY i.valorImpacto"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim impacto As New DsImpacto
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            impacto.TblImpacto.Merge(ds.Tables(0))
            Return impacto
        End Function

    End Class
End Namespace
