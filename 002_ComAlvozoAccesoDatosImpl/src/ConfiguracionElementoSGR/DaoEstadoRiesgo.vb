Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' States of a risk in the improvement plans (EstadoRiesgo) and the description of each.
    ''' </summary>
    Public Class DaoEstadoRiesgo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRiesgo

        ''' <summary>
        ''' The states whose description is the common one or one the company gave.
        ''' </summary>
        Public Function ConsultarEstadoRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsEstadoRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRiesgo.ConsultarEstadoRiesgoPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT e.idEstadoRiesgo, e.idDescripcion FROM EstadoRiesgo e " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = e.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY e.idEstadoRiesgo"
            Dim estado As New DsEstadoRiesgo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            estado.TblEstadoRiesgo.Merge(ds.Tables(0))
            Return estado
        End Function

        ''' <summary>
        ''' Each row points its state at the row's description.
        ''' </summary>
        Public Sub GuardarEstadoRiesgo(ByVal estadoRiesgo As DsEstadoRiesgo, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEstadoRiesgo.GuardarEstadoRiesgo
            For Each fila As DsEstadoRiesgo.TblEstadoRiesgoRow In estadoRiesgo.TblEstadoRiesgo
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@idDescripcion", fila("idDescripcion"))
                params(1) = New CmdParameter("@idEstadoRiesgo", fila.idEstadoRiesgo)
                db.ExecuteCommand("UPDATE EstadoRiesgo SET idDescripcion = @idDescripcion WHERE idEstadoRiesgo = @idEstadoRiesgo", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
