Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their generating agents (EstudioAmenazaAgente).
    ''' </summary>
    Public Class DaoEstudioAmenazaAgente
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente

        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaAgente(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ContarIdEstudioAmenazaEnEstudioAmenazaAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAgente WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

    End Class
End Namespace
