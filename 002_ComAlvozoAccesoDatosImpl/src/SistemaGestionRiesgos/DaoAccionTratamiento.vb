Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Treatment actions of the improvement plans of the threats (AccionTratamiento).
    ''' </summary>
    Public Class DaoAccionTratamiento
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoAccionTratamiento

        ''' <summary>
        ''' Returns one row, or an empty table when the id does not exist.
        ''' </summary>
        Public Function ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(ByVal idAccionTratamiento As Integer) As DsAccionTratamiento Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoAccionTratamiento.ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idAccionTratamiento, descripcionAccion, detalleAccion, idPlanMejoramientoAmenaza, idEstudioAmenazaAlternativa, " & _
                " idCargoEjecutor, idCargoSupervisor, idPrioridad, idEstadoAccion, fechaCompromiso, fechaSeguimiento, comentario " & _
                " FROM AccionTratamiento WHERE idAccionTratamiento = @idAccionTratamiento"
            ' A one-element array holding the id filter.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAccionTratamiento", idAccionTratamiento)
            Dim accion As New DsAccionTratamiento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                ' Close runs whether or not the query succeeds, before anything is merged.
                db.Close()
            End Try
            ' Columns of the untyped result are matched by name into TblAccionTratamiento; a
            ' failed query throws before this point, so nothing is merged.
            accion.TblAccionTratamiento.Merge(ds.Tables(0))
            Return accion
        End Function

    End Class
End Namespace
