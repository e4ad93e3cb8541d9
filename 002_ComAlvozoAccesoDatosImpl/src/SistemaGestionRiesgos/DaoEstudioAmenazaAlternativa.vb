Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their treatment alternatives (EstudioAmenazaAlternativa).
    ''' </summary>
    Public Class DaoEstudioAmenazaAlternativa
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa

        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAlternativa.ContarIdEstudioAmenazaEnEstudioAmenazaAlternativa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
