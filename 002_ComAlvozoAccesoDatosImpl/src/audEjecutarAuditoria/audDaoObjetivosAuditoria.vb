' Data access for audit objectives kept in three tables: per-study objectives in
' ObjetivoAuditoria, company-level predefined objectives in
' ObjetivosAuditoriaProcesosPredefinidos, and ObjetivoSeleccionados, which links an objective to a
' company and a study. Every method gets an IDataBase from LocalizadorAccesoDatos, builds
' parameterised SQL text and runs it as CommandType.Text. Write methods wrap the call in Try, turn
' any exception into -1 and close the connection in Finally. Query methods return the filled
' DataSet with no Try. Predefined rows can be copied into a study, the study's objectives listed
' without those already selected, and selections added or removed one link at a time.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria


''' <summary>
''' Each method gets its own connection, so calls share no state and can run in any order; the class
''' keeps no fields.
''' </summary>
Public Class audDaoObjetivosAuditoria



    ''' <summary>
    ''' Copies every predefined objective of the given company into ObjetivoAuditoria, stamping each
    ''' copy with idEstudio. Returns what ExecuteNonQuery reports, or -1 if anything throws.
    ''' </summary>
    Public Function InsertarObjetivoAuditoriaPredefinidosAEstudioModelo(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim comando As String
        ' There is no filter on audit type, so all of the company's predefined rows are copied.
        ' For example, three template rows for company 4 with idEstudio 9 give three new
        ' ObjetivoAuditoria rows with IdEstudio 9. The LEFT JOIN adds no column and does not drop
        ' rows whose type is missing. The value from the trailing SCOPE_IDENTITY is not read,
        ' because the statement runs through ExecuteNonQuery.
        comando = "INSERT INTO ObjetivoAuditoria (descripcionobjetivoaud, detalleobjetivoAud,IdtipoAuditoria,IdEmpresa,IdEstudio) " & _
                " SELECT a.descripcion as DescripcionObjetivoAud, " & _
                "        a.detalle as detalleobjetivoAud,a.idTipoAuditoria,a.idEmpresa,@idEstudio as idEstudio " & _
                " FROM ObjetivosAuditoriaProcesosPredefinidos a " & _
                " LEFT JOIN tipoauditoria t ON a.idtipoAuditoria=t.idtipoAuditoria  " & _
                " WHERE    a.idEmpresa=@idEmpresa " & _
                " SELECT SCOPE_IDENTITY(); "

        Try


            Dim iRows As Integer


            ' A VB array declared with upper bound 1 has two slots. Adding a parameter to any
            ' method in this class means raising the bound to match.
            Dim prm(1) As CmdParameter

            prm(0) = New CmdParameter("@idEstudio", idEstudio)
            prm(1) = New CmdParameter("@idEmpresa", idEmpresa)


            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)

            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the ObjetivoSeleccionados rows that reference the given objective, across every
    ''' company and study. An empty first table means no study has selected it.
    ''' </summary>
    Public Function ConsultarExistenciadeObjetivoSeleccionadoenAuditoria(ByVal idObjetivoAuditoria As Integer) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim cmdStr As String = "  SELECT  idObjetivoAuditoria , idEstudio " & _
                                " FROM objetivoseleccionados " & _
                                " WHERE idObjetivoAuditoria=@idObjetivoAuditoria "

        Dim ds As New DataSet
        Dim prm(0) As CmdParameter
        prm(0) = New CmdParameter("@idObjetivoAuditoria", idObjetivoAuditoria)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function

    ''' <summary>
    ''' Same lookup, run against the predefined table and keyed on its idObjetivo column. The result
    ''' is returned as a DataSet for the caller to inspect.
    ''' </summary>
    Public Function ConsultarExistenciadeObjetivoProcesoPredefinidoSeleccionadoenAuditoria(ByVal idObjetivoAuditoria As Integer) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim cmdStr As String = "  SELECT  idObjetivoAuditoria , idEstudio " & _
                                " FROM ObjetivosAuditoriaProcesosPredefinidos " & _
                                " WHERE idObjetivo=@idObjetivoAuditoria "

        Dim ds As New DataSet
        Dim prm(0) As CmdParameter
        prm(0) = New CmdParameter("@idObjetivoAuditoria", idObjetivoAuditoria)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function
    ''' <summary>
    ''' Inserts one study objective and returns its new identity, read from the SCOPE_IDENTITY
    ''' select that follows the INSERT in the same batch. Returns -1 on any failure.
    ''' </summary>
    Public Function InsertarObjetivoAuditoria(ByVal descripcion As String, ByVal detalle As String,
                                              ByVal idTipoAuditoria As Integer,
                                              Optional ByVal idEmpresa As Integer = 0, Optional ByVal idEstudio As String = "") As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim comando As String
        comando = "INSERT INTO ObjetivoAuditoria (descripcionobjetivoaud, detalleobjetivoAud,IdtipoAuditoria,IdEmpresa,IdEstudio)" &
                "VALUES (@descripcion, @detalle, @idTipoAuditoria, @idEmpresa,@idEstudio)" & _
                " SELECT SCOPE_IDENTITY(); "

        Try

            Dim ds As New DataSet


            Dim prm(4) As CmdParameter

            prm(0) = New CmdParameter("@descripcion", descripcion)
            prm(1) = New CmdParameter("@detalle", detalle)
            prm(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)

            ' Zero is the "no company" value: it is stored as NULL rather than as company 0.
            If idEmpresa = 0 Then
                prm(3) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                prm(3) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            ' An empty string is the "no study" value and becomes NULL. Any other text is passed
            ' unchanged, so the database does the conversion to the column type.
            If idEstudio = "" Then
                prm(4) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                prm(4) = New CmdParameter("@idEstudio", idEstudio)
            End If

            ' ExecuteQuery is used instead of ExecuteNonQuery so the identity row comes back in
            ' ds.
            bd.ExecuteQuery(ds, comando, CommandType.Text, prm)

            ' Takes the first cell of the first table, which is the new identity. If that cell is
            ' NULL or missing, Convert.ToInt32 or the indexing throws, and the Catch returns -1.
            Return Convert.ToInt32(ds.Tables(0).Rows(0)(0))
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one predefined objective for a company and returns its new identity the same way as
    ''' InsertarObjetivoAuditoria. It returns -1 on failure.
    ''' </summary>
    Public Function InsertarObjetivoProcesoPredefinidoAuditoria(ByVal descripcion As String, ByVal detalle As String,
                                              ByVal idTipoAuditoria As Integer,
                                              Optional ByVal idEmpresa As Integer = 0) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim comando As String
        comando = "INSERT INTO ObjetivosAuditoriaProcesosPredefinidos (Descripcion, Detalle,  idTipoAuditoria,idEmpresa)" &
                "VALUES (@descripcion, @detalle, @idTipoAuditoria, @idEmpresa)" & _
                " SELECT SCOPE_IDENTITY(); "

        Try

            Dim ds As New DataSet


            Dim prm(3) As CmdParameter

            prm(0) = New CmdParameter("@descripcion", descripcion)
            prm(1) = New CmdParameter("@detalle", detalle)
            prm(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)

            ' As with the study insert, company 0 is stored as NULL.
            If idEmpresa = 0 Then
                prm(3) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                prm(3) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            bd.ExecuteQuery(ds, comando, CommandType.Text, prm)

            Return Convert.ToInt32(ds.Tables(0).Rows(0)(0))
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the description, detail and audit type of one study objective. It returns the value
    ''' ExecuteNonQuery reports, so a missing id gives whatever count it gives for no rows. An
    ''' exception gives -1. Company and study are left unchanged.
    ''' </summary>
    Public Function ActualizarObjetivoAuditoria(ByVal IdObjetivoAuditoria As String, ByVal descripcion As String, ByVal detalle As String, ByVal idTipoAuditoria As Integer) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando As String = "UPDATE ObjetivoAuditoria SET descripcionobjetivoaud = @descripcion , detalleobjetivoaud = @detalle , idtipoAuditoria = @idTipoAuditoria WHERE idObjetivoAuditoria = @idObjetivoAuditoria "

        Try
            Dim prm(3) As CmdParameter
            prm(0) = New CmdParameter("@descripcion", descripcion)
            prm(1) = New CmdParameter("@detalle", detalle)
            prm(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            ' The id arrives as a String and is sent as-is, so a non-numeric value fails in the
            ' database, and the Catch turns that into -1.
            prm(3) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)

            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same update for a predefined objective, matched on idObjetivo and writing the plain
    ''' descripcion and detalle columns.
    ''' </summary>
    Public Function ActualizarObjetivoProcesoPredefinidoAuditoria(ByVal IdObjetivoAuditoria As String, ByVal descripcion As String, ByVal detalle As String, ByVal idTipoAuditoria As Integer) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando As String = "UPDATE ObjetivosAuditoriaProcesosPredefinidos SET descripcion = @descripcion , detalle = @detalle , idtipoAuditoria = @idTipoAuditoria WHERE idObjetivo = @idObjetivoAuditoria "

        Try
            Dim prm(3) As CmdParameter
            prm(0) = New CmdParameter("@descripcion", descripcion)
            prm(1) = New CmdParameter("@detalle", detalle)
            prm(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            prm(3) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)

            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a study objective by id and returns the reported count, or -1 on any exception.
    ''' ObjetivoSeleccionados is not touched here.
    ''' </summary>
    Public Function EliminarObjetivoporId(ByVal IdObjetivoAuditoria As String) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando = "DELETE FROM ObjetivoAuditoria WHERE IdObjetivoAuditoria=@idObjetivoAuditoria "

        Try
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)
            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a predefined objective by idObjetivo. Objectives already copied into studies are
    ''' separate rows and stay in place.
    ''' </summary>
    Public Function EliminarObjetivoProcesoPredefinidoporId(ByVal IdObjetivoAuditoria As String) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando = "DELETE FROM ObjetivosAuditoriaProcesosPredefinidos WHERE IdObjetivo=@idObjetivoAuditoria "

        Try
            Dim prm(0) As CmdParameter
            prm(0) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)
            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of one study objective. The first table is empty when the id does not
    ''' exist.
    ''' </summary>
    Public Function ConsultarObjetivoporId(ByVal Idobjetivo As Integer) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim cmdStr As String = "SELECT a.* FROM ObjetivoAuditoria a  "


        cmdStr = cmdStr & " WHERE a.IdobjetivoAuditoria= @idobjetivo "

        Dim ds As New DataSet
        Dim prm(0) As CmdParameter
        prm(0) = New CmdParameter("@idobjetivo", Idobjetivo)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function

    ''' <summary>
    ''' Reads one predefined objective and aliases its columns to the ObjetivoAuditoria names:
    ''' idObjetivo becomes idObjetivoAuditoria, descripcion becomes DescripcionObjetivoAud and
    ''' detalle becomes detalleobjetivoAud. Callers can then read both kinds of objective with the
    ''' same column names.
    ''' </summary>
    Public Function ConsultarObjetivoProcesoPredefinidoporId(ByVal Idobjetivo As Integer) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim cmdStr As String = "  SELECT a.idObjetivo as idObjetivoAuditoria, a.idEmpresa," & _
                                "a.descripcion as DescripcionObjetivoAud, " & _
                                "        a.detalle as detalleobjetivoAud,a.idTipoAuditoria" & _
                                " FROM ObjetivosAuditoriaProcesosPredefinidos a " & _
                                " "


        cmdStr = cmdStr & " WHERE a.idObjetivo= @idobjetivo "

        Dim ds As New DataSet
        Dim prm(0) As CmdParameter
        prm(0) = New CmdParameter("@idobjetivo", Idobjetivo)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function
    ''' <summary>
    ''' Lists study objectives with the audit type name, where each argument at its zero or empty
    ''' value means "do not filter".
    ''' </summary>
    Public Function ConsultarObjetivosAuditoria(ByVal IdTipoEstudio As Integer, ByVal idEmpresa As Integer, Optional ByVal idEstudio As String = "") As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' When @idTipoAuditoria is NULL, isnull compares the column with itself. That matches
        ' every row except those whose IdTipoAuditoria is NULL, because NULL = NULL is not true in
        ' SQL.
        Dim cmdStr As String = "  SELECT a.*,t.nombreauditoria  " & _
                                "FROM ObjetivoAuditoria a   " & _
                                " LEFT JOIN tipoauditoria t ON a.idtipoAuditoria=t.idtipoAuditoria  " & _
                                "WHERE a.IdTipoAuditoria = isnull(@idTipoAuditoria, a.idTipoAuditoria) "

        ' The company clause is appended only for a non-zero id, so in that clause @idEmpresa is
        ' never NULL. The parameter is still sent in both cases. Example: IdTipoEstudio 0,
        ' idEmpresa 5 and idEstudio "" give "a.IdTipoAuditoria = a.idTipoAuditoria AND a.idempresa
        ' = 5".
        If idEmpresa <> 0 Then
            cmdStr = cmdStr & " AND a.idempresa = isnull(@idEmpresa, a.idempresa) "
        End If

        ' The study clause follows the same rule. A non-empty idEstudio is compared as text
        ' supplied by the caller.
        If Not idEstudio = "" Then
            cmdStr = cmdStr & " AND a.idEstudio = isnull(@idEstudio, a.idEstudio) "
        End If

        Dim ds As New DataSet
        Dim prm(2) As CmdParameter
        ' Type 0 becomes NULL, which switches the type filter off through isnull instead of
        ' removing the clause.
        If IdTipoEstudio = 0 Then
            prm(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
        Else
            prm(0) = New CmdParameter("@idTipoAuditoria", IdTipoEstudio)
        End If

        If idEmpresa = 0 Then
            prm(1) = New CmdParameter("@idEmpresa", DBNull.Value)
        Else
            prm(1) = New CmdParameter("@idEmpresa", idEmpresa)
        End If

        If idEstudio = "" Then
            prm(2) = New CmdParameter("@idEstudio", DBNull.Value)
        Else
            prm(2) = New CmdParameter("@idEstudio", idEstudio)
        End If

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function

    ''' <summary>
    ''' Lists predefined objectives using the same column aliases as
    ''' ConsultarObjetivoProcesoPredefinidoporId, plus the audit type name. It takes optional type
    ''' and company filters that follow the same zero-means-all rules.
    ''' </summary>
    Public Function ConsultarObjetivosAuditoriaProcesosPreseleccionados(ByVal IdTipoEstudio As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim cmdStr As String = "  SELECT a.idObjetivo as idObjetivoAuditoria, a.idEmpresa," & _
                                "a.descripcion as DescripcionObjetivoAud, " & _
                                "        a.detalle as detalleobjetivoAud,a.idTipoAuditoria,t.nombreauditoria " & _
                                " FROM ObjetivosAuditoriaProcesosPredefinidos a  " & _
                                " LEFT JOIN tipoauditoria t ON a.idtipoAuditoria=t.idtipoAuditoria   " & _
                                " WHERE a.IdTipoAuditoria = isnull(@idTipoAuditoria, a.idTipoAuditoria)  "

        ' As in ConsultarObjetivosAuditoria, the company clause appears only for a non-zero id.
        If idEmpresa <> 0 Then
            cmdStr = cmdStr & " AND a.idempresa = isnull(@idEmpresa, a.idempresa) "
        End If

        Dim ds As New DataSet
        Dim prm(1) As CmdParameter
        If IdTipoEstudio = 0 Then
            prm(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
        Else
            prm(0) = New CmdParameter("@idTipoAuditoria", IdTipoEstudio)
        End If

        If idEmpresa = 0 Then
            prm(1) = New CmdParameter("@idEmpresa", DBNull.Value)
        Else
            prm(1) = New CmdParameter("@idEmpresa", idEmpresa)
        End If

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function
    ''' <summary>
    ''' Lists study objectives of one audit type that have not yet been selected for the given
    ''' company and study. Results can be narrowed further to one id, or to descriptions containing
    ''' a given text.
    ''' </summary>
    Public Function CargarObjetivosAuditoria(ByVal IdTipoEstudio As Integer, ByVal IdEmpresa As Integer, _
                                             ByVal IdEstudio As Integer, Optional ByVal idObjetivo As String = "", _
                                             Optional ByVal DescripcionObjetivo As String = "") As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The NOT IN subquery removes any objective already linked in ObjetivoSeleccionados for
        ' this company and study. The objective's own IdEstudio and IdEmpresa are not checked
        ' here.
        Dim cmdStr As String = "SELECT a.* FROM ObjetivoAuditoria a   " & _
                               "WHERE a.IdTipoAuditoria= @idTipoAuditoria " & _
                               "AND  a.idobjetivoAuditoria NOT IN ( " & _
                               "SELECT b.idobjetivoAuditoria " & _
                               "  FROM ObjetivoSeleccionados b " & _
                               "  WHERE b.idEmpresa = @idEmpresa " & _
                               "  AND b.idEstudio = @idEstudio ) "
        ' The base text ends with ") ", so the appended clause needs no leading space.
        If idObjetivo <> "" Then
            cmdStr = cmdStr & "AND idObjetivoAuditoria = @idObjetivo"
        End If
        If DescripcionObjetivo <> "" Then
            ' The pattern is built in SQL around the parameter, giving a contains match. For
            ' example, "plan" matches any description with "plan" anywhere in it.
            cmdStr = cmdStr & " AND descripcionObjetivoAud like '%' + @descripcionObjetivo + '%'"
        End If
        Dim ds As New DataSet

        ' All five parameters are always sent, even when their clauses were not appended. Unused
        ' ones sit in the command without effect.
        Dim prm(4) As CmdParameter
        prm(0) = New CmdParameter("@idTipoAuditoria", IdTipoEstudio)
        prm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        prm(2) = New CmdParameter("@idEstudio", IdEstudio)
        prm(3) = New CmdParameter("@idObjetivo", idObjetivo)
        prm(4) = New CmdParameter("@descripcionObjetivo", DescripcionObjetivo)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function

    ''' <summary>
    ''' Same as CargarObjetivosAuditoria, but it also requires the objective row itself to belong to
    ''' this study and company. This suits objectives that were copied from the predefined list into
    ''' the study.
    ''' </summary>
    Public Function CargarObjetivosAuditoriaProcesos(ByVal IdTipoEstudio As Integer, ByVal IdEmpresa As Integer, _
                                             ByVal IdEstudio As Integer, Optional ByVal idObjetivo As String = "", _
                                             Optional ByVal DescripcionObjetivo As String = "") As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' @idEstudio and @idEmpresa each appear twice: once for the objective row, once inside the
        ' exclusion subquery. Both uses take the same value.
        Dim cmdStr As String = "SELECT a.* FROM ObjetivoAuditoria a   " & _
                               "WHERE a.IdTipoAuditoria= @idTipoAuditoria AND idEstudio = @idEstudio " & _
                               "AND  a.idobjetivoAuditoria NOT IN ( " & _
                               "SELECT b.idobjetivoAuditoria " & _
                               "  FROM ObjetivoSeleccionados b " & _
                               "  WHERE b.idEmpresa = @idEmpresa " & _
                               "  AND b.idEstudio = @idEstudio ) " & _
                               " AND a.idEmpresa= @idEmpresa "
        If idObjetivo <> "" Then
            cmdStr = cmdStr & " AND idObjetivoAuditoria = @idObjetivo"
        End If
        If DescripcionObjetivo <> "" Then
            cmdStr = cmdStr & " AND descripcionObjetivoAud like '%' + @descripcionObjetivo + '%'"
        End If
        Dim ds As New DataSet

        Dim prm(4) As CmdParameter
        prm(0) = New CmdParameter("@idTipoAuditoria", IdTipoEstudio)
        prm(1) = New CmdParameter("@idEmpresa", IdEmpresa)
        prm(2) = New CmdParameter("@idEstudio", IdEstudio)
        prm(3) = New CmdParameter("@idObjetivo", idObjetivo)
        prm(4) = New CmdParameter("@descripcionObjetivo", DescripcionObjetivo)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the objectives currently selected for a company and study, joining each
    ''' ObjetivoSeleccionados row to its ObjetivoAuditoria description and detail.
    ''' </summary>
    Public Function CargarObjetivosAuditoriaSeleccionados(ByVal IdEmpresa As String, ByVal IdEstudio As String) As DataSet
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The comma join plus the id equality acts as an inner join. A selection whose objective
        ' row no longer exists is left out of the result.
        Dim cmdStr As String = "SELECT a.idObjetivoAuditoria,a.DescripcionObjetivoAud,a.detalleObjetivoAud, b.idEstudio,b.idEmpresa " & _
                               "FROM ObjetivoAuditoria a,objetivoseleccionados b  " & _
                               "WHERE b.idempresa= @idEmpresa AND b.idEstudio= @idAuditoria " & _
                               "AND a.idObjetivoAuditoria=b.idObjetivoAuditoria "
        Dim ds As New DataSet

        Dim prm(1) As CmdParameter
        ' The SQL names this value @idAuditoria, so it is bound from IdEstudio under that name.
        prm(0) = New CmdParameter("@idAuditoria", IdEstudio)
        prm(1) = New CmdParameter("@idEmpresa", IdEmpresa)

        bd.ExecuteQuery(ds, cmdStr, CommandType.Text, prm)
        Return ds
    End Function
    ''' <summary>
    ''' Adds one link in ObjetivoSeleccionados between an objective, a company and a study. It
    ''' returns the reported count, or -1 when the insert throws, for example when the database
    ''' rejects it.
    ''' </summary>
    Public Function CrearObjetivoSeleccion(ByVal IdObjetivoAuditoria As String, ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando As String = "INSERT INTO ObjetivoSeleccionados (IdObjetivoAuditoria, IdEmpresa,IdEstudio)" & _
                                "VALUES (@idObjetivoAuditoria,@idEmpresa,@idEstudio)"

        Try
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            prm(1) = New CmdParameter("@idEstudio", IdEstudio)
            prm(2) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)

            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function
    ''' <summary>
    ''' Removes the selection link that matches all three keys, so links for other companies or
    ''' studies stay. It returns the reported count, or -1 on an exception.
    ''' </summary>
    Public Function BorrarObjetivoSeleccion(ByVal IdObjetivoAuditoria As String, ByVal IdEmpresa As String, ByVal IdEstudio As String) As Integer
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando = "DELETE FROM ObjetivoSeleccionados WHERE IdObjetivoAuditoria=@idObjetivoAuditoria " _
        & "AND IdEmpresa=@idEmpresa  AND IdEstudio=@idEstudio "

        Try
            Dim prm(2) As CmdParameter
            prm(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            prm(1) = New CmdParameter("@idEstudio", IdEstudio)
            prm(2) = New CmdParameter("@idObjetivoAuditoria", IdObjetivoAuditoria)

            Dim iRows As Integer
            iRows = bd.ExecuteNonQuery(comando, CommandType.Text, prm)
            Return iRows
        Catch
            Return -1
        Finally
            bd.Close()
        End Try
    End Function

End Class
End Namespace
