Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Offices of the areas of a study taken in a monitoring (EstudioOficina).
    ''' </summary>
    Public Class DaoEstudioOficina
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioOficina

        ''' <summary>
        ''' The area and office names of one study office, with the company of the area.
        ''' </summary>
        Public Function ConsultarNombresAreaYOficina(ByVal idEstudioOficina As Integer) As DsEstudioOficina Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioOficina.ConsultarNombresAreaYOficina
            ' This class has no shared query helper, so the connection, query and fill are done
            ' inline.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The area joins are INNER, so a study office whose study area or area row is missing
            ' gives no row. The office join is LEFT, so a row whose office is absent still comes
            ' back, with null idOficina and nombreOficina.
            Dim sql As String = "SELECT eo.idEstudioOficina, eo.idEstudio, eo.idEstudioArea, ao.idArea, ao.nombreArea, ao.idEmpresa, " & _
                                " o.idOficina, o.nombreOficina " & _
                                " FROM EstudioOficina eo " & _
                                " INNER JOIN EstudioArea ea ON ea.idEstudioArea = eo.idEstudioArea " & _
                                " INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                                " LEFT JOIN Oficina o ON o.idOficina = eo.idOficina " & _
                                " WHERE eo.idEstudioOficina = @idEstudioOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioOficina", idEstudioOficina)
            Dim estudioOficina As New DsEstudioOficina
            Dim ds As New DataSet
            ' The connection is closed in Finally, whether the query succeeds or throws.
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Columns are matched by name, so the aliases in the SELECT must match
            ' TblEstudioOficina.
            estudioOficina.TblEstudioOficina.Merge(ds.Tables(0))
            Return estudioOficina
        End Function

    End Class
End Namespace
