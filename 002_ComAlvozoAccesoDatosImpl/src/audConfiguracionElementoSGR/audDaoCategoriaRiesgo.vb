' Reads and writes risk categories in the CategoriaRiesgo table, their links to a model per
' company, fiscal year and planning module in modeloCategoria, and the company's modalities in
' ModRiesgo. Every method builds a parameterized SQL text, fills a CmdParameter array whose slots
' match the placeholders, and runs it through an IDataBase. Most methods fetch that IDataBase from
' LocalizadorAccesoDatos on each call, while GuardarCategoriaRiesgo, its two private helpers and
' EliminarCategoriaRiesgo use the instance the caller passes in. Queries fill an untyped DataSet
' and merge its first table into a new typed DsCategoriaRiesgo or DsModRiesgo. Writes store a
' modality of 0 and an empty code as NULL, and several reads use ISNULL to turn a NULL modality
' back into 0.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR

Namespace audConfiguracionElementoSGR


    ''' <summary>
    ''' Holds no fields, so every call is independent of earlier ones and shares nothing but the
    ''' database it reaches.
    ''' </summary>
    Public Class audDaoCategoriaRiesgo
        Implements IaudDaoCategoriaRiesgo

        'Agregar metodo para eliminar las Categorias de Riesgo en el Modelo
        Public Sub EliminarCategoriaRiesgoSeleccionada(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idModuloPlaneacion As Integer, Optional ByVal idCategoria As String = "") Implements IaudDaoCategoriaRiesgo.EliminarCategoriaRiesgoSeleccionada
            ' The database service is looked up on each call rather than kept in a field;
            ' DirectCast throws if the registered service is not an IDataBase.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String
            ' When @idCategoria is NULL, isnull yields the row's own idCategoriaRiesgo, so the
            ' last condition holds for every row whose idCategoriaRiesgo is not NULL. Example:
            ' idCategoria "" removes all links for the three keys, while "7" removes only the rows
            ' of category 7.
            sql = "DELETE FROM modeloCategoria " & _
                  "WHERE idempresa = @idEmpresa and annoFiscal=@annofiscal and  idModuloPlaneacion=@idModuloPlaneacion " & _
                  "and idCategoriaRiesgo=isnull(@idCategoria,idCategoriaRiesgo) "

            ' A VB array declared with upper bound 3 has four slots, 0 to 3, one for each
            ' placeholder in the statement.
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", annoFiscal)
            params(2) = New CmdParameter("@idModuloPlaneacion", idModuloPlaneacion)
            ' The empty-string default means "no category filter" and is sent as DBNull so that
            ' the isnull in the SQL falls back to the column value.
            If idCategoria = "" Then
                params(3) = New CmdParameter("@idCategoria", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idCategoria", idCategoria)
            End If
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        'Agregar metodo para insertar Categorias de Riesgo 
        Public Function InsertarCategoria(ByVal Categoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow) As Integer Implements IaudDaoCategoriaRiesgo.InsertarCategoria
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim sql As String
            ' The batch inserts the row and then selects SCOPE_IDENTITY(), the identity created by
            ' this insert in the current scope, so a single ExecuteScalar round trip returns the
            ' new idModeloCategoria.
            sql = "INSERT INTO modeloCategoria (" & _
                  "	idModRiesgo, " & _
                  "idCategoriaRiesgo, " & _
                  "annoFiscal, " & _
                  "idEmpresa, " & _
                  "idModuloPlaneacion" & _
                  ") " & _
                  "VALUES(" & _
                  "	@idModRiesgo, " & _
                  "@idCategoriaRiesgo, " & _
                  "@annoFiscal, " & _
                  "@idEmpresa, " & _
                  "@idModuloPlaneacion" & _
                  "); SELECT SCOPE_IDENTITY(); "

            ' Five slots, indices 0 to 4, fed straight from the row's columns with no NULL
            ' mapping.
            Dim params(4) As CmdParameter
            params(0) = New CmdParameter("@idModRiesgo", Categoria.idModRiesgo)
            params(1) = New CmdParameter("@idCategoriaRiesgo", Categoria.idCategoriaRiesgo)
            params(2) = New CmdParameter("@annoFiscal", Categoria.annoFiscal)
            params(3) = New CmdParameter("@idEmpresa", Categoria.idEmpresa)
            params(4) = New CmdParameter("@idModuloPlaneacion", Categoria.idModuloPlaneacion)

            ' SCOPE_IDENTITY returns a numeric value, so CInt converts it to Integer.
            Dim idModeloCategoria As Integer = _
            CInt(db.ExecuteScalar(sql, CommandType.Text, params))

            ' Writes the new key back into the caller's row, so the row carries its id without
            ' another read.
            Categoria.idModeloCategoria = idModeloCategoria

            Return idModeloCategoria
        End Function

        ''' <summary>
        ''' Lists every category of the company with a flag showing whether it is linked to the
        ''' model for the given fiscal year and planning module.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(ByVal idEmpresa As Integer, ByVal annofiscal As Integer, ByVal moduloplaneacion As Integer) As Com.Alvozo.LogicaNegocio.DsCategoriaRiesgo Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim sql As String
            ' The LEFT JOIN keeps every category of the company whether linked or not;
            ' seleccionado is the linked category id when a modeloCategoria row matches on
            ' category, modality, fiscal year and module, and 0 otherwise. Example: category 7
            ' with such a link gives seleccionado 7, and category 8 without one gives 0. If
            ' several link rows match, the category appears once per match; nombreModalidad is
            ' NULL for a category without a modality.
            sql = " SELECT " & _
                                "cr.idCategoriaRiesgo, " & _
                                "cr.descripcionCategoria," & _
                                "cr.idModRiesgo," & _
                                "isnull(mc.idcategoriaRiesgo,0) as seleccionado," & _
                                "m.nombreModalidad " & _
                             "FROM " & _
                                "CategoriaRiesgo cr " & _
                             "LEFT JOIN ModeloCategoria mc " & _
                             "ON mc.idCategoriaRiesgo=cr.idCategoriaRiesgo and mc.idModRiesgo=cr.idModRiesgo and mc.annofiscal=@annofiscal and mc.idmoduloplaneacion=@moduloPlaneacion " & _
                             "LEFT JOIN ModRiesgo m on cr.idModriesgo=m.idModRiesgo " & _
                            "WHERE cr.idEmpresa = @idEmpresa " & _
                             "ORDER BY " & _
                                "cr.idCategoriaRiesgo"

            ' A new typed DataSet is built on each call, so every result is independent of earlier
            ' ones.
            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(2) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@annoFiscal", annofiscal)
            params(2) = New CmdParameter("@moduloPlaneacion", moduloplaneacion)

            ' ExecuteQuery fills the untyped DSN; its first table is then merged into the typed
            ' TblCategoriaRiesgo, which matches columns by name, so callers get typed rows.
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        ''' <summary>
        ''' Chooses between insert and update from row 0 only, using the caller's IDataBase; rows
        ''' after index 0 are ignored, and an empty table makes the index access throw before any
        ''' SQL runs. Both paths return a category id.
        ''' </summary>
        Public Function GuardarCategoriaRiesgo(ByVal categoriaRiesgo As Com.Alvozo.LogicaNegocio.DsCategoriaRiesgo, _
                                               ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoCategoriaRiesgo.GuardarCategoriaRiesgo
            If Not categoriaRiesgo.TblCategoriaRiesgo(0).IsidCategoriaRiesgoNull = True Then
                ' Example: idCategoriaRiesgo 15 updates record 15 and returns 15; 0, a negative
                ' value or NULL inserts and returns the new identity.
                If categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo > 0 Then
                    Return ActualizarCategoriaRiesgo(categoriaRiesgo, db)
                Else
                    Return InsertarCategoriaRiesgo(categoriaRiesgo, db)
                End If
            Else
                Return InsertarCategoriaRiesgo(categoriaRiesgo, db)
            End If
        End Function

        ''' <summary>
        ''' Inserts row 0 as a new CategoriaRiesgo and writes the generated identity back into that
        ''' row.
        ''' </summary>
        Private Function InsertarCategoriaRiesgo(ByVal categoriaRiesgo As Com.Alvozo.LogicaNegocio.DsCategoriaRiesgo, _
                                                 ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Integer
            Dim idCategoriaRiesgo As Integer

            Dim sql As String
            sql = "INSERT INTO CategoriaRiesgo (" & _
                  "	idEmpresa," & _
                  "	idModRiesgo," & _
                  "	descripcionCategoria," & _
                  "	detalleCategoria," & _
                  "	codigo, idUsuario, " & _
                  "provision, saldoProvision" & _
                  ") " & _
                  "VALUES(" & _
                  "	@idEmpresa," & _
                  "	@idModRiesgo," & _
                  "	@descripcionCategoria," & _
                  "	@detalleCategoria," & _
                  "	@codigo, @idUsuario, " & _
                  "@provision, @saldoProvision" & _
                  "); SELECT SCOPE_IDENTITY();"

            ' Eight slots, indices 0 to 7, one for each value in the VALUES list.
            Dim params(7) As  _
                Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@idEmpresa", categoriaRiesgo.TblCategoriaRiesgo(0).idEmpresa)

            ' A modality of 0 is stored as NULL, which the reads using ISNULL(c.idModRiesgo,0)
            ' turn back into 0.
            If categoriaRiesgo.TblCategoriaRiesgo(0).idModRiesgo = 0 Then
                params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@idModRiesgo", DBNull.Value)
            Else
                params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@idModRiesgo", categoriaRiesgo.TblCategoriaRiesgo(0).idModRiesgo)
            End If

            params(2) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@descripcionCategoria", categoriaRiesgo.TblCategoriaRiesgo(0).descripcionCategoria)

            params(3) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@detalleCategoria", categoriaRiesgo.TblCategoriaRiesgo(0).detalleCategoria)

            ' An empty code is stored as NULL rather than ''; a lookup by code with = then cannot
            ' find such a row, because NULL never compares equal.
            If categoriaRiesgo.TblCategoriaRiesgo(0).codigo = "" Then
                params(4) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@codigo", DBNull.Value)
            Else
                params(4) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@codigo", categoriaRiesgo.TblCategoriaRiesgo(0).codigo)
            End If

            params(5) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@idUsuario", categoriaRiesgo.TblCategoriaRiesgo(0).idUsuario)
            ' provision and saldoProvision are written as they stand in the row, with no NULL
            ' mapping.
            params(6) = New Com.Alvozo.AccesoDatos.CmdParameter("@provision", categoriaRiesgo.TblCategoriaRiesgo(0).provision)
            params(7) = New Com.Alvozo.AccesoDatos.CmdParameter("@saldoProvision", categoriaRiesgo.TblCategoriaRiesgo(0).saldoProvision)

            ' Same insert-then-SCOPE_IDENTITY batch as InsertarCategoria; CInt turns the numeric
            ' identity into Integer.
            idCategoriaRiesgo = CInt(db.ExecuteScalar(sql, _
                                          CommandType.Text, _
                                          params))

            ' Storing the new key in row 0 makes a later GuardarCategoriaRiesgo on the same
            ' DataSet take the update branch.
            categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo = idCategoriaRiesgo

            Return idCategoriaRiesgo
        End Function

        ''' <summary>
        ''' Overwrites every editable column of the record identified by row 0's idCategoriaRiesgo,
        ''' applying the same 0-to-NULL modality and ''-to-NULL code mapping as the insert so that
        ''' stored values stay consistent.
        ''' </summary>
        Private Function ActualizarCategoriaRiesgo(ByVal categoriaRiesgo As Com.Alvozo.LogicaNegocio.DsCategoriaRiesgo, _
                                                   ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Integer
            Dim sql As String
            sql = "UPDATE CategoriaRiesgo SET " & _
                  "idEmpresa = @idEmpresa, " & _
                  "idModRiesgo = @idModRiesgo, " & _
                  "descripcionCategoria = @descripcionCategoria, " & _
                  "detalleCategoria = @detalleCategoria, " & _
                  "codigo = @codigo, idUsuario = @idUsuario, " & _
                  "provision = @provision, saldoProvision = @saldoProvision " & _
                  "WHERE idCategoriaRiesgo = @idCategoriaRiesgo"

            ' Nine slots: the key in slot 0, then the eight column values in the order of the SET
            ' list.
            Dim params(8) As  _
                Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@idCategoriaRiesgo", categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo)

            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@idEmpresa", categoriaRiesgo.TblCategoriaRiesgo(0).idEmpresa)

            If categoriaRiesgo.TblCategoriaRiesgo(0).idModRiesgo = 0 Then
                params(2) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@idModRiesgo", DBNull.Value)
            Else
                params(2) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@idModRiesgo", categoriaRiesgo.TblCategoriaRiesgo(0).idModRiesgo)
            End If

            params(3) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@descripcionCategoria", categoriaRiesgo.TblCategoriaRiesgo(0).descripcionCategoria)

            params(4) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@detalleCategoria", categoriaRiesgo.TblCategoriaRiesgo(0).detalleCategoria)

            If categoriaRiesgo.TblCategoriaRiesgo(0).codigo = "" Then
                params(5) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@codigo", DBNull.Value)
            Else
                params(5) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                    "@codigo", categoriaRiesgo.TblCategoriaRiesgo(0).codigo)
            End If

            params(6) = New Com.Alvozo.AccesoDatos.CmdParameter( _
                "@idUsuario", categoriaRiesgo.TblCategoriaRiesgo(0).idUsuario)
            params(7) = New Com.Alvozo.AccesoDatos.CmdParameter("@provision", categoriaRiesgo.TblCategoriaRiesgo(0).provision)
            params(8) = New Com.Alvozo.AccesoDatos.CmdParameter("@saldoProvision", categoriaRiesgo.TblCategoriaRiesgo(0).saldoProvision)

            ' ExecuteCommand is used because nothing comes back; if no record has that id, nothing
            ' changes and the id is still returned.
            db.ExecuteCommand(sql, _
                              CommandType.Text, _
                              params)

            ' Returning the id it updated lets GuardarCategoriaRiesgo yield a category id on both
            ' paths.
            Return categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo
        End Function

        ''' <summary> 
        ''' Retorna un objeto Dataset denominado: 
        ''' 
        ''' TblCategoriaRiesgo que contiene los siguientes campos: 
        ''' 
        '''     * idCategoriaRiesgo    * idModRiesgo 
        ''' * idEmpresa 
        '''     * descripcionCategoria    * detalleCategoria 
        '''     * nombreModalidad 
        ''' * codigo 
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador del elemento CategoriaRiesgo 
        ''' que se desea consultar.</param>
        ''' <returns>Retorna un objeto Dataset con una coincidencia sobre 
        ''' la tabla CategoriaRiesgo (existe únicamente una coincidencia por 
        ''' cada Dataset)</returns> 
        Public Function ConsultarCategoriaRiesgoPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsCategoriaRiesgo _
                    Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridCategoriaRiesgo

            ' Reads one category by its key with the modality name, code and provision columns.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            ' The LEFT OUTER JOIN keeps a category without a modality; ISNULL turns its NULL
            ' idModRiesgo into 0 and its missing nombreModalidad into '', so these two columns
            ' reach the typed row without NULLs. An unknown id yields an empty table rather than
            ' an error.
            Dim sql As String = _
                "SELECT" & _
                " c.idCategoriaRiesgo ," & _
                 "ISNULL(c.idModRiesgo,0) AS " & _
                " idModRiesgo," & _
                " c.idEmpresa," & _
                " c.descripcionCategoria," & _
                "c.detalleCategoria," & _
                 " ISNULL(m.nombreModalidad,'') AS " & _
                " nombreModalidad," & _
                " c.codigo, c.provision, c.saldoProvision" & _
                " FROM" & _
                " CategoriaRiesgo c LEFT OUTER JOIN ModRiesgo m " & _
                "   ON m.idModRiesgo = c.idModRiesgo" & _
                " WHERE" & _
                " c.idCategoriaRiesgo = @idCategoriaRiesgo"

            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(0) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", idCategoriaRiesgo)
            ' The result is merged into a fresh typed DataSet in the same way as the other reads,
            ' so row 0 exists only when the id was found.
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        ''' <summary> 
        ''' Retorna un objeto Dataset denominado: 
        ''' TblCategoriaRiesgo que contiene los siguientes campos: 
        '''     * idCategoriaRiesgo    * idModRiesgo 
        ''' * idEmpresa 
        '''     * descripcionCategoria    * detalleCategoria 
        '''     * nombreModalidad 
        ''' * codigo 
        ''' </summary>
        ''' <param name="idModRiesgo">Identificador del elemento ModRiesgo 
        ''' que se desea consultar [SON MULTIPLE].</param>
        ''' <param name="idEmpresa">Identificador del elemento Empresa 
        ''' que se desea consultar [SON MULTIPLE].</param>
        ''' <returns>Retorna un objeto Dataset con una o más coincidencias 
        ''' sobre la tabla CategoriaRiesgo. Cada fila de la tabla CategoriaRiesgo 
        ''' se representa como un elemento DsCategoriaRiesgo.TblCategoriaRiesgoRow
        ''' en la colección retornada.</returns> 

        Public Function ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo _
            Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa

            ' Reads the categories of one company that have the given modality.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
          LocalizadorAccesoDatos.DataBase), IDataBase)

            ' The comma join with c.idModRiesgo = m.idModRiesgo acts as an inner join, so a
            ' category appears only when its modality exists in ModRiesgo, and a category stored
            ' with a NULL modality never matches @idModRiesgo. No ISNULL is applied here, and
            ' provision and saldoProvision are not selected.
            Dim sql As String = _
                "SELECT" & _
                " c.idCategoriaRiesgo ," & _
                 "c.idModRiesgo AS " & _
                " idModRiesgo," & _
                " c.idEmpresa," & _
                " c.descripcionCategoria," & _
                " c.detalleCategoria," & _
                 " m.nombreModalidad AS " & _
                " nombreModalidad," & _
                " c.codigo" & _
                " FROM" & _
                " CategoriaRiesgo c, ModRiesgo m" & _
                " WHERE" & _
                " c.idModRiesgo = @idModRiesgo and c.idModRiesgo = m.idModRiesgo and c.idEmpresa = @idEmpresa "

            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(1) As  _
              Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
              "@idModRiesgo", idModRiesgo)

            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function


        ''' <summary> 
        ''' Retorna un objeto Dataset denominado: 
        ''' TblCategoriaRiesgo que contiene los siguientes campos: 
        '''     * idCategoriaRiesgo    * idModRiesgo 
        ''' * idEmpresa 
        '''     * descripcionCategoria    * detalleCategoria 
        '''     * nombreModalidad 
        ''' * codigo 
        ''' </summary>
        ''' <param name="idModRiesgo">Identificador del elemento ModRiesgo 
        ''' que se desea consultar [SON MULTIPLE].</param>
        ''' <param name="descripcionCategoria">Identificador de la 
        ''' CategoriaRiesgo que se desea consultar [SON MULTIPLE].</param>
        ''' <param name="idEmpresa">Identificador de la Empresa 
        ''' que se desea consultar [SON MULTIPLE].</param>
        ''' <returns>Retorna un objeto Dataset con una o más coincidencias 
        ''' sobre la tabla CategoriaRiesgo. Cada fila de la tabla CategoriaRiesgo 
        ''' se representa como un elemento DsCategoriaRiesgo.TblCategoriaRiesgoRow
        ''' en la colección retornada.</returns> 
        Public Function ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(ByVal idModRiesgo As Integer, _
                                                ByVal descripcionCategoria As String, _
                                                ByVal idEmpresa As Integer) As DsCategoriaRiesgo _
                    Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa
            ' Looks up categories of one company by exact modality and description.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            ' SELECT * returns every column of CategoriaRiesgo. The match is exact on both the
            ' modality and the description; a modality of 0 is stored as NULL and matches NULL.
            Dim sql As String = _
                "SELECT * FROM CategoriaRiesgo " & _
                "WHERE (idModRiesgo = @idModRiesgo OR (idModRiesgo IS NULL AND @idModRiesgo IS NULL)) " & _
                "AND descripcionCategoria = @descripcionCategoria " & _
                " AND idEmpresa = @idEmpresa "

            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(2) As Com.Alvozo.AccesoDatos.CmdParameter
            ' Example: idModRiesgo 0 with description "Fraude" finds a category that
            ' GuardarCategoriaRiesgo saved with modality 0 and that description; any other
            ' modality value is compared by equality only.
            If idModRiesgo = 0 Then
                params(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idModRiesgo", DBNull.Value)
            Else
                params(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idModRiesgo", idModRiesgo)
            End If
            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@descripcionCategoria", descripcionCategoria)
            params(2) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)
            ' As in the other reads, an empty table means no match.
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function


        ''' <summary> 
        ''' Retorna un objeto Dataset denominado: 
        ''' TblCategoriaRiesgo que contiene los siguientes campos: 
        '''     * idCategoriaRiesgo    * idModRiesgo 
        ''' * idEmpresa 
        '''     * descripcionCategoria    * detalleCategoria 
        '''     * nombreModalidad 
        ''' * codigo 
        ''' * nombreEmpresa 
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la Empresa 
        ''' que se desea consultar.</param>
        ''' <returns>Retorna un objeto Dataset con una o más coincidencias 
        ''' sobre la tabla CategoriaRiesgo.</returns> 
        Public Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo _
                    Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridEmpresa

            ' Reads all categories of one company, each with its modality and company name.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            ' Same columns as the read by id plus nombreEmpresa; the inner JOIN to Empresa drops a
            ' category whose idEmpresa has no Empresa row, while the LEFT JOIN to ModRiesgo keeps
            ' categories without a modality. With no ORDER BY, row order is whatever the server
            ' returns.
            Dim sql As String = _
                "SELECT" & _
                " c.idCategoriaRiesgo ," & _
                 "ISNULL(c.idModRiesgo,0) AS " & _
                " idModRiesgo," & _
                " c.idEmpresa," & _
                " c.descripcionCategoria," & _
                "c.detalleCategoria," & _
                 " ISNULL(m.nombreModalidad,'') AS " & _
                " nombreModalidad," & _
                " c.codigo, e.nombreEmpresa" & _
                " FROM" & _
                " CategoriaRiesgo c LEFT OUTER JOIN ModRiesgo m " & _
                "   ON m.idModRiesgo = c.idModRiesgo" & _
                " JOIN Empresa e" & _
                "    ON e.idEmpresa = c.idEmpresa" & _
                " WHERE" & _
                " c.idEmpresa = @idEmpresa"

            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(0) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        ''' <summary>
        ''' Deletes one category by key through the caller's IDataBase; the statement names only
        ''' CategoriaRiesgo.
        ''' </summary>
        Public Sub EliminarCategoriaRiesgo(ByVal id As Integer, _
                                           ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoCategoriaRiesgo.EliminarCategoriaRiesgo
            Dim sql As String
            ' An id with no matching record deletes nothing and raises no error from the SQL
            ' itself.
            sql = "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo = @idCategoriaRiesgo"

            Dim params(0) As  _
            Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", id)

            db.ExecuteCommand(sql, _
                              CommandType.Text, _
                              params)

        End Sub


        ''' <summary>
        ''' Returns how many EstudioCategoria rows reference the category.
        ''' </summary>
        Public Function ContarCategoriaRiesgoEnEstudioCategoria(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoCategoriaRiesgo.ContarCategoriaRiesgoEnEstudioCategoria
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
         LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim sql As String

            ' COUNT(*) always yields exactly one row, so the result is 0, not NULL, when no row
            ' references the id.
            sql = "SELECT COUNT(*) FROM EstudioCategoria WHERE " & _
            "idCategoriaRiesgo = @idCategoriaRiesgo"

            Dim params(0) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", id)

            Return CInt(db.ExecuteScalar(sql, _
                                               CommandType.Text, _
                                               params))
        End Function

        ''' <summary>
        ''' Returns how many RiesgoAmenaza rows reference the category, in the same way as the
        ''' EstudioCategoria count.
        ''' </summary>
        Public Function ContarCategoriaRiesgoEnRiesgoAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoCategoriaRiesgo.ContarCategoriaRiesgoEnRiesgoAmenaza
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
         LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim sql As String

            sql = "SELECT COUNT(*) FROM RiesgoAmenaza WHERE idCategoriaRiesgo = @idCategoriaRiesgo"

            Dim params(0) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", id)

            Return CInt(db.ExecuteScalar(sql, _
                                               CommandType.Text, _
                                               params))
        End Function

        ''' <summary> 
        ''' Retorna un objeto Dataset denominado: 
        ''' TblCategoriaRiesgo que contiene los siguientes campos: 
        '''     * idCategoriaRiesgo    * idModRiesgo 
        ''' * idEmpresa 
        '''     * descripcionCategoria    * detalleCategoria 
        '''     * nombreModalidad 
        ''' * codigo 
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la Empresa 
        ''' que se desea consultar [SON MULTIPLE].</param>
        ''' <param name="descripcionCategoria">Identificador de la 
        ''' CategoriaRiesgo que se desea consultar [SON MULTIPLE].</param>
        ''' <returns>Retorna un objeto Dataset con una o más coincidencias 
        ''' sobre la tabla CategoriaRiesgo. Cada fila de la tabla CategoriaRiesgo 
        ''' se representa como un elemento DsCategoriaRiesgo.TblCategoriaRiesgoRow
        ''' en la colección retornada.</returns> 
        Public Function ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(ByVal idEmpresa As Integer, _
                                                ByVal descripcionCategoria As String) As DsCategoriaRiesgo _
                    Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaPoridEmpresaAnddescripcionCategoria
            ' Searches the categories of one company whose description contains the given text.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)

            ' Unlike the exact-description lookup, this uses LIKE, and every column of
            ' CategoriaRiesgo comes back through SELECT *.
            Dim sql As String = _
                "SELECT * FROM CategoriaRiesgo " & _
                "WHERE idEmpresa = @idEmpresa " & _
                " AND descripcionCategoria like @descripcionCategoria "

            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(1) As  _
              Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)
            ' Wrapping the text in % makes a substring search: "agua" matches "Riesgo de agua
            ' potable". Any % or _ in the input also acts as a LIKE wildcard, and an empty
            ' description becomes '%%', which matches every non-NULL description of the company.
            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@descripcionCategoria", "%" & descripcionCategoria & "%")
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        'Agregado idEmpresa
        ''' <summary>
        ''' Retorna un objeto Dataset denominado:
        ''' TblCategoriaRiesgo que contiene los siguientes campos:
        ''' 	* idCategoriaRiesgo
        ''' 	* idModRiesgo
        ''' 	* idEmpresa
        ''' 	* descripcionCategoria
        ''' 	* detalleCategoria
        ''' 	* nombreModalidad
        ''' 	* codigo
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador del elemento CategoriaRiesgo
        ''' que se desea consultar.</param>
        ''' <returns>Retorna un objeto Dataset con una coincidencia sobre
        ''' la tabla CategoriaRiesgo (existe únicamente una coincidencia por
        ''' cada Dataset)</returns>
        Public Function ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(ByVal idCategoriaRiesgo As Integer, _
                                                                                    ByVal idEmpresa As Integer) Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa
            ' Reads one category by key, limited to the given company.
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
         LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim sql As String

            ' Like the read by id alone, but also requires the record to belong to idEmpresa, so
            ' an id from another company yields an empty table; provision columns are not
            ' selected.
            sql = "SELECT" & _
                  " c.idCategoriaRiesgo" & _
                  " ,ISNULL(c.idModRiesgo,0) AS " & _
                  " idModRiesgo" & _
                  ", c.idEmpresa" & _
                  ", c.descripcionCategoria" & _
                  ", c.detalleCategoria" & _
                  ", ISNULL(m.nombreModalidad,'') AS " & _
                  " nombreModalidad" & _
                  ", c.codigo" & _
                  " FROM" & _
                  " CategoriaRiesgo c" & _
                  " LEFT OUTER JOIN ModRiesgo m" & _
                  " ON m.idModRiesgo = c.idModRiesgo" & _
                  " WHERE" & _
                  " c.idCategoriaRiesgo = @idCategoriaRiesgo and c.idEmpresa = @idEmpresa "
            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(1) As Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", idCategoriaRiesgo)

            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)

            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS

        End Function

        ''' <summary>
        ''' Reads every modality of one company.
        ''' </summary>
        Public Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo Implements IaudDaoCategoriaRiesgo.ConsultarModRiesgos
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
         LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String
            ' Every ModRiesgo column is loaded, then merged into the typed TblModRiesgo of a new
            ' DsModRiesgo.
            sql = "SELECT * FROM ModRiesgo WHERE idEmpresa = @idEmpresa"

            Dim DS As DsModRiesgo = New DsModRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(0) As  _
              Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
           "@idEmpresa", idEmpresa)

            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblModRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        ''' <summary>
        ''' Looks up categories of one company by exact code.
        ''' </summary>
        Public Function ConsultarCategoriaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, _
                                                                ByVal codigo As String) As DsCategoriaRiesgo Implements IaudDaoCategoriaRiesgo.ConsultarCategoriaPoridEmpresaAndCodigo
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
         LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String
            ' The match is exact; because inserts store an empty code as NULL, passing "" does not
            ' find those records.
            sql = "SELECT * FROM CategoriaRiesgo " & _
                      "WHERE idEmpresa = @idEmpresa " & _
                      " AND codigo = @codigo "
            Dim DS As DsCategoriaRiesgo = New DsCategoriaRiesgo
            Dim DSN As DataSet = New DataSet
            Dim params(1) As  _
              Com.Alvozo.AccesoDatos.CmdParameter

            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idEmpresa", idEmpresa)
            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@codigo", codigo)
            db.ExecuteQuery(DSN, sql, CommandType.Text, params)
            DS.TblCategoriaRiesgo.Merge(DSN.Tables(0))
            Return DS
        End Function

        ''' <summary>
        ''' Changes only the idUsuario of one category and leaves every other column as it is.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeCategoria(ByVal id As Integer, _
                                                               ByVal idUsuario As Integer) Implements IaudDaoCategoriaRiesgo.ActualizarUsuarioParaEliminacionDeCategoria
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String
            ' An unknown id updates nothing; the statement has no condition on idEmpresa.
            sql = "UPDATE CategoriaRiesgo SET idUsuario = @idUsuario WHERE idCategoriaRiesgo = @idCategoriaRiesgo"
            Dim params(1) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", id)
            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idUsuario", idUsuario)
            db.ExecuteCommand(sql, _
                              CommandType.Text, _
                              params)
        End Sub

        ''' <summary>
        ''' Sets only saldoProvision of one category to the given Decimal; provision and the other
        ''' columns are left unchanged.
        ''' </summary>
        Public Sub ActualizarSaldoProvisionDeCategoria(ByVal idCategoriaRiesgo As Integer, _
                                                       ByVal saldoProvision As Decimal) Implements IaudDaoCategoriaRiesgo.ActualizarSaldoProvisionDeCategoria
            Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio( _
            LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String
            ' Through ExecuteCommand nothing is returned, so an unknown id updates no row and the
            ' caller is not told.
            sql = "UPDATE CategoriaRiesgo SET saldoProvision = @saldoProvision WHERE idCategoriaRiesgo = @idCategoriaRiesgo"
            Dim params(1) As  _
            Com.Alvozo.AccesoDatos.CmdParameter
            params(0) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@idCategoriaRiesgo", idCategoriaRiesgo)
            params(1) = New Com.Alvozo.AccesoDatos.CmdParameter( _
            "@saldoProvision", saldoProvision)
            db.ExecuteCommand(sql, _
                              CommandType.Text, _
                              params)
        End Sub

    End Class
End Namespace
