Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Threats related to the risk categories of a study (RiesgoAmenazaEstudio: an EstudioCategoria
    ''' joined with a RiesgoAmenaza of the company).
    ''' </summary>
    Public Class DaoEstudioRiesgoAmenaza
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza

        Private Const SelectRiesgoAmenazaEstudio As String = "SELECT rae.idRiesgoAmenazaEstudio, rae.idRiesgoAmenaza, rae.idEstudioCategoria, " & _
            " ec.idEstudio, ec.idCategoriaRiesgo, cr.descripcionCategoria, cr.idEmpresa, a.idAmenaza, a.descripcionAmenaza, ea.idEstudioAmenaza " & _
            " FROM RiesgoAmenazaEstudio rae " & _
            " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
            " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
            " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
            " INNER JOIN Amenaza a ON a.idAmenaza = ra.idAmenaza " & _
            " INNER JOIN EstudioAmenaza ea ON ea.idAmenaza = ra.idAmenaza AND ea.idEstudio = ec.idEstudio AND ea.seleccion = 1 "

        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsRiesgoAmenazaEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim riesgoAmenaza As New DsRiesgoAmenazaEstudio
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            riesgoAmenaza.TblRiesgoAmenazaEstudio.Merge(ds.Tables(0))
            Return riesgoAmenaza
        End Function

        ''' <summary>
        ''' Threats selected in the study under the given risk category (idCategoriaRiesgo).
        ''' </summary>
        Public Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarAmenazaPoridEstudioAndidCategoria
            Dim sql As String = SelectRiesgoAmenazaEstudio & " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo " & _
                                " ORDER BY a.descripcionAmenaza"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idCategoriaRiesgo", idCategoria)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Every threat selected in the study, under each of its categories.
        ''' </summary>
        Public Function ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioRiesgoAmenaza.ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio
            Dim sql As String = SelectRiesgoAmenazaEstudio & " WHERE ec.idEstudio = @idEstudio " & _
                                " ORDER BY cr.descripcionCategoria, a.descripcionAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' A category is being unmarked: its threats that no other category of the study holds are
        ''' unselected in the study, and their relation with this category is deleted.
        ''' </summary>
        Public Sub EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasUnicas(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            params(1) = New CmdParameter("@idEstudio", idEstudio)

            Dim amenazasUnicas As String = " SELECT ra.idAmenaza FROM RiesgoAmenazaEstudio rae " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND NOT EXISTS (" & _
                "   SELECT 1 FROM RiesgoAmenazaEstudio rae2 " & _
                "   INNER JOIN RiesgoAmenaza ra2 ON ra2.idRiesgoAmenaza = rae2.idRiesgoAmenaza " & _
                "   INNER JOIN EstudioCategoria ec2 ON ec2.idEstudioCategoria = rae2.idEstudioCategoria " & _
                "   WHERE ec2.idEstudio = @idEstudio AND rae2.idEstudioCategoria <> @idEstudioCategoria AND ra2.idAmenaza = ra.idAmenaza) "

            Dim sqlAmenaza As String = "UPDATE EstudioAmenaza SET seleccion = 0 WHERE idEstudio = @idEstudio AND idAmenaza IN (" & amenazasUnicas & ")"
            db.ExecuteCommand(sqlAmenaza, CommandType.Text, params)

            Dim sqlRelacion As String = "DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria = @idEstudioCategoria AND idRiesgoAmenaza IN (" & _
                " SELECT ra.idRiesgoAmenaza FROM RiesgoAmenaza ra WHERE ra.idAmenaza IN (" & amenazasUnicas & "))"
            db.ExecuteCommand(sqlRelacion, CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' A category is being unmarked: the relations of this category with threats that other
        ''' categories of the study also hold are deleted; the threats stay selected.
        ''' </summary>
        Public Sub EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasVarias(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase)
            Dim sql As String = "DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria = @idEstudioCategoria AND idRiesgoAmenaza IN (" & _
                " SELECT rae.idRiesgoAmenaza FROM RiesgoAmenazaEstudio rae " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " & _
                " WHERE rae.idEstudioCategoria = @idEstudioCategoria AND EXISTS (" & _
                "   SELECT 1 FROM RiesgoAmenazaEstudio rae2 " & _
                "   INNER JOIN RiesgoAmenaza ra2 ON ra2.idRiesgoAmenaza = rae2.idRiesgoAmenaza " & _
                "   INNER JOIN EstudioCategoria ec2 ON ec2.idEstudioCategoria = rae2.idEstudioCategoria " & _
                "   WHERE ec2.idEstudio = @idEstudio AND rae2.idEstudioCategoria <> @idEstudioCategoria AND ra2.idAmenaza = ra.idAmenaza))"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

    End Class
End Namespace
