Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Answers of the check lists and questionnaires, with the texts each company gives them.
    ''' </summary>
    Public Class DaoRespuesta

        ''' <summary>
        ''' The company's answers in their fixed order, with the long text (descripcion) and the
        ''' abbreviation (descripcionA) of each.
        ''' </summary>
        Public Function ConsultarRespuesta(ByVal idEmpresa As Integer) As DsRespuesta
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT re.idRespuestaEmpresa, re.idEmpresa, r.idRespuesta, r.valorRespuesta, " & _
                                " re.idDescripcion, d.texto AS descripcion, re.idDescripcionA, da.texto AS descripcionA " & _
                                " FROM RespuestaEmpresa re " & _
                                " INNER JOIN Respuesta r ON r.idRespuesta = re.idRespuesta " & _
                                " INNER JOIN DescripcionModificada d ON d.idDescripcion = re.idDescripcion " & _
                                " LEFT JOIN DescripcionModificada da ON da.idDescripcion = re.idDescripcionA " & _
                                " WHERE re.idEmpresa = @idEmpresa ORDER BY r.idRespuesta"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim respuesta As New DsRespuesta
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            respuesta.TblRespuesta.Merge(ds.Tables(0))
            Return respuesta
        End Function

    End Class
End Namespace
