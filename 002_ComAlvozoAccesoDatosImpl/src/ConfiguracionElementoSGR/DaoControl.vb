Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Controls of the company (Control).
    ''' </summary>
    Public Class DaoControl

        Public Function ConsultarControlPoridControl(ByVal idControl As Integer) As DsControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idControl, idEmpresa, descripcionControl, detalleControl, idClase, idTipo, idEfectividadControl " & _
                                " FROM Control WHERE idControl = @idControl"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idControl", idControl)
            Dim control As New DsControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            control.TblControl.Merge(ds.Tables(0))
            Return control
        End Function

    End Class
End Namespace
