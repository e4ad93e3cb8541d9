Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Company processes (ProcesoEmpresa), each optionally under a macroprocess and a process type.
    ''' </summary>
    Public Class DaoProcesoEmpresa
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa

        ''' <summary>
        ''' Select list shared by the queries. Each one must alias ProcesoEmpresa as p.
        ''' idTipoMacroproceso is the column the type joins match on.
        ''' </summary>
        Private Const CamposProceso As String = "p.idProcesoEmpresa, p.idEmpresa, p.descripcionProceso, p.detalleProceso, p.idMacroproceso, p.idTipoMacroproceso"

        ''' <summary>
        ''' Same read pattern as the other readers: a connection from the locator, closed in Finally
        ''' even on failure, and the first result table merged into a new DsProcesoEmpresa. The
        ''' merge adds the joined NOMBRETIPO column when it is missing.
        ''' </summary>
        Private Function ConsultarProcesos(ByVal sql As String, ByVal params() As CmdParameter) As DsProcesoEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim procesos As New DsProcesoEmpresa
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            procesos.TblProcesoEmpresa.Merge(ds.Tables(0))
            Return procesos
        End Function

        Private Function Contar(ByVal sql As String, ByVal idProcesoEmpresa As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idProcesoEmpresa", idProcesoEmpresa)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Public Function ConsultarProcesosPorIdEmpresa(ByVal idEmpresa As Integer) As DsProcesoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ConsultarProcesosPorIdEmpresa
            ' The LEFT JOIN keeps processes without a type, including those GuardarProceso stored
            ' with a NULL type; for those, NOMBRETIPO is null.
            Dim sql As String = "SELECT " & CamposProceso & ", t.NOMBRETIPO FROM ProcesoEmpresa p " & _
                                " LEFT JOIN TipoMacroproceso t ON t.IDTIPOMACRO = p.idTipoMacroproceso " & _
                                " WHERE p.idEmpresa = @idEmpresa ORDER BY p.descripcionProceso"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return ConsultarProcesos(sql, params)
        End Function

        Public Function ContarProcesoEnEstudio(ByVal idProcesoEmpresa As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ContarProcesoEnEstudio
            ' Counts studies that point at the process; 0 means none do.
            Return Contar("SELECT COUNT(*) FROM Estudio WHERE idProcesoEmpresa = @idProcesoEmpresa", idProcesoEmpresa)
        End Function

        Public Function ContarProcesoEnEventoOperativo(ByVal idProcesoEmpresa As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ContarProcesoEnEventoOperativo
            ' Counts operational events that point at the process; 0 means none do.
            Return Contar("SELECT COUNT(*) FROM EventoOperativo WHERE idProcesoEmpresa = @idProcesoEmpresa", idProcesoEmpresa)
        End Function

        Public Sub EliminarProceso(ByVal idProcesoEmpresa As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.EliminarProceso
            ' Uses the caller's db and leaves it open, so the delete takes part in whatever the
            ' caller runs on that connection. An unknown id matches no rows.
            Dim sql As String = "DELETE FROM ProcesoEmpresa WHERE idProcesoEmpresa = @idProcesoEmpresa"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idProcesoEmpresa", idProcesoEmpresa)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        Public Function ConsultarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer) As DsProcesoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ConsultarProcesoPorIdProcesoEmpresa
            ' Looks up one process by key and returns only the base columns, without the type
            ' name.
            Dim sql As String = "SELECT " & CamposProceso & " FROM ProcesoEmpresa p WHERE p.idProcesoEmpresa = @idProcesoEmpresa"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idProcesoEmpresa", idProcesoEmpresa)
            Return ConsultarProcesos(sql, params)
        End Function

        Public Function ConsultarProcesoPorIdProcesoEmpresaParaBusqueda(ByVal idProcesoEmpresa As Integer, ByVal idEmpresa As Integer) As DsProcesoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ConsultarProcesoPorIdProcesoEmpresaParaBusqueda
            ' Both the id and the company must match, so a process of another company comes back
            ' as an empty table.
            Dim sql As String = "SELECT " & CamposProceso & ", t.NOMBRETIPO FROM ProcesoEmpresa p " & _
                                " LEFT JOIN TipoMacroproceso t ON t.IDTIPOMACRO = p.idTipoMacroproceso " & _
                                " WHERE p.idProcesoEmpresa = @idProcesoEmpresa AND p.idEmpresa = @idEmpresa"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idProcesoEmpresa", idProcesoEmpresa)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return ConsultarProcesos(sql, params)
        End Function

        ''' <summary>
        ''' Exact description in the company, used to refuse a repeated name.
        ''' </summary>
        Public Function ConsultarProcesoPorDescripcionAndIdEmpresa(ByVal descripcionProceso As String, _
                                                            ByVal idEmpresa As Integer) As DsProcesoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ConsultarProcesoPorDescripcionAndIdEmpresa
            ' Exact match with no type join. An empty table means no process of that company has
            ' this description.
            Dim sql As String = "SELECT " & CamposProceso & " FROM ProcesoEmpresa p " & _
                                " WHERE p.descripcionProceso = @descripcionProceso AND p.idEmpresa = @idEmpresa"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@descripcionProceso", descripcionProceso)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return ConsultarProcesos(sql, params)
        End Function

        ''' <summary>
        ''' Substring search on the description, for the search box of the process list.
        ''' </summary>
        Public Function ConsultarProcesoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionProceso As String) As DsProcesoEmpresa Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.ConsultarProcesoPorDescripcion
            ' The text is wrapped in % on the server, so an empty text returns every process of
            ' the company. Any % or _ inside the text acts as a LIKE wildcard. Results are sorted
            ' by description.
            Dim sql As String = "SELECT " & CamposProceso & ", t.NOMBRETIPO FROM ProcesoEmpresa p " & _
                                " LEFT JOIN TipoMacroproceso t ON t.IDTIPOMACRO = p.idTipoMacroproceso " & _
                                " WHERE p.idEmpresa = @idEmpresa AND p.descripcionProceso LIKE '%' + @descripcionProceso + '%' " & _
                                " ORDER BY p.descripcionProceso"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionProceso", descripcionProceso)
            Return ConsultarProcesos(sql, params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: a null or non-positive idProcesoEmpresa inserts, a positive one
        ''' updates. Null or 0 macroprocess and type are stored as NULL. Returns the process id.
        ''' </summary>
        Public Function GuardarProceso(ByVal proceso As DsProcesoEmpresa, ByVal db As IDataBase) As Object Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoProcesoEmpresa.GuardarProceso
            ' Only row 0 is read. An empty table makes this index throw before any SQL runs.
            Dim fila As DsProcesoEmpresa.TblProcesoEmpresaRow = proceso.TblProcesoEmpresa(0)
            Dim params() As CmdParameter = New CmdParameter(5) {}
            params(0) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            params(1) = New CmdParameter("@descripcionProceso", fila.descripcionProceso)
            ' Typed properties throw on DBNull, so each nullable column is tested with its
            ' Is...Null method first.
            If fila.IsdetalleProcesoNull Then
                params(2) = New CmdParameter("@detalleProceso", DBNull.Value)
            Else
                params(2) = New CmdParameter("@detalleProceso", fila.detalleProceso)
            End If
            If fila.IsidMacroprocesoNull OrElse fila.idMacroproceso = 0 Then
                params(3) = New CmdParameter("@idMacroproceso", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idMacroproceso", fila.idMacroproceso)
            End If
            If fila.IsidTipoMacroprocesoNull OrElse fila.idTipoMacroproceso = 0 Then
                params(4) = New CmdParameter("@idTipoMacroproceso", DBNull.Value)
            Else
                params(4) = New CmdParameter("@idTipoMacroproceso", fila.idTipoMacroproceso)
            End If

            ' Example: idProcesoEmpresa 12 updates process 12 and returns 12, even when no row has
            ' that id. A null, 0 or negative id goes to the insert.
            If Not fila.IsidProcesoEmpresaNull AndAlso fila.idProcesoEmpresa > 0 Then
                params(5) = New CmdParameter("@idProcesoEmpresa", fila.idProcesoEmpresa)
                Dim sql As String = "UPDATE ProcesoEmpresa SET idEmpresa = @idEmpresa, descripcionProceso = @descripcionProceso, " & _
                                    " detalleProceso = @detalleProceso, idMacroproceso = @idMacroproceso, idTipoMacroproceso = @idTipoMacroproceso " & _
                                    " WHERE idProcesoEmpresa = @idProcesoEmpresa"
                ' The caller's db is used and not closed, so the caller controls the transaction
                ' and the connection.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.idProcesoEmpresa
            Else
                ' Slot 5 is filled on both branches, so the six-entry array has no empty slot.
                params(5) = New CmdParameter("@idProcesoEmpresa", DBNull.Value)
                Dim sql As String = "INSERT INTO ProcesoEmpresa (idEmpresa, descripcionProceso, detalleProceso, idMacroproceso, idTipoMacroproceso) " & _
                                    " VALUES (@idEmpresa, @descripcionProceso, @detalleProceso, @idMacroproceso, @idTipoMacroproceso); SELECT SCOPE_IDENTITY(); "
                ' The insert and SCOPE_IDENTITY run as one batch. The new identity, say 31, is
                ' converted with CInt, written back into fila so the caller's dataset holds it,
                ' and returned boxed as Object.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                fila.idProcesoEmpresa = id
                Return id
            End If
        End Function

    End Class
End Namespace
