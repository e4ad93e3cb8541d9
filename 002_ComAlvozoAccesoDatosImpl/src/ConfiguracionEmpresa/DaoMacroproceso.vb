Namespace ConfiguracionEmpresa

    Public Class DaoMacroproceso
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso

        ''' <summary>
        ''' Select list shared by the queries below. It relies on each query aliasing Macroproceso
        ''' as m, and a column added here reaches every read at once.
        ''' </summary>
        Private Const CamposMacroproceso As String = "m.IDMACROPROCESO, m.IDEMPRESA, m.IDTIPOMACRO, m.DESCRIPCIONMACROPROCESO, m.DETALLEMACROPROCESO, m.OBJETIVO, m.RESPONSABLE"

        ''' <summary>
        ''' Runs a SELECT on a connection taken from the locator and closes that connection in
        ''' Finally, whether the query succeeds or throws. It then copies the first result table
        ''' into a new typed dataset. Because the connection is closed before the merge, the
        ''' returned rows are disconnected. A query that finds nothing gives an empty
        ''' TblMacroproceso.
        ''' </summary>
        Private Function ConsultarMacroprocesos(ByVal sql As String, ByVal params() As CmdParameter) As DsMacroproceso
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim macroproceso As New DsMacroproceso
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' DataTable.Merge by default adds any columns the typed table lacks, so joined columns
            ' such as NOMBRETIPO are carried into the result.
            macroproceso.TblMacroproceso.Merge(ds.Tables(0))
            Return macroproceso
        End Function

        ''' <summary>
        ''' The process type's name comes along as NOMBRETIPO for the lists and the report.
        ''' </summary>
        Public Function ConsultarMacroprocesosPoridEmpresa(ByVal idEmpresa As Integer) As DsMacroproceso Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.ConsultarMacroprocesosPoridEmpresa
            ' The LEFT JOIN keeps macroprocesses that have no matching type row; for those,
            ' NOMBRETIPO comes back null.
            Dim sql As String = "SELECT " & CamposMacroproceso & ", t.NOMBRETIPO FROM Macroproceso m " & _
                                " LEFT JOIN TipoMacroproceso t ON t.IDTIPOMACRO = m.IDTIPOMACRO " & _
                                " WHERE m.IDEMPRESA = @IDEMPRESA ORDER BY m.DESCRIPCIONMACROPROCESO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@IDEMPRESA", idEmpresa)
            Return ConsultarMacroprocesos(sql, params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an IDMACROPROCESO of 0 (or null) inserts, any other updates.
        ''' IDTIPOMACRO is stored as given (0 when the page gives no type). Returns the macroprocess id.
        ''' </summary>
        Public Function GuardarMacroproceso(ByVal macroproceso As DsMacroproceso, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.GuardarMacroproceso
            ' Only the first row is read. An empty TblMacroproceso makes this index throw before
            ' anything reaches the database.
            Dim fila As DsMacroproceso.TblMacroprocesoRow = macroproceso.TblMacroproceso(0)
            Dim params() As CmdParameter = New CmdParameter(6) {}
            params(0) = New CmdParameter("@IDEMPRESA", fila.IDEMPRESA)
            ' Typed row properties throw on DBNull, so each nullable column is tested with its
            ' Is...Null method before it is read.
            If fila.IsIDTIPOMACRONull Then
                params(1) = New CmdParameter("@IDTIPOMACRO", DBNull.Value)
            Else
                params(1) = New CmdParameter("@IDTIPOMACRO", fila.IDTIPOMACRO)
            End If
            params(2) = New CmdParameter("@DESCRIPCIONMACROPROCESO", fila.DESCRIPCIONMACROPROCESO)
            ' IIf evaluates both branches, so the untyped indexer fila("...") is used here. It
            ' returns DBNull for a null column instead of throwing as the typed property would.
            params(3) = New CmdParameter("@DETALLEMACROPROCESO", IIf(fila.IsDETALLEMACROPROCESONull, DBNull.Value, fila("DETALLEMACROPROCESO")))
            params(4) = New CmdParameter("@OBJETIVO", IIf(fila.IsOBJETIVONull, DBNull.Value, fila("OBJETIVO")))
            params(5) = New CmdParameter("@RESPONSABLE", IIf(fila.IsRESPONSABLENull, DBNull.Value, fila("RESPONSABLE")))

            ' Example: IDMACROPROCESO 15 runs the update on row 15 and returns 15, even if no row
            ' has that id. A null, 0 or negative value falls to the insert.
            If Not fila.IsIDMACROPROCESONull AndAlso fila.IDMACROPROCESO > 0 Then
                ' Both branches fill slot 6, so all seven entries of the array are set when it is
                ' passed down.
                params(6) = New CmdParameter("@IDMACROPROCESO", fila.IDMACROPROCESO)
                Dim sql As String = "UPDATE Macroproceso SET IDEMPRESA = @IDEMPRESA, IDTIPOMACRO = @IDTIPOMACRO, " & _
                                    " DESCRIPCIONMACROPROCESO = @DESCRIPCIONMACROPROCESO, DETALLEMACROPROCESO = @DETALLEMACROPROCESO, " & _
                                    " OBJETIVO = @OBJETIVO, RESPONSABLE = @RESPONSABLE WHERE IDMACROPROCESO = @IDMACROPROCESO"
                ' Runs on the caller's db and does not close it, leaving the connection and any
                ' transaction to the caller.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.IDMACROPROCESO
            Else
                params(6) = New CmdParameter("@IDMACROPROCESO", DBNull.Value)
                ' The insert and SCOPE_IDENTITY run as one batch, so the scalar is the identity
                ' created by this insert in the same scope.
                Dim sql As String = "INSERT INTO Macroproceso (IDEMPRESA, IDTIPOMACRO, DESCRIPCIONMACROPROCESO, DETALLEMACROPROCESO, OBJETIVO, RESPONSABLE) " & _
                                    " VALUES (@IDEMPRESA, @IDTIPOMACRO, @DESCRIPCIONMACROPROCESO, @DETALLEMACROPROCESO, @OBJETIVO, @RESPONSABLE); SELECT SCOPE_IDENTITY(); "
                ' Example: if the new row gets identity 42, ExecuteScalar returns it as a numeric
                ' value and CInt turns it into 42. Writing it back into fila leaves the caller's
                ' dataset holding the new id.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                fila.IDMACROPROCESO = id
                Return id
            End If
        End Function

        Public Function ConsultarMacroprocesosPoridMacroproceso(ByVal IdMacroproceso As Integer) As DsMacroproceso Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.ConsultarMacroprocesosPoridMacroproceso
            ' Looks up one id with the type name joined in. An unknown id gives an empty table
            ' rather than an error.
            Dim sql As String = "SELECT " & CamposMacroproceso & ", t.NOMBRETIPO FROM Macroproceso m " & _
                                " LEFT JOIN TipoMacroproceso t ON t.IDTIPOMACRO = m.IDTIPOMACRO WHERE m.IDMACROPROCESO = @IDMACROPROCESO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@IDMACROPROCESO", IdMacroproceso)
            Return ConsultarMacroprocesos(sql, params)
        End Function

        Public Sub EliminarMacroproceso(ByVal IdMacroproceso As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.EliminarMacroproceso
            ' Uses the caller's db and leaves it open. An id that does not exist simply matches no
            ' rows.
            Dim sql As String = "DELETE FROM Macroproceso WHERE IDMACROPROCESO = @IDMACROPROCESO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@IDMACROPROCESO", IdMacroproceso)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        Public Function ConsultarMacroprocesosPoridEmpresaAnddescripcionMacroproceso(ByVal idEmpresa As Integer, ByVal descripcionMacroproceso As String) As DsMacroproceso Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.ConsultarMacroprocesosPoridEmpresaAnddescripcionMacroproceso
            ' Matches company and description exactly, without the type join, so the result
            ' carries only the base columns. An empty table means no macroprocess of that company
            ' has this description.
            Dim sql As String = "SELECT " & CamposMacroproceso & " FROM Macroproceso m " & _
                                " WHERE m.IDEMPRESA = @IDEMPRESA AND m.DESCRIPCIONMACROPROCESO = @DESCRIPCIONMACROPROCESO"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@IDEMPRESA", idEmpresa)
            params(1) = New CmdParameter("@DESCRIPCIONMACROPROCESO", descripcionMacroproceso)
            Return ConsultarMacroprocesos(sql, params)
        End Function

        ''' <summary>
        ''' Studies reach a macroprocess through their company process (ProcesoEmpresa).
        ''' </summary>
        Public Function ContarMacroprocesoEnEstudio(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.ContarMacroprocesoEnEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Counts studies whose company process belongs to this macroprocess. Processes not
            ' linked to any study add nothing, and no match gives 0.
            Dim sql As String = "SELECT COUNT(*) FROM Estudio e INNER JOIN ProcesoEmpresa p ON p.idProcesoEmpresa = e.idProcesoEmpresa " & _
                                " WHERE p.idMacroproceso = @idMacroproceso"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idMacroproceso", id)
            ' The Return expression inside Try is evaluated before Finally closes the connection,
            ' so the count is read while the connection is still open.
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Sets row 0's IDTIPOMACRO on its macroprocess (0 clears it) and returns the macroprocess id.
        ''' </summary>
        Public Function ActualizarTipoMacroproceso(ByVal macroproceso As DsMacroproceso, ByVal db As IDataBase) As Object Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso.ActualizarTipoMacroproceso
            ' Row 0 must carry IDMACROPROCESO, since its typed property is read below without a
            ' null check.
            Dim fila As DsMacroproceso.TblMacroprocesoRow = macroproceso.TblMacroproceso(0)
            Dim sql As String = "UPDATE Macroproceso SET IDTIPOMACRO = @IDTIPOMACRO WHERE IDMACROPROCESO = @IDMACROPROCESO"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            ' GuardarMacroproceso writes a 0 type as given, but here both null and 0 become NULL
            ' in the column.
            If fila.IsIDTIPOMACRONull OrElse fila.IDTIPOMACRO = 0 Then
                params(0) = New CmdParameter("@IDTIPOMACRO", DBNull.Value)
            Else
                params(0) = New CmdParameter("@IDTIPOMACRO", fila.IDTIPOMACRO)
            End If
            params(1) = New CmdParameter("@IDMACROPROCESO", fila.IDMACROPROCESO)
            db.ExecuteCommand(sql, CommandType.Text, params)
            ' The id is returned boxed as Object, the return type this method declares.
            Return fila.IDMACROPROCESO
        End Function

    End Class
End Namespace
