' Reads and writes the audit technique catalog (TecnicaAuditoria) and the links that select those
' techniques for a study and stage (TecnicasAuditoriaSeleccionada). Every method resolves the
' database service from LocalizadorAccesoDatos on its own, builds parameterized SQL text, and runs
' it to fill a new DataSet, return a scalar, or execute a non-query, so no state is kept between
' calls. Where a Tipo argument appears, "C" selects techniques of tipo C or D and any other value
' selects S or D. Optional string filters become DBNull so that IsNull(@p, column) in the SQL
' compares the column with itself and lets every row with a non-null value through.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete

Namespace audConfiguracionAuditoria
''' <summary>
''' Holds no fields, so instances can be created and discarded freely; each call opens its own unit
''' of work through the service it resolves.
''' </summary>
Public Class DaoTecnicaAuditoria

    ''' <summary>
    ''' Returns the distinct study ids, limited to studies of the given company, in which the
    ''' technique has been selected in any stage; an empty table means the technique is not used by
    ''' any of that company's studies.
    ''' </summary>
    Public Function ConsultarExistenciadeTecnicaSeleccionadaEnAlgunEstudio(ByVal idTecnica As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        sql = "SELECT Distinct TecnicasAuditoriaSeleccionada.idEstudio FROM TecnicaAuditoria INNER JOIN TecnicasAuditoriaSeleccionada ON " & _
              "TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica WHERE idEmpresa=@idEmpresa  " & _
              "AND idEstudio IN (  SELECT idEstudio FROM Estudio WHERE idEmpresa= @idEmpresa  ) " & _
              " AND TecnicasAuditoriaSeleccionada.idTecnica= @idTecnica "

        ' ReDim takes the upper bound, so params(1) gives two slots; @idEmpresa appears twice in
        ' the SQL but is bound by name, so one parameter serves both places.
        ReDim params(1)
        params(0) = New CmdParameter("@idTecnica", idTecnica)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)

        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    ''' <summary>
    ''' D is in both lists, so a tipo D technique is returned for either kind; Tipo "S", "", or
    ''' Nothing all take the S branch.
    ''' </summary>
    Public Function ConsultarTecnicaAuditoria(ByVal idEmpresa As Integer, ByVal Tipo As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SELECT * FROM TecnicaAuditoria " &
              If(Tipo = "C", "WHERE tipo IN ('C', 'D') AND idEmpresa = @idEmpresa ", "WHERE tipo IN ('S', 'D') AND idEmpresa = @idEmpresa ")

        ReDim params(0)
        params(0) = New CmdParameter("@idEmpresa", idEmpresa)

        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the company's techniques of the requested kind that are not yet linked to this study
    ''' in this stage; a technique linked in another stage of the same study still appears.
    ''' </summary>
    Public Function ConsultarTecnicaPorSeleccionar(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal Tipo As String, ByVal idEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        ' The NOT IN subquery is scoped by both @idEstudio and @idEtapa, so it must receive the
        ' same stage code that AdicionarTecnicaSeleccionada stored in the Etapa column.
        sql = "SELECT * FROM TecnicaAuditoria " &
              If(Tipo = "C", "WHERE tipo  IN ('C', 'D') ", "WHERE tipo IN ('S', 'D') ") &
              "AND idEmpresa = @idEmpresa " &
              "AND id NOT IN (SELECT idTecnica FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @idEstudio " &
              "AND Etapa = @idEtapa ) "

        ReDim params(2)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        params(2) = New CmdParameter("@idEtapa", idEtapa)

        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    ''' <summary>
    ''' Returns the selected techniques of a study and stage joined to their catalog rows, adding
    ''' descripcionLista as "id - nombre" (id 12, nombre "Arqueo" gives "12 - Arqueo") and fixed
    ''' columns TecnicaSinControl = '' and tecnicaconDisenno = 1.
    ''' </summary>
    Public Function ConsultarTecnicaSeleccionada(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal Tipo As String, ByVal idEtapa As String, Optional ByVal idTecnicaSeleccionada As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        sql = "SELECT *, CAST(id as VARCHAR(50)) + ' - ' +nombre as descripcionLista , '' as TecnicaSinControl,1 as tecnicaconDisenno FROM TecnicaAuditoria INNER JOIN TecnicasAuditoriaSeleccionada ON " &
              "TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica "
        sql += If(Tipo = "C", "WHERE TecnicaAuditoria.tipo  IN ('C', 'D') ", "WHERE TecnicaAuditoria.tipo IN ('S', 'D') ")

        sql += " AND TecnicaAuditoria.idEmpresa = @idEmpresa  AND idEstudio=@idEstudio  " &
               "AND idTecnicaAuditoriaSeleccionada= isnull(@idTecnicaSeleccionada,idTecnicaAuditoriaSeleccionada) AND TecnicasAuditoriaSeleccionada.Etapa= @idEtapa "
        ReDim params(3)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        ' An empty selection id is sent as DBNull, so the isnull condition turns into
        ' idTecnicaAuditoriaSeleccionada = idTecnicaAuditoriaSeleccionada and returns every
        ' selection of the study and stage.
        If idTecnicaSeleccionada = "" Then
            params(1) = New CmdParameter("@idTecnicaSeleccionada", DBNull.Value)
        Else
            params(1) = New CmdParameter("@idTecnicaSeleccionada", idTecnicaSeleccionada)
        End If

        params(2) = New CmdParameter("@idEmpresa", idEmpresa)
        params(3) = New CmdParameter("@idEtapa", idEtapa)

        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    ''' <summary>
    ''' Lists the company's techniques with a TipoAuditoria label chosen by tipo; a tipo other than
    ''' C, S, or D yields NULL there.
    ''' </summary>
    Public Function ListarTecnicaAuditoria(ByVal idEmpresa As Integer, ByVal id As String, ByVal TipoAuditoria() As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SELECT *, CASE WHEN tipo = 'D' THEN @Doble " &
                "WHEN tipo = 'C' THEN @Cumplimiento " &
                "WHEN tipo = 'S' THEN @Sustantiva " &
                "END AS TipoAuditoria " &
                "FROM TecnicaAuditoria WHERE idEmpresa = @idEmpresa " &
                "AND id = IsNull(@id, id) "
        ds = New DataSet()

        ReDim params(4)
        ' An empty id becomes DBNull so that id = IsNull(@id, id) returns every technique of the
        ' company; a non-empty id narrows the result to that single technique.
        If id = "" Then
            params(0) = New CmdParameter("@id", DBNull.Value)
        Else
            params(0) = New CmdParameter("@id", id)
        End If
        ' TipoAuditoria needs at least three elements, in the order label for C, label for S,
        ' label for D; a shorter array throws IndexOutOfRangeException before the query runs.
        params(1) = New CmdParameter("@Cumplimiento", TipoAuditoria(0))
        params(2) = New CmdParameter("@Sustantiva", TipoAuditoria(1))
        params(3) = New CmdParameter("@Doble", TipoAuditoria(2))
        params(4) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    Public Function GuardarTecnicaAuditoria(ByVal nombre As String, ByVal descripcion As String, ByVal tipo As String, ByVal idEmpresa As Integer, ByVal idUsuario As Integer) As String

        ' The lookup is a prefix LIKE, so only a returned row whose name equals nombre counts as a
        ' duplicate. In that case its id is returned and nothing is inserted.
        Dim tecnicaAuditoria As DataSet = ConsultarTecnicaAuditoriaPorNombre(idEmpresa, nombre)

        For Each fila As DataRow In tecnicaAuditoria.Tables(0).Rows
            ' The comparison ignores case, so an existing "ARQUEO" is treated as the same
            ' technique as a new "arqueo" and its id is returned instead of inserting a new row.
            If String.Equals(Convert.ToString(fila("nombre")), nombre, StringComparison.OrdinalIgnoreCase) Then
                Return fila("id")
            End If
        Next

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim id As String
        Dim sql As String
        Dim params() As CmdParameter

        ' SCOPE_IDENTITY in the same batch returns the identity generated by this INSERT, which
        ' becomes the returned id.
        sql = "INSERT INTO TecnicaAuditoria (nombre, descripcion, tipo, idEmpresa,idUsuario) " &
                "VALUES (@nombre, @descripcion, @tipo, @idEmpresa,@idUsuario); SELECT SCOPE_IDENTITY()"

        ReDim params(4)
        params(0) = New CmdParameter("@nombre", nombre)
        params(1) = New CmdParameter("@descripcion", descripcion)
        params(2) = New CmdParameter("@tipo", tipo)
        params(3) = New CmdParameter("@idEmpresa", idEmpresa)
        params(4) = New CmdParameter("@idUsuario", idUsuario)

        id = db.ExecuteScalar(sql, CommandType.Text, params)
        Return id
    End Function

    ''' <summary>
    ''' Overwrites name, description, tipo, and user for one technique by id; unlike
    ''' GuardarTecnicaAuditoria, no name lookup runs first, and idEmpresa is left untouched.
    ''' </summary>
    Public Function ActualizarTecnicaAuditoria(ByVal id As String, ByVal nombre As String, ByVal descripcion As String, ByVal tipo As String, ByVal idUsuario As Integer) As String

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        Dim params() As CmdParameter

        sql = " UPDATE TecnicaAuditoria " &
              " SET nombre = @nombre, " &
              " descripcion = @descripcion, " &
              " tipo = @tipo , " &
              " idUsuario = @idUsuario " &
              " WHERE id = @id"

        ReDim params(4)
        params(0) = New CmdParameter("@nombre", nombre)
        params(1) = New CmdParameter("@descripcion", descripcion)
        params(2) = New CmdParameter("@tipo", tipo)
        params(3) = New CmdParameter("@id", id)
        params(4) = New CmdParameter("@idUsuario", idUsuario)
        ' The ExecuteNonQuery result is converted to String for the caller.
        Return db.ExecuteNonQuery(sql, CommandType.Text, params)
    End Function


    ''' <summary>
    ''' Matches by prefix, so "Arq" finds both "Arqueo" and "Arquitectura"; % or _ inside nombre act
    ''' as LIKE wildcards too.
    ''' </summary>
    Public Function ConsultarTecnicaAuditoriaPorNombre(ByVal idEmpresa As Integer, ByVal nombre As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter

        sql = "SELECT * FROM TecnicaAuditoria WHERE idEmpresa = @idEmpresa AND nombre LIKE " & _
                "@nombre + '%'"
        ds = New DataSet()

        ReDim params(1)
        params(0) = New CmdParameter("@nombre", nombre)
        params(1) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function


    ''' <summary>
    ''' Deletes by id alone, without a company condition, so the caller must pass an id that belongs
    ''' to the intended company.
    ''' </summary>
    Public Sub EliminarTecnicaAuditoria(ByVal id As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim params() As CmdParameter

        sql = "DELETE FROM TecnicaAuditoria WHERE id = @id "

        ReDim params(0)
        params(0) = New CmdParameter("@id", id)
        db.ExecuteNonQuery(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Links a catalog technique to a study and stage; no duplicate check is made here, so adding
    ''' the same triple twice produces two selection rows.
    ''' </summary>
    Public Sub AdicionarTecnicaSeleccionada(ByVal idEstudio As Integer, ByVal idTecnica As Integer, ByVal idEtapa As String)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        Dim params() As CmdParameter

        sql = "INSERT INTO TecnicasAuditoriaSeleccionada(idEstudio, idTecnica,Etapa) VALUES (@idEstudio, @idTecnica,@idEtapa)"
        ReDim params(2)

        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idTecnica", idTecnica)
        params(2) = New CmdParameter("@idEtapa", idEtapa)


        db.ExecuteNonQuery(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Removes one selection row by its own key (idTecnicaAuditoriaSeleccionada), not by the
    ''' catalog technique id.
    ''' </summary>
    Public Sub QuitarTecnicaAuditoriaSeleccionada(ByVal idTecnicaSeleccionada As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String
        Dim params() As CmdParameter

        sql = "DELETE FROM TecnicasAuditoriaSeleccionada WHERE idTecnicaAuditoriaSeleccionada = @idTecnicaSeleccionada "
        ReDim params(0)

        params(0) = New CmdParameter("@idTecnicaSeleccionada", idTecnicaSeleccionada)

        db.ExecuteNonQuery(sql, CommandType.Text, params)
    End Sub

    ''' <summary>
    ''' Wraps the stage-7 removal in a transaction on the resolved service, fixing the stage code to
    ''' "040407".
    ''' </summary>
    Public Sub EliminarTecnicaAuditoriaSeleccionada(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idTecnica As Integer)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim daoAmenazasEtapa7 As New audDaoAjusteE7
        'Se inicia la transacción 
        db.BeginTran()
        Try

            daoAmenazasEtapa7.EliminaTecnicaTecnicaSeleccionada(idEstudio, idTecnica, "040407")
            db.CommitTran()
        Catch ex As Exception
            ' On any failure the transaction is rolled back and the original exception is rethrown
            ' with Throw, which keeps its stack trace.
            db.RollbackTran()
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Looks up one technique's selection in a given study and stage, limited to C or D techniques;
    ''' TecnicaSinControl is 1 here, whereas ConsultarTecnicaSeleccionada returns ''.
    ''' </summary>
    Public Function ConsultarExistenciadeTecnicaSeleccionadaEnEtapa6(ByVal idEstudio As Integer, ByVal idTecnica As Integer, ByVal idEmpresa As Integer, ByVal idEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        sql = "SELECT *, CAST(id as VARCHAR(50)) + ' - ' +nombre as descripcionLista , 1 as TecnicaSinControl,1 as tecnicaconDisenno FROM TecnicaAuditoria INNER JOIN TecnicasAuditoriaSeleccionada ON " &
              "TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica WHERE TecnicaAuditoria.tipo  IN ('C', 'D') and idEmpresa=@idEmpresa  " &
              "AND idEstudio=@idEstudio  AND TecnicasAuditoriaSeleccionada.idTecnica= @idTecnica  AND TecnicasAuditoriaSeleccionada.Etapa = @idEtapa"
        ReDim params(3)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        params(1) = New CmdParameter("@idTecnica", idTecnica)
        params(2) = New CmdParameter("@idEmpresa", idEmpresa)
        params(3) = New CmdParameter("@idEtapa", idEtapa)
        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the techniques linked to threats of sites in stage "040407" of a study, along with
    ''' each site's checklist selection; SitioAmenaza.idTecnica holds a selection id, which is why
    ''' it joins to idTecnicaAuditoriaSeleccionada rather than to the catalog id.
    ''' </summary>
    Public Function ConsultarTecnicaAuditoriaSeleccionadaE7(ByVal idEstudio As Integer, ByVal idSitio As String, ByVal idSitioSeleccionado As String, Optional ByVal idTecnicaSeleccionada As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim ds As DataSet
        Dim sql As String
        Dim params() As CmdParameter
        ' The Sitio join depends on the threat's stage: for '040405', a site with NULL or 0
        ' idSitioDebilidad matches (0 = 0); for any other stage, the right side is
        ' Sitio.idSitioDebilidad itself, so 5 matches 5 but a NULL value compares against NULL and
        ' the site is dropped.
        sql = "SELECT DISTINCT SitioAmenaza.idTecnica, " &
                    "CAST(TecnicaAuditoria.id AS VarChar(18)) + ' - ' + TecnicaAuditoria.nombre AS descripcionLista, " &
                    "SitioCheckList.idSitioSeleccionado " &
                "FROM SitioAmenaza " &
                    "INNER JOIN Sitio ON Sitio.idArea = SitioAmenaza.idArea " &
                                        "AND Sitio.idEstudio = SitioAmenaza.idEstudio " &
                                        "AND IsNull(Sitio.idSitioDebilidad, 0) = CASE WHEN SitioAmenaza.idEtapa = '040405' " &
                                                                                      "THEN 0 " &
                                                                                      "ELSE Sitio.idSitioDebilidad END " &
                    "INNER JOIN TecnicasAuditoriaSeleccionada ON TecnicasAuditoriaSeleccionada.idTecnicaAuditoriaSeleccionada = SitioAmenaza.idTecnica " &
                    "INNER JOIN TecnicaAuditoria ON TecnicaAuditoria.id = TecnicasAuditoriaSeleccionada.idTecnica " &
                    "INNER JOIN SitioCheckList ON Sitio.idSitio = SitioCheckList.idSitio " &
                "WHERE Sitio.idEstudio = @idEstudio" &
                    " AND Sitio.idEtapa = '040407'" &
                    " AND Sitio.idSitio = IsNull(@idSitio, Sitio.idSitio)" &
                    " AND SitioCheckList.idSitioSeleccionado = IsNull(@idSitioSeleccionado, SitioCheckList.idSitioSeleccionado)" &
                    " AND SitioAmenaza.idTecnica = IsNull(@idTecnica, SitioAmenaza.idTecnica)"
        ' Each empty string filter is sent as DBNull, so the matching IsNull condition passes all
        ' rows; passing all three empty returns every threat technique of the study's stage-7
        ' sites.
        ReDim params(3)
        params(0) = New CmdParameter("@idEstudio", idEstudio)
        ' IIf evaluates both branches and returns Object; that is harmless here because each
        ' branch is a plain value.
        params(1) = New CmdParameter("@idTecnica", IIf(idTecnicaSeleccionada = "", DBNull.Value, idTecnicaSeleccionada))
        params(2) = New CmdParameter("@idSitio", IIf(idSitio = "", DBNull.Value, idSitio))
        params(3) = New CmdParameter("@idSitioSeleccionado", IIf(idSitioSeleccionado = "", DBNull.Value, idSitioSeleccionado))
        ds = New DataSet()
        db.ExecuteQuery(ds, sql, CommandType.Text, params)
        Return ds
    End Function

End Class
End Namespace
