Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Inherent risk levels of the company's evaluation method with their colour and meaning.
    ''' </summary>
    Public Class DaoCriticidad
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad

        Public Function ObtenerColorAndSignificadoRiesgoInherente(ByVal idEmpresa As Integer) As DsCriticidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoCriticidad.ObtenerColorAndSignificadoRiesgoInherente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ri.valorRiesgoInherente, nr.colorNivel, dm.texto AS significadoRiesgoInherente " & _
                                " FROM Empresa e " & _
                                " INNER JOIN RiesgoInherente ri ON ri.idMetodo = e.idMetodo " & _
                                " INNER JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
                                " INNER JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = e.idEmpresa " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = rie.idDescripcion " & _
                                " WHERE e.idEmpresa = @idEmpresa ORDER BY ri.valorRiesgoInherente"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim criticidad As New DsCriticidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            criticidad.TblCriticidad.Merge(ds.Tables(0))
            Return criticidad
        End Function

    End Class
End Namespace
