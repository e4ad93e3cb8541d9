Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Impact given to each factor (aspect) of the company that a threat of a study affects, per
    ''' monitoring (FactorImpactadoEstudioAmenaza over the catalog FactorImpactado).
    ''' </summary>
    Public Class DaoFactorImpactadoEstudioAmenaza
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFactorImpactadoEstudioAmenaza

        ''' <summary>
        ''' Every factor of the company with the impact the threat has on it in the monitoring;
        ''' idImpactoEmpresa is 0 where no impact was given yet.
        ''' </summary>
        Public Function ConsultarAspectosImpactadosPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idMonitoreo As Integer) As DsFactorImpactadoEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFactorImpactadoEstudioAmenaza.ConsultarAspectosImpactadosPorIdEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ISNULL(fiea.idFactorImpactadoEstudioAmenaza, 0) AS idFactorImpactadoEstudioAmenaza, " & _
                                " @idEstudioAmenaza AS idEstudioAmenaza, fi.idFactorImpactado, fi.descripcionFactor, " & _
                                " ISNULL(fiea.idImpactoEmpresa, 0) AS idImpactoEmpresa, @idMonitoreo AS idMonitoreo " & _
                                " FROM FactorImpactado fi " & _
                                " LEFT JOIN FactorImpactadoEstudioAmenaza fiea ON fiea.idFactorImpactado = fi.idFactorImpactado " & _
                                "   AND fiea.idEstudioAmenaza = @idEstudioAmenaza AND fiea.idMonitoreo = @idMonitoreo " & _
                                " WHERE fi.idEmpresa = @idEmpresa ORDER BY fi.idFactorImpactado"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idMonitoreo", idMonitoreo)
            Dim factores As New DsFactorImpactadoEstudioAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            factores.TblFactorImpactadoEstudioAmenaza.Merge(ds.Tables(0))
            Return factores
        End Function

    End Class
End Namespace
