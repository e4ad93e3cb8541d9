Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Reads and writes study categories (EstudioCategoria) together with the threats, monitoring
    ''' snapshots, audit results and impact ranges tied to them. The class has no fields, so calls
    ''' share no state. Almost every read follows one path: build a SQL text, bind named
    ''' CmdParameter values, let ExecuteQuery fill an untyped DataSet, then Merge its first table
    ''' into a typed table and return the typed set. Methods that take a db argument run on the
    ''' caller's connection. The rest obtain one from LocalizadorAccesoDatos. Only a few methods
    ''' call Close.
    ''' </summary>
    Public Class DaoCategoriaRiesgoEstudio
        Implements IDaoCategoriaRiesgoEstudio

        ''' <summary>
        ''' Runs on the caller's db and does not close it. Worked case: a company owns categories 3,
        ''' 5 and 7, and the study chose only 5. The result has three rows: 5 with its real
        ''' idEstudioCategoria, and 3 and 7 with 0. Callers can therefore tell chosen from unchosen
        ''' categories by testing for 0. nombreModalidad is NULL for a category whose idModRiesgo
        ''' finds no ModRiesgo row, because that join is also LEFT.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoPoridEmpresa

            ' All categories of the company are listed. The study filter sits in the LEFT JOIN's
            ' ON clause, not in WHERE, so categories not yet chosen for the study still appear,
            ' with idEstudioCategoria 0 from ISNULL. Moving the @idEstudio test into WHERE would
            ' drop every unchosen category.
            Dim query As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, ISNULL(ecr.idEstudioCategoria,0) AS idEstudioCategoria, ModRiesgo.nombreModalidad FROM CategoriaRiesgo cr LEFT OUTER JOIN EstudioCategoria ecr ON ecr.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ecr.idEstudio= @idEstudio LEFT JOIN ModRiesgo ON ModRiesgo.idModRiesgo = cr.idModRiesgo WHERE cr.idEmpresa = @idEmpresa ORDER BY cr.idCategoriaRiesgo"

            ' ds is the typed result handed back to the caller. local only receives the raw result
            ' and is not used after the Merge.
            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            ' A VB array declared with (1) has upper bound 1, so it holds two parameters, one for
            ' each placeholder in the query.
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parametros(1) = New CmdParameter("@idEstudio", idEstudio)
            ' Each @name in the SQL text is paired with the CmdParameter of that name in this
            ' array. A misspelled name leaves a placeholder without a value.
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' Merge copies the rows into the typed table. Result columns the typed table lacks are
            ' added by Merge's default schema handling.
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Lists the threats linked to one study category, each with its EstudioAmenaza key in this
        ''' study. There is no DISTINCT, so a threat linked to the category through two
        ''' riesgoAmenaza rows comes back twice. Runs on the caller's db. For example, category 101
        ''' linked to threats 9 and 12 gives two rows, each pairing the threat id with its
        ''' idEstudioAmenaza for the study passed in.
        ''' </summary>
        Public Function ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgo(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgo

            ' A NULL value for @idEstudioCategoria would make the ISNULL test match every category
            ' of the study. The EstudioAmenaza join is restricted to the same study, so a threat's
            ' row from another study is never returned.
            Dim query As String = "  SELECT RA.idAmenaza,EA.idEstudioAmenaza  FROM riesgoAmenazaEstudio EAC  INNER JOIN estudioCAtegoria EC ON EC.idEstudioCategoria= EAC.idEstudioCategoria  INNER JOIN riesgoAmenaza RA ON RA.idRiesgoAmenaza=EAC.idRiesgoAmenaza  INNER JOIN EstudioAmenaza EA ON RA.idAmenaza= EA.idAmenaza AND EA.idEstudio=@idEstudio  WHERE EC.idEstudio= @idEstudio AND EAC.idEstudioCategoria= ISNULL(@idEstudioCategoria,EAC.idEstudioCategoria) "
            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            ' idEstudioCategoria is an Integer, so a number is always bound. Passing 0 does not
            ' select every category. It matches only link rows whose key is 0.
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' Merge matches columns by name. Only idAmenaza and idEstudioAmenaza arrive, so the
            ' other TblEstudioAmenaza columns hold no value on these rows.
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Takes idEstudio first and idEstudioCategoria second, the reverse of its sibling methods.
        ''' Swapping the two Integer arguments still compiles and silently queries the wrong rows.
        ''' The extra idRiesgoAmenazaEstudio column names the exact link row. Worked case: threat 9
        ''' is linked in categories 101 and 102 of the study, and threat 12 only in 101. Calling for
        ''' 101 returns threat 9's row for 101 alone.
        ''' </summary>
        Public Function ConsultarAmenazasAsignadasEnMasdeUnaCategoria(ByVal idEstudio As Integer, ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza Implements IDaoCategoriaRiesgoEstudio.ConsultarAmenazasAsignadasEnMasdeUnaCategoria
            ' No db is passed in, so the connection comes from the locator. This method does not
            ' call Close on it.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Returns the threats of one study category that are also linked, through
            ' riesgoAmenazaEstudio, to at least one other category of the same study. The subquery
            ' counts link rows per threat across the whole study and keeps counts above 1. A
            ' threat linked twice inside the same category also counts as more than 1.
            Dim query As String = "  SELECT RA.idAmenaza,EA.idEstudioAmenaza,EAC.idRiesgoAmenazaEstudio  FROM riesgoAmenazaEstudio EAC  INNER JOIN estudioCAtegoria EC ON EC.idEstudioCategoria= EAC.idEstudioCategoria  INNER JOIN riesgoAmenaza RA ON RA.idRiesgoAmenaza=EAC.idRiesgoAmenaza  INNER JOIN EstudioAmenaza EA ON RA.idAmenaza= EA.idAmenaza AND EA.idEstudio=@idEstudio  WHERE EC.idEstudio= @idEstudio  AND EAC.idEstudioCategoria= ISNULL(@idEstudioCategoria,EAC.idEstudioCategoria)  AND RA.idAmenaza IN (  		SELECT RA.idAmenaza  		FROM riesgoAmenazaEstudio EAC  		INNER JOIN estudioCAtegoria EC ON EC.idEstudioCategoria= EAC.idEstudioCategoria  		INNER JOIN riesgoAmenaza RA ON RA.idRiesgoAmenaza=EAC.idRiesgoAmenaza  		INNER JOIN EstudioAmenaza EA ON RA.idAmenaza= EA.idAmenaza AND EA.idEstudio=@idEstudio  		WHERE EC.idEstudio= @idEstudio  		GROUP BY RA.idAmenaza  		HAVING COUNT(RA.idAmenaza)>1  ) "
            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            ' As in the other threat queries, a number is bound here, never NULL. The ISNULL
            ' fallback, which would widen the filter to every category of the study, therefore
            ' does not apply.
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds

        End Function
        ''' <summary>
        ''' Runs on the caller's db. The subquery's idAmenaza comes through equality joins, so it
        ''' holds no NULL, and NOT IN works as a plain exclusion. Worked case from the sibling
        ''' method: threat 9 is in categories 101 and 102, and threat 12 only in 101. Calling for
        ''' 101 returns threat 12 only. Together the two methods split a category's threats into
        ''' shared and exclusive ones.
        ''' </summary>
        Public Function ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgoUnicamente(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As DsEstudioAmenaza Implements IDaoCategoriaRiesgoEstudio.ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgoUnicamente
            ' This is the complement of ConsultarAmenazasAsignadasEnMasdeUnaCategoria. It keeps
            ' the category's threats whose study-wide link count is exactly 1, so no other
            ' category shares them. The subquery must stay identical to the one in that method, or
            ' the two results will overlap or leave gaps.
            Dim query As String = "  SELECT RA.idAmenaza,EA.idEstudioAmenaza,EAC.idRiesgoAmenazaEstudio  FROM riesgoAmenazaEstudio EAC  INNER JOIN estudioCAtegoria EC ON EC.idEstudioCategoria= EAC.idEstudioCategoria  INNER JOIN riesgoAmenaza RA ON RA.idRiesgoAmenaza=EAC.idRiesgoAmenaza  INNER JOIN EstudioAmenaza EA ON RA.idAmenaza= EA.idAmenaza AND EA.idEstudio=@idEstudio  WHERE EC.idEstudio= @idEstudio  AND EAC.idEstudioCategoria= ISNULL(@idEstudioCategoria,EAC.idEstudioCategoria)  AND RA.idAmenaza NOT IN (  		SELECT RA.idAmenaza  		FROM riesgoAmenazaEstudio EAC  		INNER JOIN estudioCAtegoria EC ON EC.idEstudioCategoria= EAC.idEstudioCategoria  		INNER JOIN riesgoAmenaza RA ON RA.idRiesgoAmenaza=EAC.idRiesgoAmenaza  		INNER JOIN EstudioAmenaza EA ON RA.idAmenaza= EA.idAmenaza AND EA.idEstudio=@idEstudio  		WHERE EC.idEstudio= @idEstudio  		GROUP BY RA.idAmenaza  		HAVING COUNT(RA.idAmenaza)>1  ) "
            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' TblEstudioAmenaza receives idAmenaza, idEstudioAmenaza and idRiesgoAmenazaEstudio,
            ' matched by column name.
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Removes the category from the study by its EstudioCategoria key. An id with no row
        ''' deletes nothing and raises no error.
        ''' </summary>
        Public Sub EliminarEstudioCategoria(ByVal id As Integer, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.EliminarEstudioCategoria

            ' Only the EstudioCategoria row is deleted. Rows elsewhere that hold this
            ' idEstudioCategoria, such as RiesgoAmenazaEstudio or EstudioCategoriaMonitoreo rows,
            ' are not touched by this statement. Whether the delete succeeds while they exist
            ' depends on the database's constraints.
            Dim commandSql As String = "DELETE FROM EstudioCategoria WHERE idEstudioCategoria = @idEstudioCategoria"
            ' Declared with (0), so the array holds exactly one parameter.
            Dim parameters(0) As CmdParameter

            parameters(0) = New CmdParameter("@idEstudioCategoria", id)

            ' Runs on the caller's db and leaves it open, so it can be one step among several on
            ' that db.
            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Only idCategoriaRiesgo, idEstudio and idUsuario are written. seleccionCategoria,
        ''' posicionCategoria, promedioImpacto and the other columns get whatever the table gives a
        ''' row with no value. The row passed in is changed: its idEstudioCategoria is overwritten
        ''' with the new key. Runs on the caller's db, which is left open.
        ''' </summary>
        Public Function InsertarEstudioCategoria(ByVal estudioCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.InsertarEstudioCategoria

            ' SCOPE_IDENTITY returns the identity generated by this INSERT in this scope. The
            ' value is then written back to the row, so the caller's row carries the new key.
            Dim commandSql As String = "INSERT INTO EstudioCategoria (idCategoriaRiesgo, idEstudio, idUsuario) " &
                                       "VALUES (@idCategoriaRiesgo, @idEstudio, @idUsuario); SELECT SCOPE_IDENTITY(); "

            ' Three parameters, matching the three placeholders in the VALUES list.
            Dim parameters(2) As CmdParameter

            parameters(0) = New CmdParameter("@idCategoriaRiesgo", estudioCategoria.idCategoriaRiesgo)
            parameters(1) = New CmdParameter("@idEstudio", estudioCategoria.idEstudio)
            parameters(2) = New CmdParameter("@idUsuario", estudioCategoria.idUsuario)

            ' SCOPE_IDENTITY comes back as a decimal, and CType converts it to Integer. An
            ' identity beyond Integer range would overflow here.
            Dim resultado As Integer = CType(db.ExecuteScalar(commandSql, CommandType.Text, parameters), Integer)
            ' Writing the key marks a row in the Unchanged state as Modified. A row still in the
            ' Added state stays Added.
            estudioCategoria.idEstudioCategoria = resultado
            ' The same key is also returned, so callers may use either the row or the return
            ' value.
            Return resultado
        End Function
        ''' <summary>
        ''' No access modifier is written, and a Function in a class then defaults to Public. The
        ''' comma joins act as inner joins, so a study category whose CategoriaRiesgo row is missing
        ''' is dropped as well. promedioImpacto, seleccionCategoria and posicionCategoria are
        ''' returned as stored and may be NULL, for example before ColocarPromedioImpacto or
        ''' AsignarPosicion has run for the category.
        ''' </summary>
        Function ConsultarCategoriaRiesgoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoPorIdEstudio
            ' The db comes from the locator and is not closed by this method.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Every category of the study is returned, selected or not, with company and study
            ' names. A study whose company row is missing returns no rows.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.descripcionCategoria, ec.promedioImpacto, e.nombreEmpresa, es.nombreEstudio, c.detalleCategoria ,ec.seleccionCategoria, ec.posicionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, Empresa e, Estudio es " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "AND es.idEstudio = ec.idEstudio " &
                                  "AND e.idEmpresa= es.idEmpresa  " &
                                  "ORDER BY ec.idCategoriaRiesgo  "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Also Public by default. Its SQL differs from ConsultarCategoriaRiesgoPorIdEstudio only
        ''' by the seleccionCategoria filter. Keep the two column lists the same so both fill the
        ''' same TblEstudioCategoria columns. Worked case: AsignarPosicion gave positions 1, 2 and 5
        ''' to three categories, so only the first two have seleccionCategoria = 1 and two rows come
        ''' back. A NULL flag fails the = 1 test and is left out.
        ''' </summary>
        Function ReporteConsultarCategoriaRiesgoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ReporteConsultarCategoriaRiesgoPorIdEstudio
            ' The db comes from the locator, and no Close is called here.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only selected categories (seleccionCategoria = 1) are returned. The comma joins are
            ' inner joins, so a study without a matching Empresa row returns nothing.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.descripcionCategoria, ec.promedioImpacto, e.nombreEmpresa, es.nombreEstudio, c.detalleCategoria ,ec.seleccionCategoria, ec.posicionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, Empresa e, Estudio es " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "AND es.idEstudio = ec.idEstudio " &
                                  "AND e.idEmpresa= es.idEmpresa " &
                                  "AND ec.seleccionCategoria = 1  " &
                                  "ORDER BY ec.idCategoriaRiesgo  "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' This query and ReporteConsultarCategoriaRiesgoPorIdEstudio are separate copies of the
        ''' same text. A change to one must be copied to the other to keep their results equal. The
        ''' db is obtained from the locator and not closed here.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoSeleccionado(ByVal idEstudio As Integer) As DataSet Implements IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoSeleccionado
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same query as ReporteConsultarCategoriaRiesgoPorIdEstudio. The typed
            ' DsEstudioCategoria is returned through a DataSet-typed result.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.descripcionCategoria, ec.promedioImpacto, e.nombreEmpresa, es.nombreEstudio, c.detalleCategoria ,ec.seleccionCategoria, ec.posicionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, Empresa e, Estudio es " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "AND es.idEstudio = ec.idEstudio " &
                                  "AND e.idEmpresa= es.idEmpresa " &
                                  "AND ec.seleccionCategoria = 1  " &
                                  "ORDER BY ec.idCategoriaRiesgo  "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' This method and ActualizarEstudioCategoria write the same seleccionCategoria value from
        ''' the row. This one passes failures on, and the other turns them into -1. The row is only
        ''' read, so its state does not change.
        ''' </summary>
        Public Sub ActualizarEstudioCategoriaEliminacion(ByVal fila As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ActualizarEstudioCategoriaEliminacion

            ' Any exception from this update is passed on to the caller, so the caller is told
            ' when the flag did not change. The caller's db is closed in Finally on
            ' both paths, so it must not be used afterwards without reopening.
            Dim commandSql As String = " UPDATE EstudioCategoria SET seleccionCategoria = @seleccionCategoria WHERE idEstudioCategoria = @idEstudioCategoria "

            Try
                Dim parameters(1) As CmdParameter
                ' The row must already carry a real key, such as the one InsertarEstudioCategoria
                ' wrote back. With no matching key, the update changes zero rows and raises
                ' nothing.
                parameters(0) = New CmdParameter("@idEstudioCategoria", fila.idEstudioCategoria)
                parameters(1) = New CmdParameter("@seleccionCategoria", fila.seleccionCategoria)

                db.ExecuteCommand(commandSql, CommandType.Text, parameters)
            Catch ex As Exception
                ' Only the word Error reaches the console. The exception's message and type are
                ' not written here and travel up only through the rethrow.
                Console.WriteLine("Error")
                ' Throw with no operand rethrows the same exception and keeps its original stack
                ' trace.
                Throw
            Finally
                ' Finally runs after the rethrow as well as after success, so the db is closed
                ' before control leaves on either path.
                db.Close()
            End Try

        End Sub
        ''' <summary>
        ''' The return type is not declared, so it is Object. On success the same row is returned.
        ''' On any exception the result is the Integer -1, so callers have to test the type or the
        ''' value before using it as a row.
        ''' </summary>
        Function ActualizarEstudioCategoria(ByVal fila As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ActualizarEstudioCategoria

            ' Same UPDATE text as ActualizarEstudioCategoriaEliminacion. The two methods differ
            ' only in how they report failure.
            Dim commandSql As String = " UPDATE EstudioCategoria SET seleccionCategoria = @seleccionCategoria WHERE idEstudioCategoria = @idEstudioCategoria "

            Try
                Dim parameters(1) As CmdParameter
                parameters(0) = New CmdParameter("@idEstudioCategoria", fila.idEstudioCategoria)
                parameters(1) = New CmdParameter("@seleccionCategoria", fila.seleccionCategoria)

                db.ExecuteCommand(commandSql, CommandType.Text, parameters)
                ' A Return inside Try still runs the Finally block before the caller receives the
                ' row.
                Return fila
            Catch ex As Exception
                ' The exception's message and type are dropped. The caller sees only this
                ' sentinel, boxed as an Object.
                Return -1
            Finally
                ' The caller's db is closed after every call, whether the update succeeded or not.
                db.Close()
            End Try
        End Function
        ''' <summary>
        ''' No db is passed, so this update runs on a connection from the locator and cannot share
        ''' the caller's own db. It does not call Close.
        ''' ConsultarCategoriaRiesgoPorIdEstudioOrdenadoPorPromedio sorts on the stored average, so
        ''' writing it changes that listing's order.
        ''' </summary>
        Public Sub ColocarPromedioImpacto(ByVal idEstudioCategoria As Integer, ByVal promedioImpacto As Integer) _
                                        Implements IDaoCategoriaRiesgoEstudio.ColocarPromedioImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' promedioImpacto is stored as an Integer. Any fractional average has to be rounded by
            ' the caller before this call.
            Dim commandSql As String = "UPDATE EstudioCategoria SET promedioImpacto = @promedioImpacto " &
                                       "WHERE idEstudioCategoria = @idEstudioCategoria"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parameters(1) = New CmdParameter("@promedioImpacto", promedioImpacto)

            ' An id with no EstudioCategoria row updates nothing and raises no error.
            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' The seleccionCategoria value set here is the flag that many queries in this class filter
        ''' on with seleccionCategoria = 1. These include ConsultarCategoriasCriticasPorEstudio, the
        ''' report queries and the monitoring queries, so assigning positions decides which
        ''' categories count as critical downstream. The locator's db is used and not closed.
        ''' </summary>
        Public Sub AsignarPosicion(ByVal idEstudioCategoria As Integer, ByVal posicionCategoria As Integer) _
                                        Implements IDaoCategoriaRiesgoEstudio.AsignarPosicion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Setting a position also sets the critical flag. Positions 1 to 3 mark the category
            ' as selected (seleccionCategoria = 1), and any other value clears it. For example,
            ' position 2 gives 1, while position 4, 0 or a negative number gives 0. A NULL
            ' position also gives 0, because BETWEEN on NULL is not true.
            Dim commandSql As String = "UPDATE EstudioCategoria SET posicionCategoria = @posicionCategoria, " &
                                       "seleccionCategoria = CASE WHEN @posicionCategoria BETWEEN 1 AND 3 THEN 1 ELSE 0 END " &
                                       "WHERE idEstudioCategoria = @idEstudioCategoria"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parameters(1) = New CmdParameter("@posicionCategoria", posicionCategoria)

            ' Both columns change in one statement, so after a successful call the position and
            ' the flag always agree.
            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
        End Sub
        ''' <summary>
        ''' There is no tie-breaker. Two categories with the same promedioImpacto, say 4 and 4, come
        ''' back in either order, while ConsultarCategoriaRiesgoOrdenadoPorPromedioPuntaje breaks
        ''' such ties by score. All categories of the study are listed, selected or not. The db
        ''' comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPorIdEstudioOrdenadoPorPromedio(ByVal idEstudio As Integer) As DsEstudioCategoria Implements IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoPorIdEstudioOrdenadoPorPromedio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Sorted by promedioImpacto, highest first. Categories with a NULL average sort last
            ' under DESC in SQL Server.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.descripcionCategoria, ec.promedioImpacto, ec.posicionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo  " &
                                  "ORDER BY ec.promedioImpacto DESC  "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Worked case: categories A and B both have promedioImpacto 4, with Calificacion totals
        ''' summing to 30 and 25, so A comes first. The subquery filters Calificacion by the same
        ''' study, so scores from other studies never add to Puntaje. Puntaje is used only for
        ''' ordering and is not in the select list.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoOrdenadoPorPromedioPuntaje(ByVal idEstudio As Integer) As DsEstudioCategoria Implements IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoOrdenadoPorPromedioPuntaje
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only categories with at least one Calificacion row for the study are returned,
            ' because the score subquery is inner-joined. Categories tied on promedioImpacto are
            ' ordered by their summed total, highest first.
            Dim query As String = "SELECT EstudioCategoria.idEstudioCategoria, EstudioCategoria.idCategoriaRiesgo, EstudioCategoria.idEstudio, " &
                                  "CategoriaRiesgo.descripcionCategoria, EstudioCategoria.promedioImpacto, EstudioCategoria.posicionCategoria " &
                                  "FROM EstudioCategoria " &
                                  "INNER JOIN CategoriaRiesgo ON EstudioCategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo " &
                                  "INNER JOIN (SELECT idEstudioCategoria, SUM(total) AS Puntaje " &
                                             "FROM Calificacion " &
                                             "WHERE idEstudio = @idEstudio " &
                                             "GROUP BY idEstudioCategoria) AS Califica " &
                                  "ON EstudioCategoria.idEstudioCategoria = Califica.idEstudioCategoria " &
                                  "WHERE EstudioCategoria.idEstudio = @idEstudio " &
                                  "ORDER BY EstudioCategoria.promedioImpacto DESC, Califica.Puntaje DESC "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' c.idEmpresa is the company that owns the category. Only selected categories of the study
        ''' are listed, in idCategoriaRiesgo order. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriasCriticasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasCriticasPorEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' identificadorDescripcion prefixes the category id. For example, id 12 with
            ' description "Operativo" gives "12   Operativo". The WHERE already requires
            ' seleccionCategoria = 1, so the ISNULL fallback never applies.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.idEmpresa, CONVERT(VARCHAR,ec.idCategoriaRiesgo)+'   '+ c.descripcionCategoria AS identificadorDescripcion, c.descripcionCategoria, ISNULL(ec.seleccionCAtegoria,0)as seleccionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.seleccionCategoria = 1 " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "ORDER BY ec.idCategoriaRiesgo"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function
        ''' <summary>
        ''' It uses the caller's db and leaves it open, so this variant fits inside a sequence of
        ''' calls on one db. The other variant fetches its own db from the locator instead.
        ''' </summary>
        Public Function ConsultarCategoriasCriticasPorEstudioConDB(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasCriticasPorEstudioConDB

            ' Same query as ConsultarCategoriasCriticasPorEstudio, run on the caller's db, and
            ' without c.idEmpresa in the columns.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, CONVERT(VARCHAR,ec.idCategoriaRiesgo)+'   '+ c.descripcionCategoria AS identificadorDescripcion, c.descripcionCategoria, ISNULL(ec.seleccionCAtegoria,0)as seleccionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.seleccionCategoria = 1 " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "ORDER BY ec.idCategoriaRiesgo"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function
        'TFS 2746 inicio
        Public Function ConsultarAmenazasPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarAmenazasPorIdEstudioCategoria

            ' idEstudioCategoria alone fixes the study, because ec.idEstudio = ea.idEstudio ties
            ' the threat rows to it. The Criticidad row is matched on impact, probability and
            ' inherent risk together, and colorNivel comes from that inherent risk's level. A
            ' threat linked through two RiesgoAmenaza rows appears twice, since nothing removes
            ' duplicates. The db comes from the locator and is not closed.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' All joins are inner, so a threat appears only if every lookup exists. That means its
            ' frequency, loss range and inherent risk, the company-specific probability, impact
            ' and inherent-risk rows, a Criticidad entry for its impact and probability pair, and
            ' the company's evaluation method. A missing lookup drops the threat silently instead
            ' of returning NULLs.
            Dim query As String = "SELECT  a.idAmenaza, a.descripcionAmenaza, d.texto AS descripcionProbabilidad " &
                                   ",p.valorProbabilidad, di.texto AS descripcionImpacto, i.valorImpacto, dr.texto AS descripcionRiesgoInherente" &
                                   ", ri.valorRiesgoInherente, ea.idRiesgoInherente, nr.colorNivel, e.nombreEmpresa" &
                                   ",m.nombreMetodo,cr.descripcionCategoria,cr.idCategoriaRiesgo " &
                                   "FROM Amenaza a, EstudioCategoria ec, RiesgoAmenazaEstudio rae, EstudioAmenaza ea, RiesgoAmenaza ra,DescripcionModificada d" &
                                   ",Probabilidad p, FrecuenciaOcurrenciaEmpresa foe, ProbabilidadEmpresa pe, DescripcionModificada di" &
                                   ",Impacto i, RangoPerdidaEmpresa rpe, ImpactoEmpresa ie, DescripcionModificada dr, RiesgoInherente ri, RiesgoInherenteEmpresa rie" &
                                   ", Criticidad c, NivelRiesgo nr, Empresa e, MetodoEvaluacion m, CategoriaRiesgo cr " &
                                   "WHERE ec.idEstudioCategoria = @idEstudioCategoria " &
                                   "AND ec.idEstudioCategoria = rae.idEstudioCategoria " &
                                   "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " &
                                   "AND ra.idAmenaza = a.idAmenaza " &
                                   "AND ra.idAmenaza = ea.idAmenaza " &
                                   "AND ea.idAmenaza=a.idAmenaza " &
                                   "AND ec.idEstudio = ea.idEstudio " &
                                   "AND ea.idFrecuencia = foe.idFrecuencia " &
                                   "AND foe.idProbabilidad = p.idProbabilidad " &
                                   "AND p.idProbabilidad = pe.idProbabilidad " &
                                   "AND pe.idDescripcion = d.idDescripcion " &
                                   "AND foe.idEmpresa = pe.idEmpresa " &
                                   "AND ea.idRango = rpe.idRango " &
                                   "AND rpe.idImpacto=i.idImpacto " &
                                   "AND i.idImpacto=ie.idImpacto " &
                                   "AND ie.idDescripcion = di.idDescripcion " &
                                   "AND rpe.idEmpresa = ie.idEmpresa " &
                                   "AND ie.idEmpresa = pe.idEmpresa " &
                                   "AND ea.idRiesgoInherente = ri.idRiesgo " &
                                   "AND ri.idRiesgo = rie.idRiesgo " &
                                   "AND rie.idDescripcion=dr.idDescripcion " &
                                   "AND rie.idEmpresa = ie.idEmpresa " &
                                   "AND c.idImpacto = i.idImpacto " &
                                   "AND c.idProbabilidad = p.idProbabilidad " &
                                   "AND c.idRiesgo=ri.idRiesgo " &
                                   "AND ri.idNivel =nr.idNivel " &
                                   "AND e.idEmpresa = ea.idEmpresa " &
                                   "AND m.idMetodo = e.idMetodo " &
                                   "AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " &
                            "ORDER BY a.idAmenaza "
            ' The three DescripcionModificada joins use separate aliases d, di and dr. The select
            ' list renames each texto, so the three texts land in distinct columns instead of
            ' colliding under one name.
            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' The parameters are untyped (Object), and the function has no Implements clause. The
        ''' result is limited to threats of one study category that fall in a single probability and
        ''' impact cell, where both valorProbabilidad and valorImpacto must match.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto(ByVal idEstudioCategoria,
                                                                                                  ByVal valorProbabilidad,
                                                                                                  ByVal valorImpacto) Implements IDaoCategoriaRiesgoEstudio.ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto
            ' No As clause follows the parameter list, so the declared return type is Object. The
            ' value returned is still a DsEstudioAmenaza. The db comes from the locator and is not
            ' closed.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Worked case: valorProbabilidad 3 and valorImpacto 4 return the category's threats
            ' whose frequency maps to probability value 3 and whose loss range maps to impact
            ' value 4, one cell of a probability-impact grid. There is no ORDER BY, so row order
            ' is not fixed. ec.idEstudioCategoria is returned so each row names its category.
            Dim query As String = "SELECT  a.idAmenaza, a.descripcionAmenaza, ec.idEstudioCategoria, d.texto AS descripcionProbabilidad " &
                                   ",p.valorProbabilidad,  di.texto AS descripcionImpacto, i.valorImpacto " &
                                   "FROM Amenaza a, EstudioCategoria ec, RiesgoAmenazaEstudio rae, EstudioAmenaza ea, RiesgoAmenaza ra,DescripcionModificada d" &
                                   ",Probabilidad p, FrecuenciaOcurrenciaEmpresa foe,  ProbabilidadEmpresa pe" &
                                   ", DescripcionModificada di" &
                                   ",Impacto i, RangoPerdidaEmpresa rpe, " &
                                   " ImpactoEmpresa ie " &
                                   "WHERE ec.idEstudioCategoria = @idEstudioCategoria " &
                                   "AND ec.idEstudioCategoria = rae.idEstudioCategoria " &
                                   "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " &
                                   " AND ra.idAmenaza = a.idAmenaza " &
                                   " AND ra.idAmenaza = ea.idAmenaza " &
                                   " AND ea.idAmenaza=a.idAmenaza " &
                                   " AND ec.idEstudio = ea.idEstudio " &
                                   "AND ea.idFrecuencia = foe.idFrecuencia " &
                                   "AND foe.idProbabilidad = p.idProbabilidad " &
                                   "AND p.idProbabilidad = pe.idProbabilidad " &
                                   "AND pe.idDescripcion = d.idDescripcion " &
                                   "AND foe.idEmpresa = pe.idEmpresa " &
                                   "AND ea.idRango = rpe.idRango " &
                                   "AND rpe.idImpacto=i.idImpacto " &
                                   "AND i.idImpacto=ie.idImpacto " &
                                   "AND ie.idDescripcion = di.idDescripcion " &
                                   "AND rpe.idEmpresa = ie.idEmpresa " &
                                   "AND ie.idEmpresa = pe.idEmpresa " &
                                   "AND p.valorProbabilidad = @valorProbabilidad " &
                                   "AND i.valorImpacto = @valorImpacto"

            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            ' Three parameters, one for each placeholder, bound from the Object arguments as
            ' passed.
            Dim parametros(2) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            parametros(2) = New CmdParameter("@valorImpacto", valorImpacto)

            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Reads one study category with its category description and the company that owns the
        ''' category (c.idEmpresa). The ORDER BY matters only if several EstudioCategoria rows share
        ''' the key. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarEstudioCategoriaPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarEstudioCategoriaPorIdEstudioCategoria 'TFS 2746 inicio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, c.descripcionCategoria, c.idEmpresa " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c " &
                                  "WHERE ec.idEstudioCategoria = @idEstudioCategoria " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "ORDER BY ec.idCategoriaRiesgo  "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        'Inicio PreMonitoreo
        Public Function ConsultarAmenazasPorNivelRiesgoMonitoreoAndCategoria(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal db As IDataBase) As LogicaNegocio.DsAmenazasPorNivelRiesgo
            ' Counts threats per risk level for one category of the study. COUNT(DISTINCT
            ' ea.idAmenaza) keeps a threat reached through several RiesgoAmenaza links from being
            ' counted twice. The level comes from the monitoring protection of each threat, not
            ' from its inherent risk, and only threats with tieneControl = 1 are included.
            Dim query As String = "SELECT " &
                                  "ec.idCategoriaRiesgo, nr.idNivel, nr.colorNivel, COUNT(DISTINCT ea.idAmenaza) AS totalAmenazas " &
                                  "FROM RiesgoAmenazaEstudio rae" &
                                    ",CategoriaRiesgo cr" &
                                    ", EstudioCategoria ec, EstudioAmenaza ea, RiesgoAmenaza ra, NivelRiesgo nr" &
                                      ", ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee " &
                                  "WHERE ec.idCategoriaRiesgo = @idCategoriaRiesgo" &
                                    " AND ec.idEstudio = @idEstudio" &
                                    " AND ea.idProteccionEmpresaMonitoreo = pee.idProteccionEmpresa" &
                                    " AND ea.idEmpresa = pee.idEmpresa" &
                                    " AND pee.idProteccion = pe.idProteccion" &
                                    " AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo" &
                                    " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                                    " AND ec.idEstudioCategoria = rae.idEstudioCategoria" &
                                    " AND ec.seleccionCategoria = 1" &
                                    " AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza" &
                                    " AND ea.idAmenaza = ra.idAmenaza" &
                                    " AND ea.idEstudio = ec.idEstudio" &
                                    " AND pe.idNivel = nr.idNivel" &
                                    " AND ea.tieneControl = 1" &
                                    " GROUP BY ec.idCategoriaRiesgo, nr.idNivel, nr.colorNivel"

            ' There is no Implements clause, and the query runs on the caller's db. Levels with no
            ' threats produce no row, so a caller building a full breakdown must treat a missing
            ' level as 0. Worked case: threats 1 and 2 at level A and threat 3 at level B give two
            ' rows, with totals 2 and 1. Only a selected category can return rows.
            Dim ds As New DsAmenazasPorNivelRiesgo
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            parametros(1) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' The result goes into TblAmenazasPorNivelRiesgo, a typed table separate from the
            ' study-category tables.
            ds.TblAmenazasPorNivelRiesgo.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' There is no Implements clause, and the query runs on the caller's db. The GROUP BY keys
        ''' all belong to one study category, so the result has one row or none. When no controlled
        ''' threat qualifies, no row comes back, not a 0. Only porcentajePE is selected, and no
        ''' residual-risk value is returned. The protection-level and inherent-risk joins only
        ''' filter rows, and none of their columns are read.
        ''' </summary>
        Public Function ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorCategoriaRiesgo(idEstudioCategoria As Integer, ByVal db As IDataBase) As LogicaNegocio.DsRiesgoAmenazaEstudio
            ' porcentajePE is the mean of the category's threat protection values for monitoring,
            ' rounded to 2 places. The column is converted to float first, so an integer column is
            ' not averaged with integer truncation. For example, 50, 75 and 80 give 68.33. AVG
            ' ignores NULL values. Only selected categories and threats with tieneControl = 1
            ' count.
            Dim query As String = "SELECT ec.idEstudioCategoria, cr.idCategoriaRiesgo,cr.descripcionCategoria, ec.idEstudio, ROUND(AVG(CONVERT(float,ea.proteccionExistenteMonitoreo)),2) AS porcentajePE" &
                        " FROM RiesgoAmenazaEstudio rae,CategoriaRiesgo cr, EstudioCategoria ec, EstudioAmenaza ea, RiesgoAmenaza ra" &
                          ", ProtExistenteRiesgoResidualEmpresa pee, ProtExistenteRiesgoResidual pe, RiesgoInherente ri" &
                          " WHERE ec.idEstudioCategoria = @idEstudioCategoria" &
                          " AND ea.idProteccionEmpresaMonitoreo = pee.idProteccionEmpresa" &
                          " AND pee.idProteccion = pe.idProteccion" &
                          " AND ea.idRiesgoInherente = ri.idRiesgo" &
                          " AND rae.idEstudioCategoria = ec.idEstudioCategoria" &
                          " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                          " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                          " AND ec.seleccionCategoria = 1" &
                          " AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza" &
                          " AND ea.idAmenaza = ra.idAmenaza" &
                          " AND ea.idEstudio = ec.idEstudio" &
                          " AND ea.tieneControl = 1" &
                          " GROUP BY ec.idEstudioCategoria, cr.idCategoriaRiesgo,cr.descripcionCategoria, ec.idEstudio"

            Dim ds As New DsRiesgoAmenazaEstudio
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' Rows land in TblRiesgoAmenazaEstudio, so porcentajePE is read from that table, not
            ' from TblEstudioCategoria.
            ds.TblRiesgoAmenazaEstudio.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Returns one row per controlled threat link of a selected category, with its
        ''' residual-risk text and its loss-range-after-controls bounds. NivelRiesgo is joined only
        ''' to require that the protection row has a level. There is no ORDER BY, and a threat
        ''' linked twice appears twice. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarDatosMonitoreoDeAmenazaPorCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza Implements IDaoCategoriaRiesgoEstudio.ConsultarDatosMonitoreoDeAmenazaPorCategoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' rangoPerdidaDC joins the bounds of the loss range after controls as text. For
            ' example, 1000 and 5000 give "1000 - 5000".
            Dim query As String = "SELECT a.idAmenaza, a.descripcionAmenaza, dm.texto as descripcionRiesgoDespuesControles" &
                                  ", (CONVERT (VARCHAR,rpe.valorInicial) + ' - '+ CONVERT(VARCHAR,rpe.valorFinal))as rangoPerdidaDC" &
                                  " FROM RiesgoAmenazaEstudio rae,CategoriaRiesgo cr, EstudioCategoria ec, EstudioAmenaza ea, RiesgoAmenaza ra, NivelRiesgo nr" &
                                  ", ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee" &
                                  ", Amenaza a, RangoPerdidaEmpresa rpe, DescripcionModificada dm" &
                                  " WHERE ec.idEstudioCategoria = @idEstudioCategoria" &
                                  " AND ea.idProteccionEmpresaMonitoreo = pee.idProteccionEmpresa" &
                                  " AND ea.idEmpresa = pee.idEmpresa" &
                                  " AND pee.idProteccion = pe.idProteccion" &
                                  " AND pee.idDescripcionRR = dm.idDescripcion" &
                                  " AND cr.idCategoriaRiesgo = ec.idCategoriaRiesgo" &
                                  " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                                  " AND ec.idEstudioCategoria = rae.idEstudioCategoria" &
                                  " AND ec.seleccionCategoria = 1" &
                                  " AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza" &
                                  " AND ea.idAmenaza = ra.idAmenaza" &
                                  " AND ea.idEstudio = ec.idEstudio" &
                                  " AND ea.idRangoDDControles = rpe.idRango" &
                                  " AND ea.idAmenaza = a.idAmenaza" &
                                  " AND ea.tieneControl = 1" &
                                  " AND pe.idNivel = nr.idNivel"

            Dim ds As New DsEstudioAmenaza
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioAmenaza.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' No As clause, so the return type is Object, and no Implements clause. Runs on the
        ''' caller's db and leaves it open. The row field porcentajePE has the same name as the
        ''' column that
        ''' ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorCategoriaRiesgo
        ''' returns, so that average can be copied onto the row before this call.
        ''' </summary>
        Public Function ActualizarPerfilRiesgoMonitoreoPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)

            ' Stores the category-level monitoring result on EstudioCategoria itself, not on the
            ' EstudioCategoriaMonitoreo history. Values come from idProteccionEmpresa,
            ' porcentajePE and porcentajeRR. The row is returned unchanged.
            Dim commandSql As String = "UPDATE EstudioCategoria SET " &
                                       "idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo" &
                                       ", proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo" &
                                       ", riesgoResidualMonitoreo = @riesgoResidualMonitoreo" &
                                       " WHERE idEstudioCategoria = @idEstudioCategoria"

            Dim parameters(3) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            ' The SET column idProteccionEmpresaMonitoreo takes the row's idProteccionEmpresa
            ' field, not its idProteccionEmpresaMonitoreo field. The snapshot methods below read
            ' the latter.
            parameters(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosCategoria.idProteccionEmpresa)
            parameters(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosCategoria.porcentajePE)
            parameters(3) = New CmdParameter("@riesgoResidualMonitoreo", datosCategoria.porcentajeRR)

            ' A key with no EstudioCategoria row updates nothing and raises no error.
            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
            Return datosCategoria

        End Function

        ''' <summary>
        ''' Results go into TblHistoricoMonitoreo. The join ec.idEstudio = m.idEstudio keeps
        ''' monitorings of other studies out. TOP 5 is taken after the date ordering, so it picks
        ''' the five newest. Snapshots that share a fechaMonitoreo at the cut-off are chosen in no
        ''' fixed order. There is no Implements clause, and the locator's db is not closed.
        ''' </summary>
        Public Function ConsultarHistoricoPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal tipoMonitoreo As Integer) As LogicaNegocio.DsHistoricoMonitoreo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Returns at most the 5 most recent snapshots of the category for the given monitoring
            ' type, newest first. Snapshots whose protection row has no risk level are excluded.
            Dim query As String = "SELECT TOP 5 ecm.idEstudioCategoriaMonitoreo,ecm.idEstudioCategoria,ecm.idMonitoreo" &
                                  ", ecm.idProteccionEmpresaMonitoreo,ecm.proteccionExistenteMonitoreo" &
                                  ", ecm.riesgoResidualMonitoreo" &
                                  ", m.fechaMonitoreo, n.colorNivel" &
                                  " FROM Monitoreo m, EstudioCategoriaMonitoreo ecm,EstudioCategoria ec" &
                                  ", ProtExistenteRiesgoResidualEmpresa pe,ProtExistenteRiesgoResidual p" &
                                  ", NivelRiesgo n" &
                                  " WHERE(ecm.idEstudioCategoria = @idEstudioCategoria) AND ecm.idMonitoreo= m.idMonitoreo" &
                                  " AND m.tipoMonitoreo = @tipoMonitoreo" &
                                  " AND ecm.idEstudioCategoria  = ec.idEstudioCategoria" &
                                  " AND  ec.idEstudio= m.idEstudio" &
                                  " AND ecm.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" &
                                  " AND pe.idProteccion = p.idProteccion" &
                                  " AND p.idNivel = n.idNivel ORDER BY  m.fechaMonitoreo DESC"

            Dim ds As New DsHistoricoMonitoreo
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@tipoMonitoreo", tipoMonitoreo)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblHistoricoMonitoreo.Merge(local.Tables(0))
            Return ds
        End Function

        'Busca si hay categoria en estudioCategoriaMonitoreo ingresada previamente
        Public Function ConsultarCategoriaEnEstudioCategoriaMonitoreo(ByVal idEstudioCategoria As Integer, ByVal idMonitoreo As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioCategoria

            ' Used as an existence check before choosing between
            ' InsertarDatosDePeYRrPorMonitoreoPorCategoria and
            ' ActualizarDatosDePeYRrPorMonitoreoPorCategoria. An empty TblEstudioCategoria means
            ' there is no snapshot yet for this category and monitoring. SELECT * columns that
            ' TblEstudioCategoria lacks are added to it by Merge, whose default is to add missing
            ' schema.
            Dim query As String = "SELECT * FROM EstudioCategoriaMonitoreo " &
                                  "WHERE  idEstudioCategoria = @idEstudioCategoria" &
                                  " AND idMonitoreo = @idMonitoreo"

            ' Runs on the caller's db, so this check and the insert or update chosen after it can
            ' run on the same db.
            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@idMonitoreo", idMonitoreo)

            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' No As clause, so Object is returned, and no Implements clause. Runs on the caller's db
        ''' and leaves it open. Unlike ActualizarPerfilRiesgoMonitoreoPorCategoria, it reads the
        ''' row's idProteccionEmpresaMonitoreo, proteccionExistenteMonitoreo and
        ''' riesgoResidualMonitoreo fields.
        ''' </summary>
        Public Function ActualizarDatosDePeYRrPorMonitoreoPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)

            ' Updates only the snapshot identified by both idEstudioCategoria and idMonitoreo. If
            ' no such row exists, nothing changes and no error is raised. Setting idMonitoreo to
            ' the same value it is matched on leaves it unchanged.
            Dim commandSql As String = "UPDATE EstudioCategoriaMonitoreo SET " &
                                       "idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo" &
                                       ", proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo" &
                                       ", riesgoResidualMonitoreo = @riesgoResidualMonitoreo" &
                                       ", idMonitoreo = @idMonitoreo" &
                                       " WHERE idEstudioCategoria = @idEstudioCategoria AND idMonitoreo = @idMonitoreo"

            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosCategoria.idProteccionEmpresaMonitoreo)
            parameters(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosCategoria.proteccionExistenteMonitoreo)
            parameters(3) = New CmdParameter("@riesgoResidualMonitoreo", datosCategoria.riesgoResidualMonitoreo)
            ' One @idMonitoreo parameter feeds both the SET and the WHERE, so the two can never
            ' differ within a call.
            parameters(4) = New CmdParameter("@idMonitoreo", datosCategoria.idMonitoreo)

            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
            Return datosCategoria

        End Function

        ''' <summary>
        ''' No As clause, so Object is returned, and no Implements clause. Runs on the caller's db.
        ''' The row supplies the same five fields that
        ''' ActualizarDatosDePeYRrPorMonitoreoPorCategoria reads, so one filled row serves either
        ''' branch after the existence check.
        ''' </summary>
        Public Function InsertarDatosDePeYRrPorMonitoreoPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)

            ' One snapshot row per category and monitoring. Checking with
            ' ConsultarCategoriaEnEstudioCategoriaMonitoreo before calling avoids storing two rows
            ' for the same pair.
            Dim commandSql As String = "INSERT INTO EstudioCategoriaMonitoreo (" &
                                       "	idEstudioCategoria, idProteccionEmpresaMonitoreo," &
                                       "	proteccionExistenteMonitoreo, riesgoResidualMonitoreo, idMonitoreo)" &
                                       " VALUES(" &
                                       "	@idEstudioCategoria, @idProteccionEmpresaMonitoreo," &
                                       "	@proteccionExistenteMonitoreo, @riesgoResidualMonitoreo," &
                                       "	@idMonitoreo); SELECT @@Identity; "

            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosCategoria.idProteccionEmpresaMonitoreo)
            parameters(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosCategoria.proteccionExistenteMonitoreo)
            parameters(3) = New CmdParameter("@riesgoResidualMonitoreo", datosCategoria.riesgoResidualMonitoreo)
            parameters(4) = New CmdParameter("@idMonitoreo", datosCategoria.idMonitoreo)

            ' The identity of the new EstudioCategoriaMonitoreo row is returned; the row keeps its
            ' category key.
            Dim resultado As Integer = CType(db.ExecuteScalar(commandSql, CommandType.Text, parameters), Integer)
            ' The Integer is returned boxed in an Object, because the function declares no return
            ' type.
            Return resultado
        End Function

        ''' <summary>
        ''' The id stored here is a RangoImpacto key, like the one InsertarRangoImpacto returns.
        ''' Runs on the caller's db and leaves it open. A key with no EstudioCategoria row updates
        ''' nothing.
        ''' </summary>
        Public Sub ActualizarConIdRangoImpactoUnEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal idRangoImpacto As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ActualizarConIdRangoImpactoUnEstudioCategoria

            Dim commandSql As String = "UPDATE EstudioCategoria SET idRangoImpacto = @idRangoImpacto " &
                                       "WHERE idEstudioCategoria = @idEstudioCategoria "

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            ' An idRangoImpacto of 0 is stored as NULL rather than 0. Queries that inner-join
            ' ec.idRangoImpacto to RangoImpacto then simply skip the category instead of matching
            ' no range.
            If idRangoImpacto = 0 Then
                parameters(1) = New CmdParameter("@idRangoImpacto", DBNull.Value)
            Else
                parameters(1) = New CmdParameter("@idRangoImpacto", idRangoImpacto)
            End If

            db.ExecuteCommand(commandSql, CommandType.Text, parameters)

        End Sub
        ''' <summary>
        ''' Worked case: a study has categories 3, 5 and 7, and only 3 and 5 point to one of its
        ''' ranges, so two rows come back, each with the textoImpactoCategoria of its range. A range
        ''' of another study fails ri.idEstudio = ec.idEstudio. The db comes from the locator and is
        ''' not closed.
        ''' </summary>
        Public Function ConsultarRangoImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarRangoImpactoDeCategoriasPorEstudio 'TFS 2746 inicio

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only categories whose idRangoImpacto points to a range of this same study are
            ' returned. Categories without a range (NULL) are left out.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, cr.descripcionCategoria, " &
                                             "ec.posicionCategoria, em.nombreEmpresa, e.nombreEstudio, cr.detalleCategoria, " &
                                             "icr.textoImpactoCategoria, ec.seleccionCategoria " &
                                             "FROM  EstudioCategoria ec,CategoriaRiesgo cr," &
                                             "RangoImpacto ri,ImpactoCategoriaRiesgo icr, Empresa em, Estudio e " &
                                             " WHERE(ec.idEstudio = @idEstudio) AND" &
                                             " ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND" &
                                             " ec.idRangoImpacto = ri.idRangoImpacto AND" &
                                             " ri.idEstudio= ec.idEstudio AND" &
                                             " ri.idImpactoCategoria=icr.idImpactoCategoria AND" &
                                             " ec.idEstudio=e.idEstudio AND" &
                                             " e.idEmpresa=em.idEmpresa " &
                                             " ORDER BY ec.idCategoriaRiesgo "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Same joins as ConsultarRangoImpactoDeCategoriasPorEstudio, and only the ORDER BY
        ''' differs. Worked case: positions NULL, 2 and 1 come back as NULL, 1, 2. The db comes from
        ''' the locator and is not closed.
        ''' </summary>
        Public Function ConsultarPosicionPorImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarPosicionPorImpactoDeCategoriasPorEstudio 'TFS 2746 inicio

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Ordered by posicionCategoria ascending. Categories with a NULL position come first
            ' under ASC in SQL Server. Only categories with an impact range in the same study are
            ' included.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, cr.descripcionCategoria, " &
                                             "ec.posicionCategoria, em.nombreEmpresa, e.nombreEstudio, cr.detalleCategoria, " &
                                             "icr.textoImpactoCategoria, ec.seleccionCategoria " &
                                             "FROM  EstudioCategoria ec,CategoriaRiesgo cr," &
                                             "RangoImpacto ri,ImpactoCategoriaRiesgo icr, Empresa em, Estudio e " &
                                             " WHERE(ec.idEstudio = @idEstudio) AND" &
                                             " ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND" &
                                             " ec.idRangoImpacto = ri.idRangoImpacto AND" &
                                             " ri.idEstudio= ec.idEstudio AND" &
                                             " ri.idImpactoCategoria=icr.idImpactoCategoria AND" &
                                             " ec.idEstudio=e.idEstudio AND" &
                                             " e.idEmpresa=em.idEmpresa " &
                                             " ORDER BY ec.posicionCategoria ASC "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' The result carries only three columns, so it tells which categories qualify, not their
        ''' monitoring values. Monitoreo m is joined only to require that the study's current
        ''' monitoring row exists. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriasAsociadasAAreasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasAsociadasAAreasDeMonitoreoActual

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Only selected categories tied to an area of the study's current monitoring, with at
            ' least one controlled threat that already has a protection value, are returned.
            ' DISTINCT and the GROUP BY collapse the repeats produced by joining threats and
            ' areas. descripcionCategoria is replaced by "id - description", for example "12 -
            ' Operativo".
            Dim query As String = "SELECT DISTINCT ec.idEstudioCategoria, c.idCategoriaRiesgo, (CONVERT(VARCHAR, c.idCategoriaRiesgo)+ ' - ' + c.descripcionCategoria) as descripcionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, AreaCategoria ac, EstudioOficina eo, Estudio e, RiesgoAmenaza ra, RiesgoAmenazaEstudio rae, " &
                                  "EstudioAmenaza ea, EstudioAmenazaArea eaa, Monitoreo m " &
                                  "WHERE ec.idEstudio = @idEstudio " &
                                  "AND ec.seleccionCategoria = 1 " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "AND ec.idEstudioCategoria = ac.idEstudioCategoria " &
                                  "AND ac.idEstudioArea = eo.idEstudioArea " &
                                  "AND eo.idMonitoreoActual = e.idMonitoreoActual " &
                                  "AND eo.idEstudioArea = eaa.idEstudioArea " &
                                  "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " &
                                  "AND ea.tieneControl = 1 " &
                                  "AND ea.idAmenaza = ra.idAmenaza " &
                                  "AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " &
                                  "AND rae.idEstudioCategoria = ec.idEstudioCategoria " &
                                  "AND e.idMonitoreoActual = m.idMonitoreo " &
                                  "AND ea.proteccionExistenteMonitoreo IS NOT NULL " &
                                  "GROUP BY ec.idEstudioCategoria, c.idCategoriaRiesgo, c.descripcionCategoria"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function
        ''' <summary>
        ''' The qualifying rules match ConsultarCategoriasAsociadasAAreasDeMonitoreoActual, but this
        ''' query also returns the stored monitoring values and level colour. A category whose
        ''' idProteccionEmpresaMonitoreo is NULL still appears, showing 0 for the id and NULL for
        ''' colorNivel. TotalAmenazas counts each EstudioAmenaza once: threat A in areas 1 and 2
        ''' plus threat B in area 1 gives 2.
        ''' </summary>
        Public Function ConsultarDatosCategoriasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarDatosCategoriasDeMonitoreoActual

            ' The locator supplies this db, and the method does not close it.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' EstudioCategoria is listed last in FROM so that the LEFT OUTER JOIN chain hangs off
            ' it. With comma joins, SQL Server binds the explicit JOINs before the comma list. An
            ' ON clause here may only name ec, pe, p and n; naming any other alias fails to bind.
            Dim query As String = "SELECT DISTINCT ec.idEstudioCategoria, c.idCategoriaRiesgo, (CONVERT(VARCHAR, c.idCategoriaRiesgo)+ ' - ' + c.descripcionCategoria) as descripcionCategoria" &
                                  ", ISNULL(ec.idProteccionEmpresaMonitoreo, 0) as idProteccionEmpresaMonitoreo, ec.proteccionExistenteMonitoreo" &
                                  ", ec.riesgoResidualMonitoreo, COUNT(DISTINCT ea.idEstudioAmenaza) as TotalAmenazas, n.colorNivel " &
                                  "FROM CategoriaRiesgo c, AreaCategoria ac, EstudioOficina eo, Estudio e, RiesgoAmenaza ra, RiesgoAmenazaEstudio rae," &
                                  " EstudioAmenaza ea, EstudioAmenazaArea eaa, Monitoreo m, " &
                                  " EstudioCategoria ec LEFT OUTER JOIN ProtExistenteRiesgoResidualEmpresa pe" &
                                  " ON ec.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" &
                                  " LEFT OUTER JOIN ProtExistenteRiesgoResidual p" &
                                  " ON pe.idProteccion = p.idProteccion" &
                                  " LEFT OUTER JOIN NivelRiesgo n" &
                                  " ON p.idNivel = n.idNivel" &
                                  " WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1" &
                                  " AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo" &
                                  " AND ec.idEstudioCategoria = ac.idEstudioCategoria" &
                                  " AND ac.idEstudioArea = eo.idEstudioArea" &
                                  " AND eo.idMonitoreoActual = e.idMonitoreoActual" &
                                  " AND eo.idEstudioArea = eaa.idEstudioArea" &
                                  " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" &
                                  " AND ea.tieneControl = 1" &
                                  " AND ea.idAmenaza = ra.idAmenaza" &
                                  " AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza" &
                                  " AND rae.idEstudioCategoria = ec.idEstudioCategoria" &
                                  " AND e.idMonitoreoActual = m.idMonitoreo" &
                                  " AND ea.proteccionExistenteMonitoreo IS NOT NULL" &
                                  " GROUP BY ec.idEstudioCategoria, c.idCategoriaRiesgo, c.descripcionCategoria" &
                                  ", ec.idProteccionEmpresaMonitoreo, ec.proteccionExistenteMonitoreo" &
                                  ", ec.riesgoResidualMonitoreo, n.colorNivel"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function
        ''' <summary>
        ''' Worked case: a category with proteccionExistenteMonitoreo NULL, riesgoResidualMonitoreo
        ''' 40 and a valid protection row shows porcentajePE 0 and porcentajeRR 40. The protection
        ''' text and the residual-risk text come from two separate DescripcionModificada joins, dpe
        ''' and drr, reached through idDescripcionPe and idDescripcionRR.
        ''' </summary>
        Public Function ReporteProteccionExistenteRiesgoResidualCategoriasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ReporteProteccionExistenteRiesgoResidualCategoriasDeMonitoreoActual

            ' The db comes from the locator and is not closed here.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Unlike ConsultarDatosCategoriasDeMonitoreoActual, every join here is an inner join.
            ' A category without idProteccionEmpresaMonitoreo, or whose protection row lacks
            ' either description, is left out of the report. The percentages fall back to 0 only
            ' when the column itself is NULL.
            Dim query As String = "SELECT DISTINCT ec.idEstudioCategoria, c.idCategoriaRiesgo, (CONVERT(VARCHAR, c.idCategoriaRiesgo)+ ' - ' + c.descripcionCategoria) as descripcionCategoria" &
                                  ", ISNULL(ec.idProteccionEmpresaMonitoreo, 0) as idProteccionEmpresaMonitoreo, ISNULL(ec.proteccionExistenteMonitoreo,0) as porcentajePE" &
                                  ", dpe.texto as proteccionExistente, ISNULL(ec.riesgoResidualMonitoreo,0) as porcentajeRR" &
                                  ", drr.texto as riesgoResidual, n.colorNivel, COUNT(DISTINCT ea.idEstudioAmenaza) as TotalAmenazas " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, AreaCategoria ac, EstudioOficina eo, Estudio e, RiesgoAmenaza ra, RiesgoAmenazaEstudio rae," &
                                  " EstudioAmenaza ea, EstudioAmenazaArea eaa, Monitoreo m," &
                                  " ProtExistenteRiesgoResidualEmpresa pe, DescripcionModificada dpe, DescripcionModificada drr," &
                                  " ProtExistenteRiesgoResidual p, NivelRiesgo n" &
                                  " WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1" &
                                  " AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo" &
                                  " AND ec.idEstudioCategoria = ac.idEstudioCategoria" &
                                  " AND ac.idEstudioArea = eo.idEstudioArea" &
                                  " AND eo.idMonitoreoActual = e.idMonitoreoActual" &
                                  " AND eo.idEstudioArea = eaa.idEstudioArea" &
                                  " AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza" &
                                  " AND ea.tieneControl = 1" &
                                  " AND ea.idAmenaza = ra.idAmenaza" &
                                  " AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza" &
                                  " AND rae.idEstudioCategoria = ec.idEstudioCategoria" &
                                  " AND e.idMonitoreoActual = m.idMonitoreo" &
                                  " AND ec.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa" &
                                  " AND pe.idDescripcionPe = dpe.idDescripcion" &
                                  " AND pe.idDescripcionRR = drr.idDescripcion" &
                                  " AND pe.idProteccion = p.idProteccion" &
                                  " AND p.idNivel = n.idNivel" &
                                  " GROUP BY ec.idEstudioCategoria, c.idCategoriaRiesgo, c.descripcionCategoria" &
                                  ", ec.idProteccionEmpresaMonitoreo, ec.proteccionExistenteMonitoreo, ec.riesgoResidualMonitoreo" &
                                  ", dpe.texto, drr.texto, n.colorNivel"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Categories without idRangoImpacto drop out, because that join is inner. Worked case: the
        ''' study's range for impact value 5 has valorHasta 100, so every row shows puntajeMaximo
        ''' 100 next to its own puntajeObtenido and porcentajeObtenido. The db comes from the
        ''' locator and is not closed.
        ''' </summary>
        Public Function ConsultaRangosDeEvaluacion(ByVal idEstudio As Integer) As DsDelphy Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultaRangosDeEvaluacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' puntajeMaximo is a correlated subquery. It returns the valorHasta of the study's
            ' impact range whose impact category has valor = 5. If the study has no such range,
            ' the value is NULL. If it has more than one, SQL Server raises an error because a
            ' scalar subquery may return at most one row.
            Dim query As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, (SELECT ri1.valorHasta" &
                                  " FROM RangoImpacto ri1,ImpactoCategoriaRiesgo icr1  " &
                                  "WHERE(ri1.idImpactoCategoria = icr1.idImpactoCategoria And icr1.valor = 5) AND ri1.idEstudio=ri.idEstudio) AS puntajeMaximo, ec.puntajeObtenido, ec.porcentajeObtenido, icr.textoImpactoCategoria FROM " &
                                  " CategoriaRiesgo cr, " &
                                  "EstudioCategoria ec, " &
                                  "RangoImpacto ri, " &
                                  "ImpactoCategoriaRiesgo icr" &
                                  " WHERE(ec.idEstudio = @idEstudio)" &
                                  " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                                  " AND ec.idRangoImpacto= ri.idRangoImpacto" &
                                  " AND ri.idImpactoCategoria = icr.idImpactoCategoria"

            Dim ds As New DsDelphy
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ' The rows go into DsDelphy's TblEstudioCategoria, which belongs to a different typed
            ' set from DsEstudioCategoria.
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' No As clause, so Object is returned, and no Implements clause. Runs on the caller's db
        ''' and leaves it open. It reads the row's idProteccionEmpresaMonitoreo,
        ''' proteccionExistenteMonitoreo, riesgoResidualMonitoreo and idMonitoreo fields, like the
        ''' other snapshot methods.
        ''' </summary>
        Public Function InsertarPerfilRiesgoMonitoreoPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)

            ' Same insert as InsertarDatosDePeYRrPorMonitoreoPorCategoria, but it reads the new
            ' key with SCOPE_IDENTITY. That key is returned; the row keeps its idEstudioCategoria.
            Dim commandSql As String = "INSERT INTO EstudioCategoriaMonitoreo (" &
                                       "	idEstudioCategoria, idProteccionEmpresaMonitoreo, proteccionExistenteMonitoreo, riesgoResidualMonitoreo, idMonitoreo)" &
                                       " VALUES (" &
                                       "@idEstudioCategoria, @idProteccionEmpresaMonitoreo, @proteccionExistenteMonitoreo, @riesgoResidualMonitoreo," &
                                       "	@idMonitoreo); SELECT SCOPE_IDENTITY(); "

            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosCategoria.idProteccionEmpresaMonitoreo)
            parameters(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosCategoria.proteccionExistenteMonitoreo)
            parameters(3) = New CmdParameter("@riesgoResidualMonitoreo", datosCategoria.riesgoResidualMonitoreo)
            parameters(4) = New CmdParameter("@idMonitoreo", datosCategoria.idMonitoreo)

            Dim resultado As Integer = CType(db.ExecuteScalar(commandSql, CommandType.Text, parameters), Integer)
            ' The Integer key is boxed into the Object result.
            Return resultado
        End Function
        ''' <summary>
        ''' No db is passed, so the locator's db is used and not closed. An id with no row updates
        ''' nothing and raises no error.
        ''' </summary>
        Public Sub ActualizacionDeUsuarioPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal idUsuario As Integer) _
                                        Implements IDaoCategoriaRiesgoEstudio.ActualizacionDeUsuarioPorIdEstudioCategoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Changes only the user recorded on the study category.
            Dim commandSql As String = "UPDATE EstudioCategoria SET idUsuario = @idUsuario " &
                                       "WHERE idEstudioCategoria = @idEstudioCategoria"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parameters(1) = New CmdParameter("@idUsuario", idUsuario)

            db.ExecuteCommand(commandSql, CommandType.Text, parameters)
        End Sub
        ''' <summary>
        ''' Returns promedioImpacto in place of the range text, and lists every category of the
        ''' study whether selected or not. Worked case: positions 3, NULL and 1 come back as NULL,
        ''' 1, 3. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarPosicionPorImpactoDeCategoriasPorEstudioPorChurman(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarPosicionPorImpactoDeCategoriasPorEstudioPorChurman

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same ordering as ConsultarPosicionPorImpactoDeCategoriasPorEstudio, but with no
            ' impact-range join, so categories without a range are still listed along with
            ' promedioImpacto.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, cr.descripcionCategoria, " &
                                             "ec.posicionCategoria, em.nombreEmpresa, e.nombreEstudio, " &
                                             "ec.promedioImpacto, ec.seleccionCategoria " &
                                             "FROM EstudioCategoria ec,CategoriaRiesgo cr, Empresa em, Estudio e " &
                                             "WHERE(ec.idEstudio = @idEstudio) AND" &
                                             " ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND" &
                                             " ec.idEstudio=e.idEstudio AND" &
                                             " e.idEmpresa=em.idEmpresa " &
                                             "ORDER BY ec.posicionCategoria ASC "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' seleccionCategoria is returned as stored, so it may be NULL here, unlike the
        ''' critical-category queries that wrap it in ISNULL. Every category of the study is listed,
        ''' ordered by category id. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriasParaSeleccionDeCriticasSinPriorizacion(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasParaSeleccionDeCriticasSinPriorizacion

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' textoImpactoCategoria is returned as an empty string so the rows carry the same
            ' column as the impact-range listings even though no range is joined.
            Dim query As String = "SELECT ec.idEstudioCategoria, ec.seleccionCategoria, '' as textoImpactoCategoria, cr.idCategoriaRiesgo, cr.descripcionCategoria " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo cr " &
                                  "WHERE ec.idEstudio = @idEstudio" &
                                  " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo " &
                                  "ORDER BY cr.idCategoriaRiesgo "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        Public Function ConsultarCategoriaPriorizadaEnPlaneacion(ByVal idEmpresa As String, ByVal ano As Integer, ByVal idTrabajo As Integer, ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriaPriorizadaEnPlaneacion

            ' The db comes from the locator and is not closed.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Category priority for audit planning. The inner query scores each risk factor per
            ' category. pesoFactor = ponderacionFactor * SUM(pesoRespuestas) / 100, and Resultado
            ' = pesoCategoriaFactor / 100 * pesoFactor. For example, ponderacion 20, answer
            ' weights summing to 50 and pesoCategoriaFactor 40 give pesoFactor 10.00 and Resultado
            ' 4.00. The 100.00 literals make these decimal divisions rather than integer ones. The
            ' outer query sums Resultado per category, drops totals that round to 0.00, and
            ' numbers the rest 1, 2, 3... from the highest total. Row_Number gives tied totals
            ' distinct positions in no fixed order.
            Dim query As String = "SELECT idEstudioCategoria, idCategoriaRiesgo, descripcionCategoria, seleccionCategoria, Cast(Row_Number() OVER (ORDER BY CONVERT(Decimal(10,2), SUM(Resultado)) DESC) AS Int) AS posicionCategoria " &
                                  "FROM (SELECT idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, ponderacionfactor, CategoriaRiesgo.descripcionCategoria, " &
                                        "EstudioCategoria.idEstudioCategoria, EstudioCategoria.seleccionCategoria, SUM(pesoRespuestas) AS puntajeObtenido, " &
                                        "(ponderacionFactor * SUM(pesoRespuestas)) / 100.00 AS pesoFactor, TrabajoAuditoria.idTipoAuditoria, " &
                                        "ModeloCategoria.idCategoriaRiesgo, FactorRiesgoCategoriaInternas.pesoCategoriaFactor, " &
                                        "(FactorRiesgoCategoriaInternas.pesoCategoriaFactor / 100.00) * ((ponderacionFactor * SUM(pesoRespuestas)) / 100.00 ) AS Resultado " &
                                         "FROM RespuestaFactorRiesgoTrabajoAud INNER JOIN " &
                                       "FactorRiesgoTipoAuditoria ON RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso = FactorRiesgoTipoAuditoria.idFactorRiesgo INNER JOIN " &
                                       "FactorRiesgoCategoriaInternas ON FactorRiesgoCategoriaInternas.idFactorRiesgo = RespuestaFactorRiesgoTrabajoAud.idFactorRiesgoProceso INNER JOIN " &
                                       "ModeloCategoria ON FactorRiesgoCategoriaInternas.idModeloCategoria = ModeloCategoria.idModeloCategoria INNER JOIN " &
                                       "CategoriaRiesgo ON ModeloCategoria.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo INNER JOIN " &
                                       "TrabajoAuditoria ON TrabajoAuditoria.idTrabajoAuditoria = RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria INNER JOIN " &
                                       "EstudioCategoria ON CategoriaRiesgo.idCategoriaRiesgo = EstudioCategoria.idCategoriaRiesgo INNER JOIN " &
                                       "Estudio ON Estudio.idEstudio = EstudioCategoria.idEstudio INNER JOIN " &
                                       "INT_AuditoriaEstudio ON TrabajoAuditoria.idTrabajoAuditoria = INT_AuditoriaEstudio.idTrabajo AND Estudio.idEstudio = INT_AuditoriaEstudio.idEstudio AND " &
                                       "INT_AuditoriaEstudio.annoFiscal = FactorRiesgoTipoAuditoria.annoFiscal " &
                                       "WHERE RespuestaFactorRiesgoTrabajoAud.idEmpresa = @idEmpresa " &
                                       "AND RespuestaFactorRiesgoTrabajoAud.annoFiscal = @annoFiscal " &
                                       "AND FactorRiesgoTipoAuditoria.idEmpresa = @idEmpresa " &
                                       "AND FactorRiesgoTipoAuditoria.annoFiscal = @annoFiscal " &
                                       "AND FactorRiesgoCategoriaInternas.annoFiscal = @annoFiscal " &
                                       "AND FactorRiesgoCategoriaInternas.idEmpresa = @idEmpresa " &
                                       "AND FactorRiesgoCategoriaInternas.idTipoAuditoria = TrabajoAuditoria.idTipoAuditoria " &
                                       "AND FactorRiesgoTipoAuditoria.idTipoAuditoria = TrabajoAuditoria.idTipoAuditoria " &
                                       "AND RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria = IsNull(@idTrabajo, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria) " &
                                       "AND Estudio.idEstudio = @idEstudio " &
                                       "GROUP BY idFactorRiesgoProceso, RespuestaFactorRiesgoTrabajoAud.idTrabajoAuditoria, CategoriaRiesgo.descripcionCategoria, EstudioCategoria.idEstudioCategoria, " &
                                       "EstudioCategoria.seleccionCategoria, RespuestaFactorRiesgoTrabajoAud.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal, ponderacionFactor, " &
                                       "TrabajoAuditoria.idTipoAuditoria, Modelocategoria.idCategoriaRiesgo, FactorRiesgoCategoriaInternas.pesoCategoriaFactor, FactorRiesgoCategoriaInternas.idEmpresa, RespuestaFactorRiesgoTrabajoAud.annoFiscal) AS MatrizDePlaneacion " &
                                       "GROUP BY idCategoriaRiesgo, descripcionCategoria, idTrabajoAuditoria, idEmpresa, annoFiscal, idEstudioCategoria, seleccionCategoria " &
                                       "HAVING CONVERT(decimal(10,2), SUM(Resultado)) > 0 "

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(3) As CmdParameter
            ' idEmpresa is passed as a String here, and @annoFiscal is bound from the ano
            ' argument. The query compares @idEmpresa against three tables and @annoFiscal against
            ' three tables, so every factor table must hold rows for the same company and fiscal
            ' year.
            parametros(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parametros(1) = New CmdParameter("@annoFiscal", ano)
            ' The query uses IsNull(@idTrabajo, ...), so only a NULL value for @idTrabajo would
            ' match every audit job. Any non-NULL value, 0 included, filters to that single job.
            parametros(2) = New CmdParameter("@idTrabajo", idTrabajo)
            parametros(3) = New CmdParameter("@idEstudio", idEstudio)
            ' Worked case for the HAVING: a category total of 0.004 converts to 0.00 and is
            ' dropped, while 0.005 rounds to 0.01 and stays.
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function

        ''' <summary>
        ''' Worked case: a selected category is linked to threats 9 and 12, and only 9 has seleccion
        ''' = 1 in the study, so the category returns once. If neither threat is selected, the
        ''' category is left out. identificadorDescripcion uses three spaces as the separator, like
        ''' ConsultarCategoriasCriticasPorEstudio. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' DISTINCT is needed because joining threats repeats the category once per threat.
            ' Only selected categories with at least one threat selected in the study are
            ' returned.
            Dim query As String = "SELECT distinct ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, " &
                                  " CONVERT(VARCHAR,ec.idCategoriaRiesgo)+'   '+ c.descripcionCategoria AS identificadorDescripcion, c.descripcionCategoria, ISNULL(ec.seleccionCAtegoria,0)as seleccionCategoria " &
                                 " FROM EstudioCategoria ec, CategoriaRiesgo c, RiesgoAmenazaEstudio rae, EstudioAmenaza ea, RiesgoAmenaza ra " &
                                 "WHERE(ec.idEstudio = @idEstudio) AND ec.seleccionCategoria = 1 AND" &
                                 " ec.idCategoriaRiesgo=c.idCategoriaRiesgo AND" &
                                 " ec.idEstudioCategoria = rae.idEstudioCategoria AND" &
                                 " rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND" &
                                 " ra.idAmenaza = ea.idAmenaza AND" &
                                 " ea.idEstudio = ec.idEstudio AND" &
                                 " ea.seleccion= 1" &
                                 " ORDER BY ec.idCategoriaRiesgo"
            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' The extra ra.idCategoriaRiesgo = c.idCategoriaRiesgo test drops links whose
        ''' RiesgoAmenaza row names a category other than the study category's own. Worked case: the
        ''' study category for category 5, linked to a RiesgoAmenaza row of category 7, gets no row
        ''' from that link. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same as ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante, plus a
            ' check that the threat link belongs to the same category (ra.idCategoriaRiesgo).
            ' identificadorDescripcion uses " -  " as separator here.
            Dim query As String = "SELECT DISTINCT ec.idEstudioCategoria, ec.idCategoriaRiesgo, ec.idEstudio, CONVERT(VARCHAR,ec.idCategoriaRiesgo)+' -  '+ c.descripcionCategoria AS identificadorDescripcion, c.descripcionCategoria, ISNULL(ec.seleccionCAtegoria,0)as seleccionCategoria " &
                      "FROM EstudioCategoria ec, CategoriaRiesgo c, " &
                      "RiesgoAmenaza ra, RiesgoAmenazaEstudio rae, EstudioAmenaza ea " &
                      "WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1 AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                      "AND ec.idEstudioCategoria = rae.idEstudioCategoria " &
                      "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " &
                      "AND ra.idAmenaza = ea.idAmenaza " &
                      "AND ra.idCategoriaRiesgo = c.idCategoriaRiesgo " &
                      "AND ec.idEstudio = ea.idEstudio " &
                      "AND ea.seleccion = 1 " &
                      "ORDER BY ec.idCategoriaRiesgo"
            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function
        ''' <summary>
        ''' Areas qualify through EstudioOficinaAuditoria, not the current-monitoring areas.
        ''' PlanAuditoria is joined only to require that the plan exists, and no plan id is
        ''' filtered, so areas of any audit plan qualify. Worked case: threat A in two areas plus
        ''' threat B in one gives TotalAmenazas 2. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarDatosCategoriasPertenecientesAuditoriaCumplControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarDatosCategoriasPertenecientesAuditoriaCumplControles
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The audit columns are renamed to the monitoring column names so they fill the same
            ' TblEstudioCategoria fields. Only threats with a recorded
            ' proteccionExistenteAuditoria count, and TotalAmenazas counts each EstudioAmenaza
            ' once.
            Dim query As String = "SELECT DISTINCT ec.idEstudioCategoria, c.idCategoriaRiesgo, (CONVERT(VARCHAR, c.idCategoriaRiesgo)+ ' - ' + c.descripcionCategoria) as descripcionCategoria" &
                                  ", ISNULL(ec.idProteccionEmpresaAuditoria, 0) as idProteccionEmpresaMonitoreo, ec.proteccionExistenteAuditoria as proteccionExistenteMonitoreo" &
                                  ", ec.riesgoResidualAuditoria as riesgoResidualMonitoreo, COUNT(DISTINCT ea.idEstudioAmenaza) as TotalAmenazas " &
                                  "FROM EstudioCategoria ec, CategoriaRiesgo c, AreaCategoria ac, EstudioOficinaAuditoria eo, PlanAuditoria p, RiesgoAmenaza ra, RiesgoAmenazaEstudio rae, EstudioAmenaza ea, EstudioAmenazaArea eaa " &
                                  "WHERE ec.idEstudio = @idEstudio AND ec.seleccionCategoria = 1 " &
                                  "AND ec.idCategoriaRiesgo=c.idCategoriaRiesgo " &
                                  "AND ec.idEstudioCategoria = ac.idEstudioCategoria " &
                                  "AND ac.idEstudioArea = eo.idEstudioArea " &
                                  "AND eo.idPlanAuditoria = p.idPlanAuditoria " &
                                  "AND eo.idEstudioArea = eaa.idEstudioArea " &
                                  "AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza " &
                                  "AND ea.tieneControl = 1 " &
                                  "AND ea.idAmenaza = ra.idAmenaza " &
                                  "AND ra.idRiesgoAmenaza = rae.idRiesgoAmenaza " &
                                  "AND rae.idEstudioCategoria = ec.idEstudioCategoria " &
                                  "AND ea.proteccionExistenteAuditoria IS NOT NULL " &
                                  "GROUP BY ec.idEstudioCategoria, c.idCategoriaRiesgo, c.descripcionCategoria" &
                                  ", ec.idProteccionEmpresaAuditoria, ec.proteccionExistenteAuditoria, ec.riesgoResidualAuditoria"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Runs on the caller's db and returns one row or none. When no controlled threat has the
        ''' joined rows, no row comes back, rather than 0. Only porcentajePE is selected, and no
        ''' residual-risk value is returned.
        ''' </summary>
        Public Function ConsultarPorcentajesPEAndRRAuditoriaCumplControlesPorCategoriaRiesgo(idEstudioCategoria As Integer, ByVal db As IDataBase) As LogicaNegocio.DsRiesgoAmenazaEstudio Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarPorcentajesPEAndRRAuditoriaCumplControlesPorCategoriaRiesgo
            ' Same average as the monitoring version, but over proteccionExistenteAuditoria. For
            ' example, 60 and 65 give 62.5. Threats without the joined protection and
            ' inherent-risk rows are not averaged.
            Dim query As String = "SELECT ec.idEstudioCategoria, cr.idCategoriaRiesgo,cr.descripcionCategoria, ec.idEstudio, ROUND(AVG(CONVERT(float,ea.proteccionExistenteAuditoria)),2) AS porcentajePE" &
                        " FROM RiesgoAmenazaEstudio rae,CategoriaRiesgo cr, EstudioCategoria ec, EstudioAmenaza ea, RiesgoAmenaza ra" &
                          ", ProtExistenteRiesgoResidualEmpresa pee, ProtExistenteRiesgoResidual pe, RiesgoInherente ri" &
                          " WHERE ec.idEstudioCategoria = @idEstudioCategoria" &
                          " AND ea.idProteccionEmpresaAuditoria = pee.idProteccionEmpresa" &
                          " AND pee.idProteccion = pe.idProteccion" &
                          " AND ea.idRiesgoInherente = ri.idRiesgo" &
                          " AND rae.idEstudioCategoria = ec.idEstudioCategoria" &
                          " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                          " AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo" &
                          " AND ec.seleccionCategoria = 1" &
                          " AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza" &
                          " AND ea.idAmenaza = ra.idAmenaza" &
                          " AND ea.idEstudio = ec.idEstudio" &
                          " AND ea.tieneControl = 1" &
                          " GROUP BY ec.idEstudioCategoria, cr.idCategoriaRiesgo,cr.descripcionCategoria, ec.idEstudio"

            Dim ds As New DsRiesgoAmenazaEstudio
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblRiesgoAmenazaEstudio.Merge(local.Tables(0))
            Return ds
        End Function


        ''' <summary>
        ''' Runs on the caller's db and leaves it open. A key with no EstudioCategoria row updates
        ''' nothing. The insert and update methods for EstudioCategoriaAuditoria read the row's
        ''' Monitoreo-named fields instead, so a row used for both kinds of call needs both sets of
        ''' fields filled.
        ''' </summary>
        Public Sub ActualizarPerfilRiesgoAuditoriaCumplControlesPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ActualizarPerfilRiesgoAuditoriaCumplControlesPorCategoria

            ' Stores the category's audit result on EstudioCategoria. It fills the audit columns
            ' from the row's idProteccionEmpresa, porcentajePE and porcentajeRR fields, the same
            ' row fields the monitoring version uses.
            Dim commandSql As String = "UPDATE EstudioCategoria SET " &
                                       "idProteccionEmpresaAuditoria = @idProteccionEmpresaAuditoria" &
                                       ", proteccionExistenteAuditoria = @proteccionExistenteAuditoria" &
                                       ", riesgoResidualAuditoria = @riesgoResidualAuditoria" &
                                       " WHERE idEstudioCategoria = @idEstudioCategoria"

            Dim parameters(3) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosCategoria.idProteccionEmpresa)
            parameters(2) = New CmdParameter("@proteccionExistenteAuditoria", datosCategoria.porcentajePE)
            parameters(3) = New CmdParameter("@riesgoResidualAuditoria", datosCategoria.porcentajeRR)

            db.ExecuteCommand(commandSql, CommandType.Text, parameters)

        End Sub

        ''' <summary>
        ''' Runs on the caller's db. The columns come from EstudioCategoriaAuditoria, and Merge adds
        ''' them to TblEstudioCategoria when missing. The existence check rests only on the row
        ''' count.
        ''' </summary>
        Public Function ConsultarCategoriaEnEstudioCategoriaAuditoria(ByVal idEstudioCategoria As Integer, ByVal idPlanAuditoria As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriaEnEstudioCategoriaAuditoria

            ' Existence check for one category and audit plan. An empty table means the PE/RR
            ' result must be inserted, not updated.
            Dim query As String = "SELECT * FROM EstudioCategoriaAuditoria " &
                                  "WHERE idEstudioCategoria = @idEstudioCategoria" &
                                  " AND idPlanAuditoria = @idPlanAuditoria"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(1) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            parametros(1) = New CmdParameter("@idPlanAuditoria", idPlanAuditoria)

            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds

        End Function

        ''' <summary>
        ''' Call this only after ConsultarCategoriaEnEstudioCategoriaAuditoria found no row for the
        ''' pair. The INSERT itself does not check for an existing one. Runs on the caller's db and
        ''' leaves it open.
        ''' </summary>
        Public Sub InsertarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.InsertarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria

            ' The row's monitoring fields are reused for the audit columns. idMonitoreo carries
            ' the plan id, and idProteccionEmpresaMonitoreo, proteccionExistenteMonitoreo and
            ' riesgoResidualMonitoreo carry the audit values. The identity returned by the batch
            ' is discarded.
            Dim commandSql As String = "INSERT INTO EstudioCategoriaAuditoria (" &
                                       "	idEstudioCategoria, idProteccionEmpresaAuditoria," &
                                       "	proteccionExistenteAuditoria, riesgoResidualAuditoria, idPlanAuditoria)" &
                                       " VALUES(" &
                                       "	@idEstudioCategoria, @idProteccionEmpresaAuditoria," &
                                       "	@proteccionExistenteAuditoria, @riesgoResidualAuditoria," &
                                       "	@idPlanAuditoria); SELECT @@Identity; "

            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosCategoria.idProteccionEmpresaMonitoreo)
            parameters(2) = New CmdParameter("@proteccionExistenteAuditoria", datosCategoria.proteccionExistenteMonitoreo)
            parameters(3) = New CmdParameter("@riesgoResidualAuditoria", datosCategoria.riesgoResidualMonitoreo)
            parameters(4) = New CmdParameter("@idPlanAuditoria", datosCategoria.idMonitoreo)

            db.ExecuteScalar(commandSql, CommandType.Text, parameters)
        End Sub

        Public Sub ActualizarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ActualizarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria

            ' Matches on idEstudioCategoria and idPlanAuditoria together. When the pair has no
            ' row, nothing is updated and no error is raised. Check with
            ' ConsultarCategoriaEnEstudioCategoriaAuditoria first.
            Dim commandSql As String = "UPDATE EstudioCategoriaAuditoria SET " &
                                       "idProteccionEmpresaAuditoria = @idProteccionEmpresaAuditoria" &
                                       ", proteccionExistenteAuditoria = @proteccionExistenteAuditoria" &
                                       ", riesgoResidualAuditoria = @riesgoResidualAuditoria" &
                                       " WHERE idEstudioCategoria = @idEstudioCategoria AND idPlanAuditoria = @idPlanAuditoria"

            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioCategoria", datosCategoria.idEstudioCategoria)
            parameters(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosCategoria.idProteccionEmpresaMonitoreo)
            parameters(2) = New CmdParameter("@proteccionExistenteAuditoria", datosCategoria.proteccionExistenteMonitoreo)
            parameters(3) = New CmdParameter("@riesgoResidualAuditoria", datosCategoria.riesgoResidualMonitoreo)
            parameters(4) = New CmdParameter("@idPlanAuditoria", datosCategoria.idMonitoreo)

            db.ExecuteCommand(commandSql, CommandType.Text, parameters)

        End Sub

        ''' <summary>
        ''' Every join is inner, so a category is listed only when it has an
        ''' EstudioCategoriaAuditoria row for the plan and its protection row has both descriptions.
        ''' Rows come in idCategoriaRiesgo order. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarPorcentajeCumplimientoControlesPorCategorias(ByVal idPlanAuditoria As Integer) As LogicaNegocio.DsEstudioCategoria Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarPorcentajeCumplimientoControlesPorCategorias

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The audit values are again aliased to the monitoring column names.
            ' proteccionExistente and riesgoResidual are built as "value-text" from the same
            ' valorProteccion. For example, 3 and "Alta" give "3-Alta".
            Dim query As String = "SELECT c.idCategoriaRiesgo, ec.idEstudioCategoria, c.descripcionCategoria, " &
                                  " eca.proteccionExistenteAuditoria as proteccionExistenteMonitoreo, " &
                                  " eca.riesgoResidualAuditoria as riesgoResidualMonitoreo, " &
                                  "(CONVERT(Varchar, p.valorProteccion) + '-' + CONVERT(varchar,dp.texto)) as proteccionExistente, " &
                                  "(CONVERT(Varchar, p.valorProteccion) + '-' + CONVERT(varchar,dr.texto)) as riesgoResidual " &
                                  "FROM CategoriaRiesgo c, EstudioCategoriaAuditoria eca, EstudioCategoria ec, " &
                                  "ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, DescripcionModificada dr, " &
                                  "DescripcionModificada dp " &
                                  "WHERE eca.idPlanAuditoria = @idPlanAuditoria " &
                                  "AND eca.idProteccionEmpresaAuditoria = pe.idProteccionEmpresa " &
                                  "AND pe.idProteccion = p.idProteccion " &
                                  "AND pe.idDescripcionRR = dr.idDescripcion " &
                                  "AND pe.idDescripcionPE = dp.idDescripcion " &
                                  "AND eca.idEstudioCategoria = ec.idEstudioCategoria " &
                                  "AND ec.idCategoriaRiesgo = c.idCategoriaRiesgo " &
                                  "ORDER BY c.idCategoriaRiesgo"

            Dim ds As New DsEstudioCategoria
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idPlanAuditoria", idPlanAuditoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblEstudioCategoria.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Worked case: a finding recorded against a threat audited in the plan's offices returns
        ''' once, even if the threat reaches the category through several RiesgoAmenaza links. The
        ''' EstudioEscenario join requires the scenario row to exist, though none of its columns are
        ''' read. The db comes from the locator and is not closed.
        ''' </summary>
        Public Function ConsultarHallazgosCumplControlesPorCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsHallazgoCumplimientoControl Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarHallazgosCumplControlesPorCategoria

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' DISTINCT removes repeats caused by joining through threats and scenarios. A category
            ' with no EscenarioCategoria row returns no findings, because that join is inner.
            Dim query As String = "SELECT DISTINCT h.idHallazgoCumplimientoControl, h.descripcionHallazgo " &
                                  "FROM HallazgoCumplimientoControl h, EstudioOficinaAuditoria eoa, EstudioAmenazaOficinaAuditoria eao, EstudioCategoriaAuditoria eea" &
                                  ", RiesgoAmenazaEstudio rae, RiesgoAmenaza ra, EstudioCategoria ec, EscenarioCategoria ee, EstudioEscenario e, EstudioAmenaza ea" &
                                  " WHERE eea.idEstudioCategoria = @idEstudioCategoria" &
                                  " AND eea.idPlanAuditoria = eoa.idPlanAuditoria" &
                                  " AND eao.idEstudioOficinaAuditoria = eoa.idEstudioOficinaAuditoria" &
                                  " AND h.idEstudioAmenazaAuditoria = eao.idEstudioAmenazaAuditoria" &
                                  " AND eea.idEstudioCategoria = rae.idEstudioCategoria" &
                                  " AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza" &
                                  " AND ec.idEstudioCategoria = eea.idEstudioCategoria" &
                                  " AND ee.idEstudioCategoria = eea.idEstudioCategoria" &
                                  " AND ee.idEstudioEscenario = e.idEstudioEscenario" &
                                  " AND ra.idAmenaza = ea.idAmenaza" &
                                  " AND ea.idEstudioAmenaza = eao.idEstudioAmenaza"

            Dim ds As New DsHallazgoCumplimientoControl
            Dim local As New DataSet
            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            db.ExecuteQuery(local, query, CommandType.Text, parametros)
            ds.TblHallazgoCumplimientoControl.Merge(local.Tables(0))
            Return ds
        End Function

        ''' <summary>
        ''' Counts gaps, not categories. Each selected category with no RiesgoAmenazaEstudio row
        ''' adds 1. Each link whose RiesgoAmenaza row is missing or has a NULL idAmenaza also adds
        ''' 1. Worked case: four selected categories, one with no links and one with two unmatched
        ''' links, give 3. The CategoriaRiesgo join is never tested, so it does not change the
        ''' count.
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoSinAmenaza(ByVal idEstudio As Integer) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultarCategoriaRiesgoSinAmenaza

            ' The db comes from the locator and is not closed.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'Se adiciona condicional por categoria seleccionada AND EstudioCategoria.seleccionCategoria = 1
            Dim queryCommand As String = "SELECT COUNT(1) " &
            "FROM EstudioCategoria " &
            "LEFT JOIN RiesgoAmenazaEstudio ON EstudioCategoria.idEstudioCategoria = RiesgoAmenazaEstudio.idEstudioCategoria " &
            "LEFT JOIN RiesgoAmenaza ON RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza " &
            "LEFT JOIN CategoriaRiesgo ON RiesgoAmenaza.idCategoriaRiesgo = CategoriaRiesgo.idCategoriaRiesgo " &
            "WHERE EstudioCategoria.idEstudio = @idEstudio AND EstudioCategoria.seleccionCategoria = 1 AND RiesgoAmenaza.idAmenaza IS NULL "

            Dim parametros(0) As CmdParameter
            parametros(0) = New CmdParameter("@idEstudio", idEstudio)
            ' ExecuteScalar returns an Object, and it is converted to Integer by the assignment.
            ' COUNT always yields one row, so the value is never empty.
            Return db.ExecuteScalar(queryCommand, CommandType.Text, parametros)

        End Function

        ''' <summary>
        ''' The impact ranges the categories of the study were evaluated with, lowest first.
        ''' </summary>
        Public Function ConsultaReporteDelphyUno(ByVal idEstudio As Integer) As DsRangoImpacto Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.ConsultaReporteDelphyUno
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The cast drops any fractional part of valorHasta, so 10.7 is returned as 10.
            ' idRangoImpacto breaks ties in the ordering, so equal limits still come back in a
            ' fixed order.
            Dim sql As String = "SELECT idRangoImpacto, idEstudio, idImpactoCategoria, CAST(valorHasta AS INT) AS valorHasta " & _
                " FROM RangoImpacto WHERE idEstudio = @idEstudio ORDER BY valorHasta, idRangoImpacto"
            ' New CmdParameter(0) {} creates a one-element array, the same as Dim params(0).
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' rangos is the typed result, and ds only receives the raw rows.
            Dim rangos As New DsRangoImpacto
            Dim ds As New DataSet
            ' Try/Finally has no Catch, so a failing query still closes the db and the exception
            ' then reaches the caller.
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' The Merge runs after Close, because ds already holds the rows in memory.
            rangos.TblRangoImpacto.Merge(ds.Tables(0))
            Return rangos
        End Function

        ''' <summary>
        ''' One impact range of the study, up to valorHasta. Runs on the caller's db. Returns its id.
        ''' </summary>
        Public Function InsertarRangoImpacto(ByVal idEstudio As Integer, ByVal idImpactoCategoria As Integer, ByVal valorHasta As Integer, ByVal db As IDataBase) As Integer Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.InsertarRangoImpacto
            ' Runs on the caller's db and leaves it open, so several ranges can be inserted on one
            ' db, for instance after EliminarRangosImpactoPorEstudio cleared the study's old ones.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idImpactoCategoria", idImpactoCategoria)
            params(2) = New CmdParameter("@valorHasta", valorHasta)
            ' SCOPE_IDENTITY gives the key from this INSERT, and CType narrows its decimal value
            ' to Integer.
            Return CType(db.ExecuteScalar("INSERT INTO RangoImpacto (idEstudio, idImpactoCategoria, valorHasta) VALUES (@idEstudio, @idImpactoCategoria, @valorHasta); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params), Integer)
        End Function

        ''' <summary>
        ''' Deletes the impact ranges of the study. Runs on the caller's db.
        ''' </summary>
        Public Sub EliminarRangosImpactoPorEstudio(ByVal idEstudio As Integer, ByVal db As IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoCategoriaRiesgoEstudio.EliminarRangosImpactoPorEstudio
            ' Removes every range of the study in one statement, and a study with none deletes
            ' nothing. If the delete succeeds, categories whose idRangoImpacto named a removed
            ' range no longer match the inner joins of ConsultarRangoImpactoDeCategoriasPorEstudio
            ' and ConsultaRangosDeEvaluacion.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteCommand("DELETE FROM RangoImpacto WHERE idEstudio = @idEstudio", CommandType.Text, params)
        End Sub

    End Class
End Namespace
