Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Threats of the company catalog (Amenaza).
    ''' </summary>
    Public Class DaoAmenaza
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza

        Public Function ConsultarAmenazaPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idAmenaza, idEmpresa, codigo, descripcionAmenaza, detalleAmenaza, eventoOperativo, idUsuario " & _
                                " FROM Amenaza WHERE idAmenaza = @idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAmenaza", idAmenaza)
            Dim amenaza As New DsAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            amenaza.TblAmenaza.Merge(ds.Tables(0))
            Return amenaza
        End Function

    End Class
End Namespace
