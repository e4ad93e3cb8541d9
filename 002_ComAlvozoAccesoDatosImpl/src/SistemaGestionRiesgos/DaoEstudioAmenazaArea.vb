Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and its areas (EstudioAmenazaArea), and the offices
    ''' of those areas taken in the current monitoring.
    ''' </summary>
    Public Class DaoEstudioAmenazaArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea

        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaArea(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ContarIdEstudioAmenazaEnEstudioAmenazaArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaArea WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' The areas of the study and the offices chosen for its current monitoring.
        ''' </summary>
        Public Function ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ao.idArea, ao.nombreArea, o.idOficina, o.nombreOficina, o.creadaPorUsuario " & _
                                " FROM EstudioOficina eo " & _
                                " INNER JOIN Estudio e ON e.idEstudio = eo.idEstudio AND e.idMonitoreoActual = eo.idMonitoreoActual " & _
                                " INNER JOIN EstudioArea ea ON ea.idEstudioArea = eo.idEstudioArea " & _
                                " INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                                " INNER JOIN Oficina o ON o.idOficina = eo.idOficina " & _
                                " WHERE eo.idEstudio = @idEstudio ORDER BY ao.nombreArea, o.nombreOficina"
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
