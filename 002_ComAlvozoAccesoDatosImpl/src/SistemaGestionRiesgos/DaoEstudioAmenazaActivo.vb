Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their impacted assets (EstudioAmenazaActivo).
    ''' </summary>
    Public Class DaoEstudioAmenazaActivo
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo

        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaActivo(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.ContarIdEstudioAmenazaEnEstudioAmenazaActivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
