Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Process types (TipoMacroproceso) of a company.
    ''' </summary>
    Public Class DaoTipoMacroproceso
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso

        ''' <summary>
        ''' This is the shared read path for ConsultarTipoMacroproceso,
        ''' ConsultarTipoMacroprocesosPoridTipoMacro and ObtenerTipoMacroprocesoPorNombre. It opens
        ''' a database service, closes it even when the query throws, and then merges the result by
        ''' column name into a new typed dataset.
        ''' </summary>
        Private Function ConsultarTipos(ByVal sql As String, ByVal params() As CmdParameter) As DsTipoMacroproceso
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim tipos As New DsTipoMacroproceso
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            tipos.TblTipoMacroproceso.Merge(ds.Tables(0))
            Return tipos
        End Function

        Public Function ConsultarTipoMacroproceso(ByVal idEmpresa As Integer) As DsTipoMacroproceso.TblTipoMacroprocesoDataTable Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.ConsultarTipoMacroproceso
            ' The upper-case names IDTIPOMACRO and NOMBRETIPO must match the typed columns,
            ' because the merge pairs columns by name.
            Dim sql As String = "SELECT IDTIPOMACRO, NOMBRETIPO, idEmpresa FROM TipoMacroproceso WHERE idEmpresa = @idEmpresa ORDER BY NOMBRETIPO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Only the typed table is handed back. A company with no types gives an empty table.
            Return ConsultarTipos(sql, params).TblTipoMacroproceso
        End Function

        Public Function ConsultarTipoMacroprocesosPoridTipoMacro(ByVal IdTipoMacroproceso As Integer) As DsTipoMacroproceso Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.ConsultarTipoMacroprocesosPoridTipoMacro
            ' The lookup is by id alone, with no company filter. An unknown id gives an empty
            ' TblTipoMacroproceso.
            Dim sql As String = "SELECT IDTIPOMACRO, NOMBRETIPO, idEmpresa FROM TipoMacroproceso WHERE IDTIPOMACRO = @IDTIPOMACRO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@IDTIPOMACRO", IdTipoMacroproceso)
            Return ConsultarTipos(sql, params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an IDTIPOMACRO of 0 inserts, any other updates. Returns
        ''' the id of the type.
        ''' </summary>
        Public Function GuardarTipoMacroproceso(ByVal tipoMacroproceso As DsTipoMacroproceso, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.GuardarTipoMacroproceso
            ' Row 0 must exist. Any further rows in the table are ignored.
            Dim fila As DsTipoMacroproceso.TblTipoMacroprocesoRow = tipoMacroproceso.TblTipoMacroproceso(0)
            ' An IDTIPOMACRO of 0 or less is inserted, so -1 behaves like 0.
            If fila.IDTIPOMACRO <= 0 Then
                ' The company is set only on insert. The update below changes NOMBRETIPO alone, so
                ' this method can never move a type to another company.
                Dim sql As String = "INSERT INTO TipoMacroproceso (NOMBRETIPO, idEmpresa) VALUES (@NOMBRETIPO, @idEmpresa); SELECT SCOPE_IDENTITY(); "
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@NOMBRETIPO", fila.NOMBRETIPO)
                params(1) = New CmdParameter("@idEmpresa", fila.idEmpresa)
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                ' The id from SCOPE_IDENTITY is written into the row, so saving the dataset again
                ' updates the row instead of inserting it twice.
                fila.IDTIPOMACRO = id
                Return id
            Else
                Dim sql As String = "UPDATE TipoMacroproceso SET NOMBRETIPO = @NOMBRETIPO WHERE IDTIPOMACRO = @IDTIPOMACRO"
                Dim params() As CmdParameter = New CmdParameter(1) {}
                params(0) = New CmdParameter("@IDTIPOMACRO", fila.IDTIPOMACRO)
                params(1) = New CmdParameter("@NOMBRETIPO", fila.NOMBRETIPO)
                ' The affected-row count is not checked. An id that no longer exists returns
                ' unchanged.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.IDTIPOMACRO
            End If
        End Function

        ''' <summary>
        ''' Looks for a type with row 0's NOMBRETIPO in row 0's company.
        ''' </summary>
        Public Function ObtenerTipoMacroprocesoPorNombre(ByVal tipoMacroproceso As DsTipoMacroproceso) As DsTipoMacroproceso Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.ObtenerTipoMacroprocesoPorNombre
            ' Both the name and the company must match. A type with the same name in another
            ' company is not found.
            Dim sql As String = "SELECT IDTIPOMACRO, NOMBRETIPO, idEmpresa FROM TipoMacroproceso WHERE NOMBRETIPO = @NOMBRETIPO AND idEmpresa = @idEmpresa"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@NOMBRETIPO", tipoMacroproceso.TblTipoMacroproceso(0).NOMBRETIPO)
            params(1) = New CmdParameter("@idEmpresa", tipoMacroproceso.TblTipoMacroproceso(0).idEmpresa)
            Return ConsultarTipos(sql, params)
        End Function

        ''' <summary>
        ''' The result counts the Estudio rows that still point at the type. A result of 0 means no
        ''' study uses it, which is the check to make before calling EliminarTipoProceso.
        ''' </summary>
        Public Function ContarTiposProcesoEnEstudio(ByVal idTipoProceso As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.ContarTiposProcesoEnEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT COUNT(*) FROM Estudio WHERE idTipoMacroproceso = @idTipoMacroproceso"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoMacroproceso", idTipoProceso)
            Try
                ' COUNT(*) always yields one integer row, so CInt never receives an empty result.
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' This works on the caller's IDataBase and leaves it open. It does not check for studies
        ''' that use the type.
        ''' </summary>
        Public Sub EliminarTipoProceso(ByVal idTipoProceso As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso.EliminarTipoProceso
            Dim sql As String = "DELETE FROM TipoMacroproceso WHERE IDTIPOMACRO = @IDTIPOMACRO"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@IDTIPOMACRO", idTipoProceso)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

    End Class
End Namespace
