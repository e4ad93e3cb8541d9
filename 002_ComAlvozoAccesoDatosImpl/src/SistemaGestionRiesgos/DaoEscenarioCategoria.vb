Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the scenarios and the risk categories of a study (EscenarioCategoria).
    ''' </summary>
    Public Class DaoEscenarioCategoria
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria

        ''' <summary>
        ''' Each scenario of the study with each category it is related to and the occurrence given.
        ''' </summary>
        Public Function ReporteRelacionEscenariosCategoriasRiesgo(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.ReporteRelacionEscenariosCategoriasRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, cr.idCategoriaRiesgo, cr.descripcionCategoria, ecat.ocurrencia " & _
                                " FROM EscenarioCategoria ecat " & _
                                " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = ecat.idEstudioCategoria " & _
                                " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
                                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = ecat.idEstudioEscenario " & _
                                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                                " WHERE ec.idEstudio = @idEstudio ORDER BY e.idEscenario, cr.idCategoriaRiesgo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

    End Class
End Namespace
