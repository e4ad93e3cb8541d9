Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Inherent risk levels (RiesgoInherente), reached from a probability and an impact through
    ''' the criticality matrix (Criticidad).
    ''' </summary>
    Public Class DaoRiesgoInherente
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente

        Public Function ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto(ByVal idProbabilidad As Integer, ByVal idImpacto As Integer) As DsRiesgoInherente Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoInherente.ObtenerRiesgoInherentePorIdProbabilidadAndIdImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ri.idRiesgo, ri.idMetodo, ri.idNivel, ri.valorRiesgoInherente, c.idProbabilidad, c.idImpacto " & _
                                " FROM Criticidad c INNER JOIN RiesgoInherente ri ON ri.idRiesgo = c.idRiesgo " & _
                                " WHERE c.idProbabilidad = @idProbabilidad AND c.idImpacto = @idImpacto"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idProbabilidad", idProbabilidad)
            params(1) = New CmdParameter("@idImpacto", idImpacto)
            Dim riesgo As New DsRiesgoInherente
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            riesgo.TblRiesgoInherente.Merge(ds.Tables(0))
            Return riesgo
        End Function

    End Class
End Namespace
