Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Priorities of the treatment actions (PrioridadAccionTratamiento) with their texts.
    ''' </summary>
    Public Class DaoPrioridadAccionTratamiento
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoPrioridadAccionTratamiento

        ''' <summary>
        ''' The priorities whose text is the common one or one the company gave.
        ''' </summary>
        Public Function ConsultarPrioridadAccionTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsPrioridadAccionTratamiento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoPrioridadAccionTratamiento.ConsultarPrioridadAccionTratamientoPoridEmpresa
            ' Takes its own database from the locator and closes it in Finally, even when the
            ' query fails.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' A priority appears when its description is shared (no idEmpresa) or belongs to this
            ' company. One whose description belongs to another company is left out. Results come
            ' in idPrioridad order.
            Dim sql As String = "SELECT p.idPrioridad, p.idDescripcion, dm.idEmpresa, dm.texto FROM PrioridadAccionTratamiento p " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = p.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY p.idPrioridad"
            Dim prioridad As New DsPrioridadAccionTratamiento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            prioridad.TblPrioridadAccionTratamiento.Merge(ds.Tables(0))
            Return prioridad
        End Function

        ''' <summary>
        ''' Each row keeps its priority; the text of the priority's description is replaced.
        ''' </summary>
        Public Sub GuardarPrioridadAccionTratamiento(ByVal prioridad As DsPrioridadAccionTratamiento, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoPrioridadAccionTratamiento.GuardarPrioridadAccionTratamiento
            ' The subquery finds each priority's description from idPrioridad, so the row's own
            ' idDescripcion is not used. A shared description's new text is seen by every company.
            ' The caller's connection is used and left open, and an empty table writes nothing.
            For Each fila As DsPrioridadAccionTratamiento.TblPrioridadAccionTratamientoRow In prioridad.TblPrioridadAccionTratamiento
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@texto", fila("texto"))
                params(1) = New CmdParameter("@idPrioridad", fila.idPrioridad)
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = " & _
                                  " (SELECT idDescripcion FROM PrioridadAccionTratamiento WHERE idPrioridad = @idPrioridad)", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
