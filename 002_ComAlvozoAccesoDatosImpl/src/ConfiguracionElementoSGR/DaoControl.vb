Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Controls of the company (Control), with the texts of their class and type.
    ''' </summary>
    Public Class DaoControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl

        ''' <summary>
        ''' The LEFT JOINs keep a control that has no class or type; its nombreClase or nombreTipo
        ''' then comes back null. Callers append their clause after the trailing space.
        ''' </summary>
        Private Const SelectControl As String = "SELECT c.idControl, c.idEmpresa, c.codigo, c.descripcionControl, c.detalleControl, c.idClase, c.idTipo, " & _
            " c.idEfectividadControl, c.idUsuario, dc.texto AS nombreClase, dt.texto AS nombreTipo FROM Control c " & _
            " LEFT JOIN ClaseControl cc ON cc.idClase = c.idClase LEFT JOIN DescripcionModificada dc ON dc.idDescripcion = cc.idDescripcion " & _
            " LEFT JOIN TipoControl tc ON tc.idTipo = c.idTipo LEFT JOIN DescripcionModificada dt ON dt.idDescripcion = tc.idDescripcion "

        ''' <summary>
        ''' Shared by all reads here. It uses a new connection that is closed in Finally even on
        ''' failure, then copies the first result table into a new DsControl.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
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

        ''' <summary>
        ''' Lookup by key only, so it gives zero or one row.
        ''' </summary>
        Public Function ConsultarControlPoridControl(ByVal idControl As Integer) As DsControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ConsultarControlPoridControl
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idControl", idControl)
            Return Consultar(SelectControl & " WHERE c.idControl = @idControl", params)
        End Function

        ''' <summary>
        ''' Returns all of the company's controls, ordered by id.
        ''' </summary>
        Public Function ConsultarControlPoridEmpresa(ByVal idEmpresa As Integer) As DsControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ConsultarControlPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectControl & " WHERE c.idEmpresa = @idEmpresa ORDER BY c.idControl", params)
        End Function

        ''' <summary>
        ''' Empty when the control belongs to another company.
        ''' </summary>
        Public Function ConsultarControlPoridControlAndidEmpresa(ByVal idControl As Integer, ByVal idEmpresa As Integer) As DsControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ConsultarControlPoridControlAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idControl", idControl)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectControl & " WHERE c.idControl = @idControl AND c.idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' The company's controls whose description contains the text.
        ''' </summary>
        Public Function ConsultarControlPoridEmpresaAnddescripcionControl(ByVal idEmpresa As Integer, ByVal descripcionControl As String) As DsControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ConsultarControlPoridEmpresaAnddescripcionControl
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionControl", descripcionControl)
            ' Wildcards are added on the server. An empty text matches every non-null description,
            ' and % or _ inside the text act as patterns.
            Return Consultar(SelectControl & " WHERE c.idEmpresa = @idEmpresa AND c.descripcionControl LIKE '%' + @descripcionControl + '%' ORDER BY c.idControl", params)
        End Function

        Public Function ConsultarControlPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ConsultarControlPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            ' Exact match on codigo within the company.
            Return Consultar(SelectControl & " WHERE c.idEmpresa = @idEmpresa AND c.codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idControl of 0 (or null) inserts, any other updates. Returns
        ''' the control's id, also written back into the row.
        ''' </summary>
        Public Function GuardarControl(ByVal control As DsControl, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.GuardarControl
            ' TblControl(0) throws on an empty table. nombreClase and nombreTipo come from the
            ' joins, so they are never saved; only idClase and idTipo are.
            Dim fila As DsControl.TblControlRow = control.TblControl(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped indexer sends DBNull for null columns instead of throwing.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@descripcionControl", fila("descripcionControl")))
            params.Add(New CmdParameter("@detalleControl", fila("detalleControl")))
            params.Add(New CmdParameter("@idClase", fila("idClase")))
            params.Add(New CmdParameter("@idTipo", fila("idTipo")))
            params.Add(New CmdParameter("@idEfectividadControl", fila("idEfectividadControl")))
            params.Add(New CmdParameter("@idUsuario", fila("idUsuario")))
            ' AndAlso keeps the typed getter from running on a null id. A zero or negative id
            ' inserts.
            If Not fila.IsidControlNull AndAlso fila.idControl > 0 Then
                params.Add(New CmdParameter("@idControl", fila.idControl))
                ' Runs on the caller's db and leaves it open for the caller.
                db.ExecuteCommand("UPDATE Control SET idEmpresa = @idEmpresa, codigo = @codigo, descripcionControl = @descripcionControl, " & _
                                  " detalleControl = @detalleControl, idClase = @idClase, idTipo = @idTipo, idEfectividadControl = @idEfectividadControl, " & _
                                  " idUsuario = @idUsuario WHERE idControl = @idControl", CommandType.Text, params.ToArray())
                Return fila.idControl
            Else
                ' CInt turns the numeric from SCOPE_IDENTITY into the new id, which is also stored
                ' in fila.idControl, so the next save of this row updates it.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Control (idEmpresa, codigo, descripcionControl, detalleControl, idClase, idTipo, idEfectividadControl, idUsuario) " & _
                                  " VALUES (@idEmpresa, @codigo, @descripcionControl, @detalleControl, @idClase, @idTipo, @idEfectividadControl, @idUsuario); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                fila.idControl = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The study threats that use the control through one of its threat relations.
        ''' </summary>
        Public Function ContarControlEnEstudioAmenazaControl(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ContarControlEnEstudioAmenazaControl
            ' Counts study rows through every relation of the control. Example: if control 5 is in
            ' relations 10 and 11, with three study rows on 10 and one on 11, the result is 4.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaControl eac INNER JOIN AmenazaControl ac ON ac.idAmenazaControl = eac.idAmenazaControl " & _
                                             " WHERE ac.idControl = @idControl", CommandType.Text, New CmdParameter("@idControl", id)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Leaves the user who deletes the control in its row, on its own connection.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeControl(ByVal id As Integer, ByVal idUsuario As Integer) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.ActualizarUsuarioParaEliminacionDeControl
            ' Takes its own connection, closed in Finally, rather than a caller's db.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idControl", id)
            Try
                db.ExecuteCommand("UPDATE Control SET idUsuario = @idUsuario WHERE idControl = @idControl", CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Deletes by key on the caller's db, with no reference check in this method.
        ''' </summary>
        Public Sub EliminarControl(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoControl.EliminarControl
            db.ExecuteCommand("DELETE FROM Control WHERE idControl = @idControl", CommandType.Text, New CmdParameter("@idControl", id))
        End Sub

    End Class
End Namespace
