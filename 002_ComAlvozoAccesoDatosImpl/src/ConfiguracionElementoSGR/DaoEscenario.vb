Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Risk scenarios of the company (Escenario).
    ''' </summary>
    Public Class DaoEscenario

        Public Function ConsultarEscenarioPoridEscenario(ByVal idEscenario As Integer) As DsEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idEscenario, idEmpresa, descripcionEscenario, detalleEscenario, " & _
                                " (CONVERT(VARCHAR, idEscenario) + ' - ' + descripcionEscenario) AS descripcionlista " & _
                                " FROM Escenario WHERE idEscenario = @idEscenario"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            Dim escenario As New DsEscenario
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            escenario.TblEscenario.Merge(ds.Tables(0))
            Return escenario
        End Function

    End Class
End Namespace
