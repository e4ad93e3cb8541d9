Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Organizational areas taking part in a study (EstudioArea).
    ''' </summary>
    Public Class DaoEstudioArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea

        Private Const SelectEstudioArea As String = "SELECT ea.idEstudioArea, ea.idEstudio, ea.idArea, ao.nombreArea, ao.idEmpresa, ea.seleccionImprimir " & _
            " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea "

        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estudioArea As New DsEstudioArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            estudioArea.TblEstudioArea.Merge(ds.Tables(0))
            Return estudioArea
        End Function

        ''' <summary>
        ''' The areas of the study. An empty idArea gives all of them; otherwise only that area.
        ''' </summary>
        Public Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer, ByVal idArea As String) As DsEstudioArea
            Dim sql As String = SelectEstudioArea & " WHERE ea.idEstudio = @idEstudio "
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                sql = sql & " AND ea.idArea = @idArea "
                params(1) = New CmdParameter("@idArea", CInt(idArea))
            End If
            sql = sql & " ORDER BY ao.nombreArea"
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarEstudioAreaPorIdEstudioArea
            Dim sql As String = SelectEstudioArea & " WHERE ea.idEstudioArea = @idEstudioArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The areas of the study that have at least one threat selected in the study, so they go
        ''' on past step three.
        ''' </summary>
        Public Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea
            Dim sql As String = "SELECT DISTINCT ea.idEstudioArea, ea.idEstudio, ea.idArea, ao.nombreArea, ao.idEmpresa, ea.seleccionImprimir " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioArea = ea.idEstudioArea " & _
                " INNER JOIN EstudioAmenaza am ON am.idEstudioAmenaza = eaa.idEstudioAmenaza AND am.seleccion = 1 " & _
                " WHERE ea.idEstudio = @idEstudio ORDER BY ao.nombreArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

    End Class
End Namespace
