' Reads and writes risk models (ModRiesgo rows) and the risk categories linked to them through
' ModeloCategoria. Each method builds a parameterized SQL text and hands it to an IDataBase. Most
' methods obtain that IDataBase from LocalizadorAccesoDatos on each call. EliminarModeloRiesgo,
' GuardarModeloRiesgo and ConsultarCategoriasAsociadasAModeloDeRiesgoInterna instead use the one
' the caller passes, so they run on the caller's connection. Query results land in a plain DataSet
' and are merged into the typed table of a new DsModeloRiesgo or DsCategoriaRiesgo, which is
' returned. Every method that takes a DsModeloRiesgo reads only its first row, and saving goes
' through GuardarModeloRiesgo, which picks insert or update from that row's id.
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace audConfiguracionEmpresa
Public Class audDaoModeloRiesgo
    Implements IaudDaoModeloRiesgo


    ''' <summary>
    ''' Returns the categories linked to a company's model for one fiscal year and planning module;
    ''' an empty idCategoria means no category filter. The LEFT JOIN matches on both category id and
    ''' model id, and it keeps ModeloCategoria rows that have no matching CategoriaRiesgo row,
    ''' leaving their cr columns null.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(idEmpresa As Integer, annofiscal As Integer, moduloPlaneacion As Integer, Optional idCategoria As String = "") As DsCategoriaRiesgo Implements IaudDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT mc.idModeloCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria, cr.codigo FROM ModeloCategoria mc LEFT JOIN CategoriaRiesgo cr ON mc.idCategoriaRiesgo=cr.idCategoriaRiesgo AND mc.idModRiesgo=cr.idModRiesgo WHERE mc.annofiscal=@annofiscal and mc.idmoduloplaneacion=@moduloPlaneacion and mc.idEmpresa = @idEmpresa "
        ' The filter clause is appended before ORDER BY so the SQL stays valid. The same test at
        ' the parameter step has to agree with this one, or the @idCategoria placeholder would be
        ' left without a value.
        If Not (idCategoria = "") Then
            sql = sql + "and mc.idCategoriaRiesgo=@idCategoria "
        End If
        sql = sql + "ORDER BY cr.idCategoriaRiesgo "

        Dim dsResultado As New DsCategoriaRiesgo
        Dim ds As New DataSet
        Dim arrParam(2) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@annofiscal", annofiscal)
        arrParam(2) = New CmdParameter("@moduloPlaneacion", moduloPlaneacion)
        If Not (idCategoria = "") Then
            ' ReDim Preserve grows the array from three to four slots and keeps the first three
            ' parameters. For example, idCategoria "5" sends four parameters, while "" sends
            ' three.
            ReDim Preserve arrParam(3)
            arrParam(3) = New CmdParameter("@idCategoria", idCategoria)
        End If
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        ' Merge copies the untyped result rows into the typed table, matching columns by name, so
        ' the SELECT column names decide which typed columns get filled.
        dsResultado.TblCategoriaRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Uses the same base query as the planning lookup, but without the category filter or the
    ''' ordering. UNION ALL then appends three fixed rows with ids -1, -2 and -3, labelled Impacto,
    ''' Ponderacion and Ranking, each with code 'x'. Because there is no ORDER BY, the database
    ''' decides the row order.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacionInterna(idEmpresa As Integer, annofiscal As Integer, moduloPlaneacion As Integer) As DsCategoriaRiesgo Implements IaudDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacionInterna
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT mc.idModeloCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria, cr.codigo FROM ModeloCategoria mc LEFT JOIN CategoriaRiesgo cr ON mc.idCategoriaRiesgo=cr.idCategoriaRiesgo AND mc.idModRiesgo=cr.idModRiesgo WHERE mc.annofiscal=@annofiscal and mc.idmoduloplaneacion=@moduloPlaneacion and mc.idEmpresa = @idEmpresa " +
            "UNION ALL " +
            "SELECT -1, -1, 'Impacto', 'x' " +
            "UNION ALL " +
            "SELECT -2, -2, 'Ponderacion', 'x' UNION ALL " +
            "SELECT -3, -3, 'Ranking', 'x' "

        Dim dsResultado As New DsCategoriaRiesgo
        Dim ds As New DataSet
        Dim arrParam(2) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@annofiscal", annofiscal)
        arrParam(2) = New CmdParameter("@moduloPlaneacion", moduloPlaneacion)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblCategoriaRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Lists every model of the company, with a seleccionadoPlaneacion column added. That column
    ''' holds the model's own id when a ModRiesgoseleccionadoPlaneacion row exists for that company,
    ''' year and module, and 0 otherwise through ISNULL. Keeping the year and module tests in the ON
    ''' clause means models without a selection row still appear, with 0.
    ''' </summary>
    Function ConsultarOpcionesModelosRiesgoParaEmpresaPlaneacion(idEmpresa As Integer, annoFiscal As Integer, moduloPlaneacion As Integer) As DsModeloRiesgo Implements IaudDaoModeloRiesgo.ConsultarOpcionesModelosRiesgoParaEmpresaPlaneacion
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = " SELECT modRiesgo.idModRiesgo,modRiesgo.nombreModalidad,modRiesgo.descripcionmodalidad,modriesgo.codigo,modRiesgo.idempresa  ,isnull(ModRiesgoseleccionadoPlaneacion.idModRiesgo,0) as seleccionadoPlaneacion             " +
             " FROM modRiesgo  LEFT JOIN ModRiesgoseleccionadoPlaneacion        " +
             " ON ModRiesgo.idModRiesgo=ModRiesgoseleccionadoPlaneacion.idModRiesgo " +
             " AND ModRiesgoseleccionadoPlaneacion.idEmpresa=modRiesgo.idempresa " +
             " AND annoFiscal=@annofiscal " +
            " AND moduloplaneacion=@moduloPlaneacion " +
            " WHERE modRiesgo.idempresa=@idEmpresa "
        Dim dsResultado As New DsModeloRiesgo
        Dim ds As New DataSet
        Dim arrParam(2) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@annoFiscal", annoFiscal)
        arrParam(2) = New CmdParameter("@moduloPlaneacion", moduloPlaneacion)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblModRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Returns all ModRiesgo columns for the company's models, in no set order.
    ''' </summary>
    Public Function ConsultarOpcionesModelosRiesgoParaEmpresa(idEmpresa As Integer) As DsModeloRiesgo Implements IaudDaoModeloRiesgo.ConsultarOpcionesModelosRiesgoParaEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM ModRiesgo WHERE idEmpresa = @idEmpresa"

        Dim dsResultado As New DsModeloRiesgo
        Dim ds As New DataSet
        Dim arrParam(0) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblModRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Writes the seleccion flag only for the model named by the first row's idModRiesgo and
    ''' idEmpresa; any other rows in the dataset are ignored.
    ''' </summary>
    Sub GuardarSeleccionModeloRiesgo(modelo As DsModeloRiesgo, seleccion As Boolean) Implements IaudDaoModeloRiesgo.GuardarSeleccionModeloRiesgo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "UPDATE ModRiesgo SET seleccion = @seleccion WHERE idModRiesgo = @idModRiesgo AND idEmpresa = @idEmpresa"

        Dim arrParam(2) As CmdParameter
        arrParam(0) = New CmdParameter("@idModRiesgo", modelo.TblModRiesgo(0).idModRiesgo)
        arrParam(1) = New CmdParameter("@seleccion", seleccion)
        arrParam(2) = New CmdParameter("@idEmpresa", modelo.TblModRiesgo(0).idEmpresa)

        db.ExecuteCommand(sql, CommandType.Text, arrParam)
    End Sub

    ''' <summary>
    ''' Counts the CategoriaRiesgo rows still tied to the model. COUNT(*) always returns one row, so
    ''' the result is 0 rather than null when none exist. A nonzero result shows that categories
    ''' still reference the model.
    ''' </summary>
    Function ContarModeloRiesgoEnCategoriaRiesgo(idModeloRiesgo As Integer) As Integer Implements IaudDaoModeloRiesgo.ContarModeloRiesgoEnCategoriaRiesgo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT COUNT(*) FROM CategoriaRiesgo WHERE idModRiesgo = @idModeloRiesgo"

        Dim arrParam(0) As CmdParameter
        arrParam(0) = New CmdParameter("@idModeloRiesgo", idModeloRiesgo)
        Return CInt(db.ExecuteScalar(sql, CommandType.Text, arrParam))
    End Function

    ''' <summary>
    ''' Deletes by model id alone, with no idEmpresa condition. It runs on the IDataBase the caller
    ''' passes, so it shares that caller's connection with the caller's other commands.
    ''' </summary>
    Sub EliminarModeloRiesgo(idModeloRiesgo As Integer, db As IDataBase) Implements IaudDaoModeloRiesgo.EliminarModeloRiesgo
        Dim sql As String = "DELETE FROM ModRiesgo WHERE idModRiesgo = @idModeloRiesgo"

        Dim arrParam(0) As CmdParameter
        arrParam(0) = New CmdParameter("@idModeloRiesgo", idModeloRiesgo)

        db.ExecuteCommand(sql, CommandType.Text, arrParam)
    End Sub

    ''' <summary>
    ''' Selects a fixed list of five columns rather than *, so only those columns are filled in the
    ''' returned row. An unknown id yields an empty table.
    ''' </summary>
    Function ConsultarModeloRiesgoPorIdModelo(IdModeloRiesgo As Integer) As DsModeloRiesgo Implements IaudDaoModeloRiesgo.ConsultarModeloRiesgoPorIdModelo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT mr.idModRiesgo , mr.idEmpresa, mr.nombreModalidad,mr.descripcionModalidad, mr.codigo FROM ModRiesgo mr WHERE mr.idModRiesgo = @idModRiesgo"

        Dim dsResultado As New DsModeloRiesgo
        Dim ds As New DataSet
        Dim arrParam(0) As CmdParameter

        arrParam(0) = New CmdParameter("@idModRiesgo", IdModeloRiesgo)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblModRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Runs on the caller's IDataBase and appends the same three fixed rows (-1 Impacto, -2
    ''' Ponderacion, -3 Ranking) as the planning variant. Its inner join keeps only ModeloCategoria
    ''' rows whose category exists in CategoriaRiesgo for the company. With no ORDER BY, the
    ''' database decides the order.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoInterna(idModRiesgo As Integer, idEmpresa As Integer, db As IDataBase) As DsCategoriaRiesgo Implements IaudDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoInterna
        Dim sql As String = "SELECT mc.idModeloCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria, cr.codigo " +
            "FROM CategoriaRiesgo cr, ModeloCategoria mc WHERE cr.idEmpresa = @idEmpresa AND mc.idModRiesgo = @idModRiesgo " +
            "AND cr.idCategoriaRiesgo = mc.idCategoriaRiesgo " +
            "UNION ALL " +
            "SELECT -1, -1, 'Impacto', 'x' " +
            "UNION ALL " +
            "SELECT -2, -2, 'Ponderacion', 'x' UNION ALL " +
            "SELECT -3, -3, 'Ranking', 'x' "

        Dim dsResultado As New DsCategoriaRiesgo
        Dim ds As New DataSet
        Dim arrParam(1) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@idModRiesgo", idModRiesgo)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)

        dsResultado.TblCategoriaRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Inner join of the company's categories with the links for one model, ordered by category id
    ''' and with no fixed rows appended.
    ''' </summary>
    Public Function ConsultarCategoriasAsociadasAModeloDeRiesgo(idModRiesgo As Integer, idEmpresa As Integer) As DsCategoriaRiesgo Implements IaudDaoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT mc.idModeloCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria, cr.codigo FROM CategoriaRiesgo cr, ModeloCategoria mc WHERE cr.idEmpresa = @idEmpresa AND mc.idModRiesgo = @idModRiesgo AND cr.idCategoriaRiesgo = mc.idCategoriaRiesgo ORDER BY cr.idCategoriaRiesgo"

        Dim dsResultado As New DsCategoriaRiesgo
        Dim ds As New DataSet
        Dim arrParam(1) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@idModRiesgo", idModRiesgo)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblCategoriaRiesgo.Merge(ds.Tables(0))
        Return dsResultado
    End Function

    ''' <summary>
    ''' Looks up models by exact name within one company and returns every matching row, possibly
    ''' none.
    ''' </summary>
    Function ConsultarModeloRiesgoPorNombreModalidadAndIdEmpresa(nombreModalidad As String, idEmpresa As Integer) As DsModeloRiesgo Implements IaudDaoModeloRiesgo.ConsultarModeloRiesgoPorNombreModalidadAndIdEmpresa
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM ModRiesgo WHERE nombreModalidad = @nombreModalidad " &
            " AND idEmpresa = @idEmpresa "
        Dim dsResultado As New DsModeloRiesgo
        Dim ds As New DataSet
        Dim arrParam(1) As CmdParameter

        arrParam(0) = New CmdParameter("@nombreModalidad", nombreModalidad)
        arrParam(1) = New CmdParameter("@idEmpresa", idEmpresa)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblModRiesgo.Merge(ds.Tables(0))

        Return dsResultado
    End Function

    ''' <summary>
    ''' An empty codigo matches only rows that store an empty string. It does not match the NULL
    ''' that InsertarModeloRiesgo and ActualizarModeloRiesgo write for an empty code.
    ''' </summary>
    Function ConsultarModeloPoridEmpresaAndCodigo(idEmpresa As Integer, codigo As String) As DsModeloRiesgo Implements IaudDaoModeloRiesgo.ConsultarModeloPoridEmpresaAndCodigo
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String = "SELECT * FROM ModRiesgo WHERE idEmpresa = @idEmpresa " &
            " AND codigo = @codigo "
        Dim dsResultado As New DsModeloRiesgo
        Dim ds As New DataSet
        Dim arrParam(1) As CmdParameter

        arrParam(0) = New CmdParameter("@idEmpresa", idEmpresa)
        arrParam(1) = New CmdParameter("@codigo", codigo)
        db.ExecuteQuery(ds, sql, CommandType.Text, arrParam)
        dsResultado.TblModRiesgo.Merge(ds.Tables(0))

        Return dsResultado
    End Function

    ''' <summary>
    ''' Picks the write from the first row's id: a null id or an id of 0 or less inserts, and a
    ''' positive id updates. For example, id 0 goes to InsertarModeloRiesgo and returns the new
    ''' identity, while id 12 goes to ActualizarModeloRiesgo and returns 12.
    ''' </summary>
    Public Function GuardarModeloRiesgo(modeloRiesgo As DsModeloRiesgo, db As IDataBase) As Integer Implements IaudDaoModeloRiesgo.GuardarModeloRiesgo

        If Not modeloRiesgo.TblModRiesgo(0).IsidModRiesgoNull() Then
            If modeloRiesgo.TblModRiesgo(0).idModRiesgo > 0 Then
                Return Me.ActualizarModeloRiesgo(modeloRiesgo, db)
            Else
                Return Me.InsertarModeloRiesgo(modeloRiesgo, db)
            End If
        Else
            Return Me.InsertarModeloRiesgo(modeloRiesgo, db)
        End If


    End Function

    Private Function InsertarModeloRiesgo(modeloRiesgo As DsModeloRiesgo, db As IDataBase) As Integer
        ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch. The scalar is therefore the
        ' identity created by this insert in this scope, not one from a trigger or another
        ' session.
        Dim sql As String = "INSERT INTO ModRiesgo (" &
            "	nombreModalidad," &
            "	descripcionModalidad," &
            "	codigo, idEmpresa" &
            ") VALUES(" &
            "	@nombreModalidad," &
            "	@descripcionModalidad," &
            "	@codigo, @idEmpresa);" &
            " SELECT SCOPE_IDENTITY(); "
        Dim id As Integer
        Dim arrParam(3) As CmdParameter
        arrParam(0) = New CmdParameter("@idEmpresa", modeloRiesgo.TblModRiesgo(0).idEmpresa)
        arrParam(1) = New CmdParameter("@nombreModalidad", modeloRiesgo.TblModRiesgo(0).nombreModalidad)
        arrParam(2) = New CmdParameter("@descripcionModalidad", modeloRiesgo.TblModRiesgo(0).descripcionModalidad)
        ' An empty code is stored as NULL instead of an empty string, and ActualizarModeloRiesgo
        ' applies the same rule, so both paths store it the same way.
        If modeloRiesgo.TblModRiesgo(0).codigo = "" Then
            arrParam(3) = New CmdParameter("@codigo", DBNull.Value)
        Else
            arrParam(3) = New CmdParameter("@codigo", modeloRiesgo.TblModRiesgo(0).codigo)
        End If

        ' SCOPE_IDENTITY() returns a decimal, hence CInt. Writing the id back into row 0 lets a
        ' later GuardarModeloRiesgo on the same dataset take the update path.
        id = CInt(db.ExecuteScalar(sql, CommandType.Text, arrParam))
        modeloRiesgo.TblModRiesgo(0).idModRiesgo = id
        Return id
    End Function

    ''' <summary>
    ''' Overwrites every column, including idEmpresa, for the row matching idModRiesgo, and returns
    ''' that id unchanged. If no row matches, nothing is updated and the id is still returned.
    ''' </summary>
    Private Function ActualizarModeloRiesgo(modeloRiesgo As DsModeloRiesgo, db As IDataBase) As Integer
        Dim sql As String = "UPDATE ModRiesgo SET " &
            "nombreModalidad = @nombreModalidad, " &
            "descripcionModalidad = @descripcionModalidad, " &
            "codigo = @codigo, " &
            "idEmpresa = @idEmpresa " &
            "WHERE idModRiesgo = @idModRiesgo"
        Dim arrParam(4) As CmdParameter
        arrParam(0) = New CmdParameter("@idModRiesgo", modeloRiesgo.TblModRiesgo(0).idModRiesgo)
        arrParam(1) = New CmdParameter("@idEmpresa", modeloRiesgo.TblModRiesgo(0).idEmpresa)
        arrParam(2) = New CmdParameter("@nombreModalidad", modeloRiesgo.TblModRiesgo(0).nombreModalidad)
        arrParam(3) = New CmdParameter("@descripcionModalidad", modeloRiesgo.TblModRiesgo(0).descripcionModalidad)
        If modeloRiesgo.TblModRiesgo(0).codigo = "" Then
            arrParam(4) = New CmdParameter("@codigo", DBNull.Value)
        Else
            arrParam(4) = New CmdParameter("@codigo", modeloRiesgo.TblModRiesgo(0).codigo)
        End If
        db.ExecuteCommand(sql, CommandType.Text, arrParam)
        Return modeloRiesgo.TblModRiesgo(0).idModRiesgo
    End Function

End Class
End Namespace
