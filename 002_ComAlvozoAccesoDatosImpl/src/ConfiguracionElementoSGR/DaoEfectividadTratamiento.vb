Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Effectiveness levels of the treatment actions (EfectividadTratamiento) and the description of each.
    ''' </summary>
    Public Class DaoEfectividadTratamiento
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadTratamiento

        ''' <summary>
        ''' The levels whose description is the common one or one the company gave.
        ''' </summary>
        Public Function ConsultarEfectividadTratamientoPoridEmpresa(ByVal idEmpresa As Integer) As DsEfectividadTratamiento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadTratamiento.ConsultarEfectividadTratamientoPoridEmpresa
            ' The connection comes from LocalizadorAccesoDatos and is closed in Finally even when
            ' the query fails. The caller gets a new typed DataSet holding only the rows of the
            ' first result table.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only the ids are selected, not the text. A level joined to both a common description
            ' and one for this company appears twice in the result.
            Dim sql As String = "SELECT e.idEfectividad, e.idDescripcion FROM EfectividadTratamiento e " & _
                                " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = e.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY e.idEfectividad"
            Dim efectividad As New DsEfectividadTratamiento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idEmpresa", idEmpresa))
            Finally
                db.Close()
            End Try
            efectividad.TblEfectividadTratamiento.Merge(ds.Tables(0))
            Return efectividad
        End Function

        ''' <summary>
        ''' Each row points its level at the row's description.
        ''' </summary>
        Public Sub GuardarEfectividadTratamiento(ByVal efectividad As DsEfectividadTratamiento, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadTratamiento.GuardarEfectividadTratamiento
            ' Runs on the caller's IDataBase without closing it, and issues one UPDATE per row
            ' whether or not the row changed. Only idDescripcion is rewritten. The untyped indexer
            ' sends a null description as DBNull.Value, while idEfectividad is read through the
            ' typed property and must be set.
            For Each fila As DsEfectividadTratamiento.TblEfectividadTratamientoRow In efectividad.TblEfectividadTratamiento
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@idDescripcion", fila("idDescripcion"))
                params(1) = New CmdParameter("@idEfectividad", fila.idEfectividad)
                db.ExecuteCommand("UPDATE EfectividadTratamiento SET idDescripcion = @idDescripcion WHERE idEfectividad = @idEfectividad", CommandType.Text, params)
            Next
        End Sub

    End Class
End Namespace
