Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Effectiveness levels of the controls (EfectividadControl) with their texts.
    ''' </summary>
    Public Class DaoEfectividadControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadControl

        ''' <summary>
        ''' Gets its own connection from LocalizadorAccesoDatos and closes it in the Finally block,
        ''' so the connection is released even when ExecuteQuery throws. In that case the exception
        ''' propagates and nothing is merged.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEfectividadControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim efectividad As New DsEfectividadControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Only the first result table is read. Merge copies its rows into the typed table,
            ' matching columns by name, so each query's SELECT list has to use the typed table's
            ' column names.
            efectividad.TblEfectividadControl.Merge(ds.Tables(0))
            Return efectividad
        End Function

        ''' <summary>
        ''' The levels whose text is the common one or one the company gave, highest value first.
        ''' </summary>
        Public Function ConsultarEfectividadControl(ByVal idEmpresa As Integer) As DsEfectividadControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadControl.ConsultarEfectividadControl
            ' The join keeps every DescripcionModificada row whose idEmpresa is null or equal to
            ' the parameter. A level that has both a common text and a text for this company
            ' therefore comes back as two rows, both at the same valorEfectividad.
            Dim sql As String = "SELECT ec.idEfectividadControl, ec.idDescripcion, ec.valorEfectividad, dm.texto, dm.idEmpresa " & _
                                " FROM EfectividadControl ec INNER JOIN DescripcionModificada dm ON dm.idDescripcion = ec.idDescripcion " & _
                                " WHERE dm.idEmpresa IS NULL OR dm.idEmpresa = @idEmpresa ORDER BY ec.valorEfectividad DESC"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarEfectividadControlPoridEfectividadControl(ByVal idEfectividadControl As Integer) As DsEfectividadControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadControl.ConsultarEfectividadControlPoridEfectividadControl
            ' There is no company filter here. Every text joined to the level is returned whatever
            ' its idEmpresa, so the result can hold several rows for this single id.
            Dim sql As String = "SELECT ec.idEfectividadControl, ec.idDescripcion, ec.valorEfectividad, dm.texto, dm.idEmpresa " & _
                                " FROM EfectividadControl ec INNER JOIN DescripcionModificada dm ON dm.idDescripcion = ec.idDescripcion " & _
                                " WHERE ec.idEfectividadControl = @idEfectividadControl"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEfectividadControl", idEfectividadControl)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Each row keeps its level; its value and the text of its description are replaced.
        ''' </summary>
        Public Sub GuardarEfectividadControl(ByVal efectividad As DsEfectividadControl, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEfectividadControl.GuardarEfectividadControl
            ' Runs on the caller's IDataBase, which this method never closes. Every row issues
            ' both UPDATE statements whether or not it changed.
            For Each fila As DsEfectividadControl.TblEfectividadControlRow In efectividad.TblEfectividadControl
                Dim params() As CmdParameter = New CmdParameter(1) {}
                ' The untyped indexer passes DBNull.Value for a null column, where the typed
                ' property would throw.
                params(0) = New CmdParameter("@valorEfectividad", fila("valorEfectividad"))
                params(1) = New CmdParameter("@idEfectividadControl", fila.idEfectividadControl)
                db.ExecuteCommand("UPDATE EfectividadControl SET valorEfectividad = @valorEfectividad WHERE idEfectividadControl = @idEfectividadControl", CommandType.Text, params)
                Dim paramsTexto() As CmdParameter = New CmdParameter(1) {}
                paramsTexto(0) = New CmdParameter("@texto", fila("texto"))
                paramsTexto(1) = New CmdParameter("@idEfectividadControl", fila.idEfectividadControl)
                ' The subquery maps the level to its idDescripcion, so every DescripcionModificada
                ' row sharing that description gets the text, whatever its idEmpresa. For an
                ' idEfectividadControl with no EfectividadControl row, the subquery yields NULL
                ' and no text row is touched.
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = " & _
                                  " (SELECT idDescripcion FROM EfectividadControl WHERE idEfectividadControl = @idEfectividadControl)", CommandType.Text, paramsTexto)
            Next
        End Sub

    End Class
End Namespace
