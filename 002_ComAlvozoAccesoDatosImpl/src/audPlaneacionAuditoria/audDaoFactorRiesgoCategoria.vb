' Reads and writes the weights that link risk factors to model categories, in two tables:
' FactorRiesgoCategoria, scoped by sector, fiscal year and auditing company, and
' FactorRiesgoCategoriaInternas, scoped by audit type, fiscal year and company. Each method builds
' SQL text with named placeholders, fills a CmdParameter array with the values, and runs it
' through an IDataBase with ExecuteCommand, ExecuteScalar or ExecuteQuery. The three
' write-or-count methods for the Internas table take the IDataBase from the caller. Every other
' method gets its own from LocalizadorAccesoDatos on each call. The existence counts filter on the
' same key columns as the matching UPDATE, so a count of zero means the update would change
' nothing. List queries merge their first result table into a typed dataset's
' TblFactorRiesgoCategoria.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria
''' <summary>
''' Stateless implementation of IaudDaoFactorRiesgoCategoria; no fields are held between calls, so
''' all scope comes in through parameters.
''' </summary>
Public Class audDaoFactorRiesgoCategoria
    Implements IaudDaoFactorRiesgoCategoria

    ''' <summary>
    ''' Changes only pesoCategoriaFactor on rows matching model category, factor, audit type,
    ''' company and fiscal year from the row plus the two arguments. It returns the row's
    ''' idFactorRiesgo rather than an affected-row count, so the return value does not show whether
    ''' any row matched.
    ''' </summary>
    Public Function ActualizarRelacionFactorRiesgoCategoriaInternas(ByVal asignacionPesos As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.ActualizarRelacionFactorRiesgoCategoriaInternas
        Dim query As String = "UPDATE FactorRiesgoCategoriaInternas " +
                                "SET " +
                                "pesoCategoriaFactor = @pesoCategoriaFactor " +
                                "WHERE idModeloCategoria = @idModeloCategoria " +
                                "AND idFactorRiesgo = @idFactorRiesgo AND idTipoAuditoria= @idTipoAuditoria AND idEmpresa=@idEmpresa AND annofiscal= @annofiscal "

        Dim params(5) As CmdParameter
        params(0) = New CmdParameter("@idModeloCategoria", asignacionPesos.idModeloCategoria)
        params(1) = New CmdParameter("@idFactorRiesgo", asignacionPesos.idFactorRiesgo)

        ' A null weight in the typed row is written as 0, not as a database NULL, so the column
        ' always receives a number.
        If asignacionPesos.IspesoCategoriaFactorNull Then
            params(2) = New CmdParameter("@pesoCategoriaFactor", 0)
        Else
            params(2) = New CmdParameter("@pesoCategoriaFactor", asignacionPesos.pesoCategoriaFactor)
        End If
        params(3) = New CmdParameter("@idTipoAuditoria", asignacionPesos.idTipoAuditoria)
        params(4) = New CmdParameter("@annoFiscal", annoFiscal)
        params(5) = New CmdParameter("@idEmpresa", idEmpresa)

        ' The result of ExecuteCommand is not read; whatever it reports about affected rows is
        ' discarded.
        db.ExecuteCommand(query, CommandType.Text, params)

        Return asignacionPesos.idFactorRiesgo

    End Function

    ''' <summary>
    ''' Inserts one Internas row and returns the identity value that SCOPE_IDENTITY() reports for
    ''' that insert. That is the new row's key, not the factor id the local variable's name
    ''' suggests.
    ''' </summary>
    Public Function GuardarRelacionFactorRiesgoCategoriaInternas(ByVal asignacionPesos As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.GuardarRelacionFactorRiesgoCategoriaInternas
        Dim idFactorRiesgo As Integer
        Dim query As String = "INSERT INTO FactorRiesgoCategoriaInternas " +
                            "(" +
                                "	idModeloCategoria," +
                                "	idFactorRiesgo, " +
                                "pesoCategoriaFactor, " + "idTipoAuditoria,idempresa,annoFiscal" +
                            ") " +
                            "VALUES" +
                            "(" +
                                "	@idModeloCategoria," +
                                "	@idFactorRiesgo, " +
                                "@pesoCategoriaFactor, " + "@idTipoAuditoria,@idEmpresa,@annoFiscal" +
                            "); " +
                            "SELECT SCOPE_IDENTITY(); "


        Dim params(5) As CmdParameter
        params(0) = New CmdParameter("@idModeloCategoria", asignacionPesos.idModeloCategoria)
        params(1) = New CmdParameter("@idFactorRiesgo", asignacionPesos.idFactorRiesgo)
        ' Same null-to-zero rule as the update, so inserted and updated rows treat a missing
        ' weight alike.
        If asignacionPesos.IspesoCategoriaFactorNull Then
            params(2) = New CmdParameter("@pesoCategoriaFactor", 0)
        Else
            params(2) = New CmdParameter("@pesoCategoriaFactor", asignacionPesos.pesoCategoriaFactor)
        End If
        params(3) = New CmdParameter("@idTipoAuditoria", asignacionPesos.idTipoAuditoria)
        params(4) = New CmdParameter("@annoFiscal", annoFiscal)
        params(5) = New CmdParameter("@idEmpresa", idEmpresaAuditora)
        ' ExecuteScalar returns the first column of the first result, here the SCOPE_IDENTITY()
        ' value from the second statement; CInt converts it to Integer.
        idFactorRiesgo = CInt(db.ExecuteScalar(query, CommandType.Text, params))
        Return idFactorRiesgo


    End Function

    ''' <summary>
    ''' Counts Internas rows with the same five key values used by the update's WHERE clause. Zero
    ''' means no such row exists; a value above one means the key is repeated in the table.
    ''' </summary>
    Public Function ConsultarExistenciaRelacionFactorRiesgoCategoriaInternas(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idTipoAuditoria As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.ConsultarExistenciaRelacionFactorRiesgoCategoriaInternas

        ' Every filter is an exact match here; unlike the list queries, 0 is not treated as a
        ' wildcard.
        Dim query As String = "SELECT COUNT(*) FROM FactorRiesgoCategoriaInternas WHERE idModeloCategoria = @idModeloCategoria AND idFactorRiesgo = @idFactorRiesgo AND idTipoAuditoria = @idTipoAuditoria AND idEmpresa=@idEmpresa AND annofiscal= @annofiscal  "

        Dim params As CmdParameter() = New CmdParameter(4) {
                                                New CmdParameter("@idModeloCategoria", idModeloCategoria),
                                                New CmdParameter("@idFactorRiesgo", idFactorRiesgo),
                                           New CmdParameter("@idTipoAuditoria", idTipoAuditoria),
                                                 New CmdParameter("@annoFiscal", annoFiscal),
                                          New CmdParameter("@idEmpresa", idEmpresaAuditora)
                                                     }

        Return CInt(db.ExecuteScalar(query, CommandType.Text, params))


    End Function

    ''' <summary>
    ''' Returns every Internas row for a company and fiscal year, optionally narrowed by model
    ''' category, factor and audit type. For each of those three, 0 means no filter.
    ''' </summary>
    Public Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer,
                                                                  ByVal idTipoAuditoria As Integer, ByVal annofiscal As Integer, ByVal empresa As Integer) As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoriaProceso Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria

        ' Obtained from the locator rather than passed in, so this read does not use an IDataBase
        ' supplied by the caller.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' isnull(@p, column) compares a column with itself when the parameter is NULL, which turns
        ' that condition off for rows whose column is not NULL.
        Dim query As String = "SELECT * FROM FactorRiesgoCategoriaInternas " +
                           "WHERE idModeloCategoria = isnull(@idModeloCategoria,idModeloCategoria) " +
                                                "AND idFactorRiesgo = isnull(@idFactorRiesgo,idFactorRiesgo) " +
                                                "AND idTipoAuditoria = isnull(@idTipoAuditoria,idTipoAuditoria) " +
                                                   "AND idEmpresa=@idEmpresa " +
                           "AND annoFiscal=@annofiscal"

        Dim result As New LogicaNegocio.DsFactorRiesgoCategoriaProceso

        Dim dt As New DataSet

        Dim params(4) As CmdParameter

        ' Example: idModeloCategoria = 0 sends DBNull, the condition becomes idModeloCategoria =
        ' idModeloCategoria, and rows of every model category match; idModeloCategoria = 12 keeps
        ' only rows with 12.
        If idModeloCategoria = 0 Then
            params(0) = New CmdParameter("@idModeloCategoria", DBNull.Value)
        Else
            params(0) = New CmdParameter("@idModeloCategoria", idModeloCategoria)
        End If

        If idFactorRiesgo = 0 Then
            params(1) = New CmdParameter("@idFactorRiesgo", DBNull.Value)
        Else
            params(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        End If

        If idTipoAuditoria = 0 Then
            params(2) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
        Else
            params(2) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        End If

        ' Company and fiscal year have no wildcard, so every result is confined to one company and
        ' one year.
        params(3) = New CmdParameter("@idEmpresa", empresa)

        params(4) = New CmdParameter("@annofiscal", annofiscal)

        db.ExecuteQuery(dt, query, CommandType.Text, params)
        ' Merge copies the first result table into the typed table, matching columns by name;
        ' SELECT * returns every column of the table.
        result.TblFactorRiesgoCategoria.Merge(dt.Tables(0))
        Return result


    End Function

    ''' <summary>
    ''' Counts FactorRiesgoCategoria rows for one model category, factor, sector, fiscal year and
    ''' auditing company, the same key the sector update filters on.
    ''' </summary>
    Public Function ConsultarExistenciaRelacionFactorRiesgoCategoria(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer, ByVal idSector As Integer,
                                                           ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.ConsultarExistenciaRelacionFactorRiesgoCategoria

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim query As String = "SELECT COUNT(*) FROM FactorRiesgoCategoria " +
                              "WHERE idModeloCategoria = @idModeloCategoria " +
                              "AND idFactorRiesgo = @idFactorRiesgo " +
                              "AND idSector = @idSector " +
                              "AND annoFiscal= @annoFiscal and idEmpresaAuditora=@idEmpresaAuditora "

        Dim params(4) As CmdParameter

        params(0) = New CmdParameter("@idModeloCategoria", idModeloCategoria)
        params(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        params(2) = New CmdParameter("@idSector", idSector)
        params(3) = New CmdParameter("@annofiscal", annoFiscal)
        params(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

        Return CInt(db.ExecuteScalar(query, CommandType.Text, params))


    End Function

    ''' <summary>
    ''' Sector-scoped insert; like the Internas insert, it turns a null weight into 0 and returns
    ''' the new identity value from SCOPE_IDENTITY().
    ''' </summary>
    Public Function GuardarRelacionFactorRiesgoCategoria(ByVal asignacionPesos As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoCategoria.GuardarRelacionFactorRiesgoCategoria
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim idFactorRiesgo As Integer

        Dim query As String = "INSERT INTO FactorRiesgoCategoria " +
                                   "(" +
                                       "	idModeloCategoria," +
                                       "	idFactorRiesgo, " +
                                       "pesoCategoriaFactor,idSector,annoFiscal,idempresaAuditora" +
                                   ") " +
                                   "VALUES" +
                                   "(" +
                                       "	@idModeloCategoria," +
                                       "	@idFactorRiesgo, " +
                                       "@pesoCategoriaFactor,@idSector,@annoFiscal,@idEmpresaAuditora" +
                                   "); " +
                                   "SELECT SCOPE_IDENTITY(); "


        Dim params(5) As CmdParameter
        params(0) = New CmdParameter("@idModeloCategoria", asignacionPesos.idModeloCategoria)
        params(1) = New CmdParameter("@idFactorRiesgo", asignacionPesos.idFactorRiesgo)
        If asignacionPesos.IspesoCategoriaFactorNull Then
            params(2) = New CmdParameter("@pesoCategoriaFactor", 0)
        Else
            params(2) = New CmdParameter("@pesoCategoriaFactor", asignacionPesos.pesoCategoriaFactor)
        End If
        params(3) = New CmdParameter("@idSector", idSector)
        params(4) = New CmdParameter("@annoFiscal", annoFiscal)
        params(5) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

        idFactorRiesgo = CInt(db.ExecuteScalar(query, CommandType.Text, params))

        Return idFactorRiesgo


    End Function

    ''' <summary>
    ''' Has no Implements clause, so it is reachable only through the concrete class, not through
    ''' IaudDaoFactorRiesgoCategoria.
    ''' </summary>
    Public Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgo(ByVal idModeloCategoria As Integer, ByVal idFactorRiesgo As Integer,
                                                                  ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As LogicaNegocio.DsFactorRiesgoCategoria

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Sector, fiscal year and auditing company are exact filters; only model category and
        ' factor use the isnull pattern.
        Dim query As String = "SELECT * FROM FactorRiesgoCategoria " +
                           "WHERE idModeloCategoria = isnull(@idModeloCategoria,idModeloCategoria) " +
                                                "AND idFactorRiesgo = isnull(@idFactorRiesgo,idFactorRiesgo)  " +
                                                "AND idSector = @idSector " +
                           "AND annoFiscal=@annoFiscal and idEmpresaAuditora=@idempresaAuditora "
        Dim result As New LogicaNegocio.DsFactorRiesgoCategoria

        Dim dt As New DataSet

        Dim params(4) As CmdParameter
        ' idModeloCategoria is passed as is, never as DBNull. With 0 the isnull does not take
        ' effect and only rows whose model category is 0 match, unlike idFactorRiesgo just below.
        params(0) = New CmdParameter("@idModeloCategoria", idModeloCategoria)

        ' idFactorRiesgo = 0 becomes DBNull, which returns all factors for the given model
        ' category.
        If idFactorRiesgo = 0 Then
            params(1) = New CmdParameter("@idFactorRiesgo", DBNull.Value)
        Else
            params(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        End If

        params(2) = New CmdParameter("@idSector", idSector)

        params(3) = New CmdParameter("@annoFiscal", annoFiscal)
        params(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
        db.ExecuteQuery(dt, query, CommandType.Text, params)
        result.TblFactorRiesgoCategoria.Merge(dt.Tables(0))
        Return result


    End Function

    ''' <summary>
    ''' Sector-scoped counterpart of the Internas update. It changes only the weight, turns a null
    ''' weight into 0, and returns the row's idFactorRiesgo rather than an affected count.
    ''' </summary>
    Public Function ActualizarRelacionFactorRiesgoCategoria(ByVal asignacionPesos As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoCategoria.ActualizarRelacionFactorRiesgoCategoria
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim query As String = "UPDATE FactorRiesgoCategoria " +
                                "SET " +
                                "pesoCategoriaFactor = @pesoCategoriaFactor " +
                                "WHERE idModeloCategoria = @idModeloCategoria " +
                                "AND idFactorRiesgo = @idFactorRiesgo " +
                                "AND idSector = @idSector AND annoFiscal = @annoFiscal and idEmpresaAuditora=@idEmpresaAuditora"

        Dim params(5) As CmdParameter
        params(0) = New CmdParameter("@idModeloCategoria", asignacionPesos.idModeloCategoria)
        params(1) = New CmdParameter("@idFactorRiesgo", asignacionPesos.idFactorRiesgo)
        If asignacionPesos.IspesoCategoriaFactorNull Then
            params(2) = New CmdParameter("@pesoCategoriaFactor", 0)
        Else
            params(2) = New CmdParameter("@pesoCategoriaFactor", asignacionPesos.pesoCategoriaFactor)
        End If
        params(3) = New CmdParameter("@idSector", idSector)
        params(4) = New CmdParameter("@annoFiscal", annoFiscal)
        params(5) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

        db.ExecuteCommand(query, CommandType.Text, params)

        Return asignacionPesos.idFactorRiesgo

    End Function

    ''' <summary>
    ''' Writes impactoCategoriaFactor for one row chosen by its key idFactorRiesgoCategoria. The row
    ''' must also match the given sector, fiscal year and auditing company, or nothing changes. It
    ''' returns the key that was passed in, whether or not a row was updated.
    ''' </summary>
    Public Function GuardarImpactoFactorEnCategoria(ByVal idFactorRiesgoCategoria As Integer,
                                                    ByVal expoRiesgo As Decimal, ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.GuardarImpactoFactorEnCategoria

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim query As String = "UPDATE FactorRiesgoCategoria SET " +
                                "impactoCategoriaFactor = @impactoCategoriaFactor " +
                                "WHERE idFactorRiesgoCategoria = @idFactorRiesgoCategoria " +
                                "AND idSector = @idSector and annofiscal=@annoFiscal and idempresaAuditora=@idempresaAuditora "

        Dim params(4) As CmdParameter
        params(0) = New CmdParameter("@idFactorRiesgoCategoria", idFactorRiesgoCategoria)
        params(1) = New CmdParameter("@impactoCategoriaFactor", expoRiesgo)
        params(2) = New CmdParameter("@idSector", idSector)
        params(3) = New CmdParameter("@annoFiscal", annoFiscal)
        params(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)

        db.ExecuteCommand(query, CommandType.Text, params)

        Return idFactorRiesgoCategoria


    End Function
    ''' <summary>
    ''' Finds the weight for a factor and a risk category by joining ModeloCategoria, which maps the
    ''' category to the model-category rows that FactorRiesgoCategoria refers to.
    ''' </summary>
    Public Function ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoAndModelo(ByVal idCategoriaRiesgo As Integer, ByVal idFactorRiesgo As Integer,
                                                                                   ByVal idModRiesgo As Integer, ByVal idSector As Integer,
                                                                                    ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer Implements IaudDaoFactorRiesgoCategoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoAndModelo

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' The comma join with fc.idModeloCategoria = mc.idModeloCategoria in the WHERE clause acts
        ' as an inner join; if several rows match, ExecuteScalar reads only the first one
        ' returned.
        Dim query As String = "SELECT fc.pesoCategoriaFactor " +
                           "FROM FactorRiesgoCategoria fc, ModeloCategoria mc " +
                                                "WHERE fc.idFactorRiesgo = @idFactorRiesgo " +
                                                "AND mc.idCategoriaRiesgo = @idCategoriaRiesgo " +
                                                "AND fc.idModeloCategoria = mc.idModeloCategoria " +
                                                "AND fc.idSector = @idSector AND fc.annofiscal=@annofiscal AND fc.idEmpresaAuditora =@idEmpresaAuditora "



        Dim params(4) As CmdParameter
        params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
        params(1) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
        params(2) = New CmdParameter("@idSector", idSector)
        params(3) = New CmdParameter("@annoFiscal", annoFiscal)
        params(4) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)


        ' CInt rounds any fractional part of the weight to the nearest integer, so a decimal
        ' weight loses its fraction in this result.
        Return CInt(db.ExecuteScalar(query, CommandType.Text, params))

    End Function

    ''' <summary>
    ''' Lists Internas weights for a company and fiscal year with factor, category and audit-type
    ''' descriptions added. idTipoAuditoria = 0 covers every audit type. The optional idFactor and
    ''' idCategoria are strings, where "" means not given.
    ''' </summary>
    Public Function ConsultarPesoCategoriaPorTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, Optional ByVal idFactor As String = "", Optional ByVal idCategoria As String = "") As LogicaNegocio.DsFactorRiesgoCategoriaProceso Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria.ConsultarPesoCategoriaPorTipoAuditoria

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim query As String = " SELECT  frc.idTipoAuditoria,frc.idFactorRiesgo,frc.idModeloCategoria," +
            " frc.pesoCategoriaFactor,  " +
            " frc.impactoCategoriaFactor, r.descripciONFactor,c.descripciONCategoria," +
            " c.idCategoriaRiesgo,  " +
            " ta.nombreAuditoria " +
            " FROM FactorRiesgoCategoriaInternas frc " +
            " LEFT JOIN factorriesgo r  " +
            " ON frc.idFactorriesgo=r.idFactorRiesgo AND frc.idEmpresa=@idempresa AND frc.annoFiscal=@annoFiscal " +
            " LEFT JOIN ModeloCategoria m  " +
            " ON m.idModeloCategoria=frc.idModeloCategoria  AND m.idEmpresa=@idempresa AND m.annoFiscal=@annoFiscal " +
            " LEFT JOIN CategoriaRiesgo c  " +
            " ON c.idCategoriaRiesgo=m.idCategoriaRiesgo AND c.idempresa=@idempresa " +
            " LEFT JOIN tipoauditoria ta  " +
            " ON frc.idTipoAuditoria= ta.idTipoAuditoria  " +
            " WHERE frc.idTipoAuditoria = isnull(@idTipoAuditoria,frc.idTipoAuditoria) AND frc.idEmpresa=@idEmpresa AND frc.annofiscal= @annofiscal "

        ' The appended text starts with "and" and no leading space; it relies on the base query
        ' ending with a space.
        If idFactor <> "" And idCategoria <> "" Then
            ' Filtering on c.idCategoriaRiesgo in WHERE drops any row whose category did not join
            ' through the left joins.
            query += "and frc.idFactorRiesgo=@idFactor and c.idCategoriaRiesgo=@idCategoria"
        End If
        ' A category with no factor adds no clause and no parameter, so idCategoria alone is
        ' ignored. Example: idFactor = "", idCategoria = "3" returns every category.
        If idFactor <> "" And idCategoria = "" Then
            query += "and frc.idFactorRiesgo=@idFactor"
        End If

        Dim result As New LogicaNegocio.DsFactorRiesgoCategoriaProceso

        Dim dt As New DataSet

        Dim params(2) As CmdParameter
        If idTipoAuditoria = 0 Then
            params(0) = New CmdParameter("@idTipoAuditoria", DBNull.Value)
        Else
            params(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
        End If

        params(1) = New CmdParameter("@annoFiscal", annoFiscal)
        params(2) = New CmdParameter("@idEmpresa", idEmpresa)
        ' The parameter array grows with ReDim Preserve in step with the clauses appended above.
        ' For example, idFactor = "7" with no category gives four parameters; adding idCategoria
        ' gives five.
        If idFactor <> "" Then
            ReDim Preserve params(3)
            params(3) = New CmdParameter("@idFactor", idFactor)
            If idCategoria <> "" Then
                ReDim Preserve params(4)
                params(4) = New CmdParameter("@idCategoria", idCategoria)
            End If
        End If
        db.ExecuteQuery(dt, query, CommandType.Text, params)
        result.TblFactorRiesgoCategoria.Merge(dt.Tables(0))
        Return result


    End Function
    ''' <summary>
    ''' Lists sector weights for a fiscal year and auditing company with factor, category and sector
    ''' names joined in; idSector = 0 becomes DBNull and covers all sectors.
    ''' </summary>
    Public Function ConsultarPesoCategoriaPorSector(ByVal idSector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As LogicaNegocio.DsFactorRiesgoCategoria Implements IaudDaoFactorRiesgoCategoria.ConsultarPesoCategoriaPorSector

        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim query As String = "SELECT  frc.idSector,frc.idFactorRiesgo,frc.idModeloCategoria, " +
            "frc.pesoCategoriaFactor,  " +
            "frc.impactoCategoriaFactor, r.descripcionFactor,c.descripcionCategoria,  " +
            "sc.nombreSector  FROM FactorRiesgoCategoria frc  " +
            "Left join factorriesgo r  " +
            "on frc.idFactorriesgo=r.idFactorRiesgo  " +
            "left join modelocategoria mcr on mcr.idModeloCategoria=frc.idModeloCategoria  " +
            "left join CategoriaRiesgo c  on c.idCategoriaRiesgo=mcr.idCategoriaRiesgo  " +
            "left join SectorEconomico sc  on frc.idSector= sc.idsector  " +
            "where frc.idSector = isnull(@idSector,frc.idSector) and frc.annoFiscal=@annoFiscal and frc.idempresaAuditora=@idEmpresaAuditora "

        Dim result As New LogicaNegocio.DsFactorRiesgoCategoria

        Dim dt As New DataSet

        Dim params(2) As CmdParameter
        If idSector = 0 Then
            params(0) = New CmdParameter("@idSector", DBNull.Value)
        Else
            params(0) = New CmdParameter("@idSector", idSector)
        End If
        params(1) = New CmdParameter("@annoFiscal", annoFiscal)
        params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
        ' Rows whose factor, model category, category or sector has no match are still returned,
        ' with NULL in the joined description columns, because every join is a LEFT JOIN.
        db.ExecuteQuery(dt, query, CommandType.Text, params)
        result.TblFactorRiesgoCategoria.Merge(dt.Tables(0))
        Return result


    End Function


End Class
End Namespace
