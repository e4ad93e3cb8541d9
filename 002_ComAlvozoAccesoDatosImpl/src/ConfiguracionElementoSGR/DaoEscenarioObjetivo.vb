Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Control objectives related to the scenarios of the company (EscenarioObjetivo).
    ''' </summary>
    Public Class DaoEscenarioObjetivo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo

        ''' <summary>
        ''' The relations of the company's scenarios of one scenario type.
        ''' </summary>
        Public Function ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenarioObjetivo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT eo.idEscenarioObjetivo, eo.idEscenario, eo.idObjetivo, e.descripcionEscenario, oc.descripcionObjetivo " & _
                                " FROM EscenarioObjetivo eo INNER JOIN Escenario e ON e.idEscenario = eo.idEscenario " & _
                                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                                " WHERE e.idEmpresa = @idEmpresa AND e.idTipoEscenario = @idTipoEscenario " & _
                                " ORDER BY eo.idEscenario, eo.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            Dim escenarioObjetivo As New DsEscenarioObjetivo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            escenarioObjetivo.TblEscenarioObjetivo.Merge(ds.Tables(0))
            Return escenarioObjetivo
        End Function

    End Class
End Namespace
