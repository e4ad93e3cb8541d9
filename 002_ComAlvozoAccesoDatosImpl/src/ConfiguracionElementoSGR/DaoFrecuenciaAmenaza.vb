Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Occurrence frequencies of the company (FrecuenciaOcurrenciaEmpresa) and the probability
    ''' each one stands for.
    ''' </summary>
    Public Class DaoFrecuenciaAmenaza
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza

        Public Function ConsultarFrecuenciaAmenazaPoridFrecuencia(ByVal idFrecuencia As Integer) As DsFrecuenciaOcurrencia Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridFrecuencia
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT foe.idFrecuencia, foe.idEmpresa, foe.idDescripcion, df.texto AS Frecuencia, foe.numeroVecesAno, " & _
                                " foe.idProbabilidad, dp.texto AS Probabilidad, p.valorProbabilidad " & _
                                " FROM FrecuenciaOcurrenciaEmpresa foe " & _
                                " INNER JOIN Probabilidad p ON p.idProbabilidad = foe.idProbabilidad " & _
                                " LEFT JOIN DescripcionModificada df ON df.idDescripcion = foe.idDescripcion " & _
                                " LEFT JOIN ProbabilidadEmpresa pe ON pe.idProbabilidad = foe.idProbabilidad AND pe.idEmpresa = foe.idEmpresa " & _
                                " LEFT JOIN DescripcionModificada dp ON dp.idDescripcion = pe.idDescripcion " & _
                                " WHERE foe.idFrecuencia = @idFrecuencia"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFrecuencia", idFrecuencia)
            Dim frecuencia As New DsFrecuenciaOcurrencia
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            frecuencia.TblFrecuenciaOcurrenciaEmpresa.Merge(ds.Tables(0))
            Return frecuencia
        End Function

    End Class
End Namespace
