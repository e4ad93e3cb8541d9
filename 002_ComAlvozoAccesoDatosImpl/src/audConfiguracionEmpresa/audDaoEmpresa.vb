' Handles data access for companies in Empresa and for their yearly selection into an audit plan
' in EmpresasSeleccionadasPlanAnual. Each public method gets the database service from
' LocalizadorAccesoDatos and runs one parameterized SQL text. It then either merges the first
' result table into a new typed dataset or returns a key or a row count. GuardarEmpresa sends the
' first company row to InsertarEmpresa or ActualizarEmpresa by its id, and both apply the same
' rule: zero ids and an empty contact become NULL. Only EliminarEmpresasSeleccionadas catches
' errors and closes the database object itself.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
    Public Class audDaoEmpresa
        Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa


        ''' <summary>
        ''' Finds companies that carry the given name but have a different id. An empty TblEmpresa
        ''' therefore means no other company uses that name. For example, renaming company 5 to a
        ''' name held only by company 5 returns nothing.
        ''' </summary>
        Function ConsultarNombreEmpresaporNombreyId(ByVal nombreEmpresa As String, ByVal idEmpresa As Integer) As DsEmpresa Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ConsultarNombreEmpresaporNombreyId
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "SELECT e.* FROM Empresa e WHERE e.nombreEmpresa = @nombreEmpresa  and e.idEmpresa<> @idEmpresa"

            'creando el conjunto de datos del query 1
            Dim dsEmpresa1 As New DsEmpresa
            Dim ds1 As New DataSet
            Dim args1(1) As AccesoDatos.CmdParameter
            'carga de parametros
            args1(0) = New CmdParameter("@nombreEmpresa", nombreEmpresa)
            args1(1) = New CmdParameter("@idEmpresa", idEmpresa)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            dsEmpresa1.TblEmpresa.Merge(ds1.Tables(0))
            Return dsEmpresa1
        End Function

        ''' <summary>
        ''' Matches the name against every company regardless of id, so any row returned means the
        ''' name already exists.
        ''' </summary>
        Function ConsultarNombreEmpresa(ByVal nombreEmpresa As String) As DsEmpresa Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ConsultarNombreEmpresa
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "SELECT e.* FROM Empresa e WHERE e.nombreEmpresa = @nombreEmpresa"

            'creando el conjunto de datos del query 1
            Dim dsEmpresa1 As New DsEmpresa
            Dim ds1 As New DataSet
            Dim args1(0) As AccesoDatos.CmdParameter
            'carga de parametros
            args1(0) = New CmdParameter("@nombreEmpresa", nombreEmpresa)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            dsEmpresa1.TblEmpresa.Merge(ds1.Tables(0))
            Return dsEmpresa1
        End Function

        ''' <summary>
        ''' Filters on the primary id, so the table holds that company's row, or no rows when the id
        ''' does not exist.
        ''' </summary>
        Function CargarEmpresa(ByVal idEmpresa As Integer) As DsEmpresa Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.CargarEmpresa
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "SELECT e.* FROM Empresa e WHERE e.idEmpresa = @idEmpresa"

            'creando el conjunto de datos del query 1
            Dim dsEmpresa1 As New DsEmpresa
            Dim ds1 As New DataSet
            Dim args1(0) As AccesoDatos.CmdParameter
            'carga de parametros
            args1(0) = New CmdParameter("@idEmpresa", idEmpresa)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            dsEmpresa1.TblEmpresa.Merge(ds1.Tables(0))
            Return dsEmpresa1
        End Function


        Function CargarProceso(ByVal idProceso As Integer) As DsTrabajosAuditoria Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.CargarProceso
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "SELECT e.* FROM TrabajoAuditoria e WHERE e.idTrabajoAuditoria = @idTrabajoAuditoria"

            'creando el conjunto de datos del query 1
            Dim dsTrabajos1 As New DsTrabajosAuditoria
            Dim ds1 As New DataSet
            Dim args1(0) As AccesoDatos.CmdParameter
            'carga de parametros
            args1(0) = New CmdParameter("@idTrabajoAuditoria", idProceso)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            dsTrabajos1.TblTrabajosAuditoria.Merge(ds1.Tables(0))
            Return dsTrabajos1
        End Function

        Public Function ObtenerMetodo() As LogicaNegocio.DsMetodoEvaluacion Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ObtenerMetodo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Returns every evaluation method with no filter, so the ExecuteQuery overload without
            ' parameters is used.
            Dim strQuery As String = "SELECT * FROM MetodoEvaluacion"

            Dim dsMetodoEvaluacion As New DsMetodoEvaluacion
            Dim ds As New DataSet
            db.ExecuteQuery(ds, strQuery, CommandType.Text)

            dsMetodoEvaluacion.TblMetodoEvaluacion.Merge(ds.Tables(0))
            Return dsMetodoEvaluacion
        End Function

        ''' <summary>
        ''' Chooses the write from the first row's id: a null or non-positive id inserts and a
        ''' positive id updates. For example, id 0 inserts and id 7 updates company 7.
        ''' IsidEmpresaNull is checked first because reading a null typed column raises an
        ''' exception. Only row 0 is saved, and any further rows are ignored.
        ''' </summary>
        Public Function GuardarEmpresa(ByVal empresa As DsEmpresa) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.GuardarEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            If Not empresa.TblEmpresa(0).IsidEmpresaNull() Then
                If empresa.TblEmpresa(0).idEmpresa > 0 Then
                    'se trata de una entidad existente
                    ' se debe actualizar los datos de la empresa
                    Return ActualizarEmpresa(empresa, db)
                Else
                    ' se trata de la creación de una entidad
                    Return InsertarEmpresa(empresa, db)
                End If
            Else
                ' se trata de la creación de una entidad
                Return InsertarEmpresa(empresa, db)
            End If

        End Function


        ''' <summary>
        ''' Inserts the first row of TblEmpresa and returns the new key. args(12) declares thirteen
        ''' parameters, indexes 0 to 12, one for each inserted column.
        ''' </summary>
        Private Function InsertarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer

            ''Inicializando los datos para ejecutar el query
            Dim strQuery As String
            Dim args(12) As AccesoDatos.CmdParameter
            Dim idEmpresa As Integer

            'verificacion  si el id del setor es cero
            strQuery = "INSERT INTO Empresa (" & _
                       "	idSector," & _
                       "	idTipoEmpresa," & _
                       "	nombreEmpresa," & _
                       "	descripcionEmpresa," & _
                       "	fechaConstitucion," & _
                       "	direccionPrincipal," & _
                       "	telefono," & _
                       "	idMetodo," & _
                       " codigo," & _
                       " auditora," & _
                       " contacto," & _
                       " pertenecePlan," & _
                       " idEmpresaAuditora) " & _
                       "VALUES(" & _
                       "	@idSector," & _
                       "	@idTipoEmpresa," & _
                       "	@nombreEmpresa," & _
                       "	@descripcionEmpresa," & _
                       "	@fechaConstitucion," & _
                       "	@direccionPrincipal," & _
                       "	@telefono," & _
                       "	@idMetodo," & _
                       " @codigo," & _
                       " @auditora," & _
                       " @contacto," & _
                       " @pertenecePlan," & _
                       " @idEmpresaAuditora); SELECT @@Identity; "

            ' A zero id is stored as NULL rather than 0. The same rule is applied to
            ' idTipoEmpresa, idMetodo and idEmpresaAuditora. For example, idSector 4 is stored as
            ' 4 and idSector 0 as NULL.
            If empresa.TblEmpresa(0).idSector <> 0 Then
                args(0) = New AccesoDatos.CmdParameter("@idSector", empresa.TblEmpresa(0).idSector)
            Else
                args(0) = New AccesoDatos.CmdParameter("@idSector", DBNull.Value)
            End If

            If empresa.TblEmpresa(0).idTipoEmpresa <> 0 Then
                'añadiendo los parametros para ejecutar el query
                args(1) = New AccesoDatos.CmdParameter("@idTipoEmpresa", empresa.TblEmpresa(0).idTipoEmpresa)
            Else
                'añadiendo los parametros para ejecutar el query
                args(1) = New AccesoDatos.CmdParameter("@idTipoEmpresa", DBNull.Value)
            End If

            'añadiendo los parametros para ejecutar el query
            args(2) = New AccesoDatos.CmdParameter("@nombreEmpresa", empresa.TblEmpresa(0).nombreEmpresa)
            ' These columns are passed as read from the row, with no zero or empty conversion.
            args(3) = New AccesoDatos.CmdParameter("@descripcionEmpresa", empresa.TblEmpresa(0).descripcionEmpresa)
            args(4) = New AccesoDatos.CmdParameter("@fechaConstitucion", empresa.TblEmpresa(0).fechaConstitucion)
            args(5) = New AccesoDatos.CmdParameter("@direccionPrincipal", empresa.TblEmpresa(0).direccionPrincipal)
            args(6) = New AccesoDatos.CmdParameter("@telefono", empresa.TblEmpresa(0).telefono)

            If empresa.TblEmpresa(0).idMetodo <> 0 Then
                args(7) = New AccesoDatos.CmdParameter("@idMetodo", empresa.TblEmpresa(0).idMetodo)
            Else
                args(7) = New AccesoDatos.CmdParameter("@idMetodo", DBNull.Value)
            End If
            args(8) = New AccesoDatos.CmdParameter("@codigo", empresa.TblEmpresa(0).codigo)
            args(9) = New AccesoDatos.CmdParameter("@auditora", empresa.TblEmpresa(0).auditora)

            'asignando el valor del contacto
            If empresa.TblEmpresa(0).contacto <> "" Then
                ' An empty contact is stored as NULL, in line with the zero-to-NULL rule for ids.
                args(10) = New AccesoDatos.CmdParameter("@contacto", empresa.TblEmpresa(0).contacto)
            Else
                args(10) = New AccesoDatos.CmdParameter("@contacto", DBNull.Value)
            End If
            args(11) = New AccesoDatos.CmdParameter("@pertenecePlan", empresa.TblEmpresa(0).pertenecePlan)

            If empresa.TblEmpresa(0).idEmpresaAuditora <> 0 Then
                args(12) = New AccesoDatos.CmdParameter("@idEmpresaAuditora", empresa.TblEmpresa(0).idEmpresaAuditora)
            Else
                args(12) = New AccesoDatos.CmdParameter("@idEmpresaAuditora", DBNull.Value)
            End If


            ' The batch ends with SELECT @@Identity, so ExecuteScalar returns the identity
            ' generated by the insert. It is converted to Integer, written into the row so the
            ' caller's dataset holds the new key, and returned.
            idEmpresa = db.ExecuteScalar(strQuery, CommandType.Text, args)
            empresa.TblEmpresa(0).idEmpresa = idEmpresa
            Return idEmpresa

        End Function


        ''' <summary>
        ''' Overwrites every column of the company whose id is in the first row, so a field left
        ''' empty or zero in the row replaces the stored value with empty or NULL. It returns the
        ''' row's id unchanged. ExecuteCommand's result is not examined, so an id matching no
        ''' company still returns that id.
        ''' </summary>
        Private Function ActualizarEmpresa(ByVal empresa As DsEmpresa, ByVal db As IDataBase) As Integer

            'Inicializando los datos para ejecutar el query
            Dim strQuery As String
            Dim args(13) As AccesoDatos.CmdParameter

            'verificacion  si el id del setor es cero
            strQuery = "UPDATE Empresa SET " & _
                       "idSector = @idSector, " & _
                       "idTipoEmpresa = @idTipoEmpresa, " & _
                       "nombreEmpresa = @nombreEmpresa, " & _
                       "descripcionEmpresa = @descripcionEmpresa, " & _
                       "fechaConstitucion = @fechaConstitucion, " & _
                       "direccionPrincipal = @direccionPrincipal, " & _
                       "telefono = @telefono, " & _
                       "idMetodo = @idMetodo, " & _
                       "codigo = @codigo, " & _
                       "auditora = @auditora, " & _
                       "contacto = @contacto, " & _
                       "pertenecePlan = @pertenecePlan, " & _
                       "idEmpresaAuditora = @idEmpresaAuditora " & _
                       "WHERE idEmpresa = @idEmpresa"

            'añadiendo los parametros para ejecutar el query
            args(0) = New AccesoDatos.CmdParameter("@idEmpresa", empresa.TblEmpresa(0).idEmpresa)

            ' The mapping mirrors InsertarEmpresa, so inserting and updating the same row store
            ' the same values.
            If empresa.TblEmpresa(0).idSector <> 0 Then
                args(1) = New AccesoDatos.CmdParameter("@idSector", empresa.TblEmpresa(0).idSector)
            Else
                args(1) = New AccesoDatos.CmdParameter("@idSector", DBNull.Value)
            End If

            If empresa.TblEmpresa(0).idTipoEmpresa <> 0 Then
                'añadiendo los parametros para ejecutar el query
                args(2) = New AccesoDatos.CmdParameter("@idTipoEmpresa", empresa.TblEmpresa(0).idTipoEmpresa)
            Else
                'añadiendo los parametros para ejecutar el query
                args(2) = New AccesoDatos.CmdParameter("@idTipoEmpresa", DBNull.Value)
            End If

            'añadiendo los parametros para ejecutar el query
            args(3) = New AccesoDatos.CmdParameter("@nombreEmpresa", empresa.TblEmpresa(0).nombreEmpresa)
            args(4) = New AccesoDatos.CmdParameter("@descripcionEmpresa", empresa.TblEmpresa(0).descripcionEmpresa)
            args(5) = New AccesoDatos.CmdParameter("@fechaConstitucion", empresa.TblEmpresa(0).fechaConstitucion)
            args(6) = New AccesoDatos.CmdParameter("@direccionPrincipal", empresa.TblEmpresa(0).direccionPrincipal)
            args(7) = New AccesoDatos.CmdParameter("@telefono", empresa.TblEmpresa(0).telefono)

            If empresa.TblEmpresa(0).idMetodo <> 0 Then
                args(8) = New AccesoDatos.CmdParameter("@idMetodo", empresa.TblEmpresa(0).idMetodo)
            Else
                args(8) = New AccesoDatos.CmdParameter("@idMetodo", DBNull.Value)
            End If
            args(9) = New AccesoDatos.CmdParameter("@codigo", empresa.TblEmpresa(0).codigo)
            args(10) = New AccesoDatos.CmdParameter("@auditora", empresa.TblEmpresa(0).auditora)

            'asignando el valor del contacto
            If empresa.TblEmpresa(0).contacto <> "" Then
                args(11) = New AccesoDatos.CmdParameter("@contacto", empresa.TblEmpresa(0).contacto)
            Else
                args(11) = New AccesoDatos.CmdParameter("@contacto", DBNull.Value)
            End If
            args(12) = New AccesoDatos.CmdParameter("@pertenecePlan", empresa.TblEmpresa(0).pertenecePlan)

            If empresa.TblEmpresa(0).idEmpresaAuditora <> 0 Then
                args(13) = New AccesoDatos.CmdParameter("@idEmpresaAuditora", empresa.TblEmpresa(0).idEmpresaAuditora)
            Else
                args(13) = New AccesoDatos.CmdParameter("@idEmpresaAuditora", DBNull.Value)
            End If

            ' The update reuses the db instance that GuardarEmpresa obtained.
            db.ExecuteCommand(strQuery, CommandType.Text, args)
            Return empresa.TblEmpresa(0).idEmpresa

        End Function


        ''' <summary>
        ''' Lists the companies audited by idEmpresa that are in the plan, together with a selection
        ''' flag for the given year. The LEFT JOIN yields the company's own id in
        ''' empresaseleccionplan when it has a selection row for that year, and 0 otherwise. For
        ''' example, if companies 10 and 11 are audited and only 10 is selected, the values are 10
        ''' and 0. The year test sits in the ON clause, so selections from other years never hide a
        ''' company. The join does not test the selecting company column. A missing contact becomes
        ''' a single space, and a company without a sector still appears because of the second LEFT
        ''' JOIN.
        ''' </summary>
        Function ConsultarEmpresasporAuditar(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ConsultarEmpresasporAuditar
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = "   SELECT Empresa.idEmpresa, Empresa.nombreEmpresa, ISNULL(Empresa.contacto, ' ') as contacto ," & _
            "Empresa.idSector,SectorEconomico.nombreSector,ISNULL(EmpresasSeleccionadasPlanAnual.idEmpresaSel,0) as empresaseleccionplan " & _
            "            FROM Empresa LEFT JOIN EmpresasSeleccionadasPlanAnual " & _
            "       ON Empresa.idEmpresa= EmpresasSeleccionadasPlanAnual.idEmpresaSel" & _
            "       AND EmpresasSeleccionadasPlanAnual.annoFiscal=@annoFiscal " & _
            " LEFT JOIN sectorEconomico ON Empresa.idSector = SectorEconomico.idSector " & _
            "WHERE idEmpresaAuditora = @idEmpresa " & _
            " AND pertenecePlan = 1 "
            'creando el conjunto de datos del query 1
            Dim dsEmpresa1 As New DsEmpresa
            Dim ds1 As New DataSet
            Dim args1(1) As AccesoDatos.CmdParameter
            'carga de parametros

            args1(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args1(1) = New CmdParameter("@annofiscal", annoFiscal)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            ' Column names such as empresaseleccionplan and nombreSector come from the SQL
            ' aliases, and Merge adds them if TblEmpresa lacks them.
            dsEmpresa1.TblEmpresa.Merge(ds1.Tables(0))
            Return dsEmpresa1
        End Function

        ''' <summary>
        ''' Deletes the selection row that matches the auditing company, the year and the selected
        ''' company. It returns ExecuteNonQuery's count, 1 when the row was removed and 0 when none
        ''' matched. Any exception returns -1, so callers can tell a failure from a missing row.
        ''' </summary>
        Function EliminarEmpresasSeleccionadas(ByVal IdEmpresa As Integer, ByVal annofiscal As Integer, ByVal IdEmpresaSeleccionada As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.EliminarEmpresasSeleccionadas
            'crear un objecto de base de datos
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strQuery1 As String = "DELETE FROM EmpresasSeleccionadasPlanAnual WHERE " & _
            " IdEmpresa = @idEmpresa AND annoFiscal = @annofiscal " & _
            " AND idEmpresaSel= @idEmpresaSeleccionada "
            Try

                Dim idRelacion As Integer
                Dim args1(2) As CmdParameter
                args1(0) = New CmdParameter("@idEmpresa", IdEmpresa)
                args1(1) = New CmdParameter("@annofiscal", annofiscal)
                args1(2) = New CmdParameter("@idEmpresaSeleccionada", IdEmpresaSeleccionada)
                idRelacion = db.ExecuteNonQuery(strQuery1, CommandType.Text, args1)
                Return idRelacion

            Catch ex As Exception
                Return -1
            Finally
                ' The Finally block runs after the return value is computed but before the method
                ' exits, so the database object is closed on success and on failure.
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Adds one selection row from the given row's idEmpresa, idEmpresaSel and idSector for the
        ''' given year, and returns ExecuteNonQuery's count, 1 on success. Nothing here checks for
        ''' an existing identical row, and exceptions reach the caller.
        ''' </summary>
        Function GuardarEmpresasSeleccionadas(ByVal fila As DsEmpresa.TblEmpresaRow, ByVal annoFiscal As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.GuardarEmpresasSeleccionadas

            'seleccion de origen de datos
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' instrucciones SQL para insertar datos
            Dim strQuery As String
            Dim args(3) As AccesoDatos.CmdParameter

            ''guardando los valores de la empresa
            strQuery = "INSERT INTO EmpresasSeleccionadasPlanAnual " & _
            "      (idEmpresaSel, idEmpresa, annoFiscal, idSector) " & _
            "VALUES(@idEmpresaSel, @idEmpresa, @annoFiscal, @idSector);  "

            args(0) = New AccesoDatos.CmdParameter("@idEmpresa", fila.idEmpresa)
            args(1) = New AccesoDatos.CmdParameter("@annoFiscal", annoFiscal)
            args(2) = New AccesoDatos.CmdParameter("@idEmpresaSel", fila.idEmpresaSel)
            args(3) = New AccesoDatos.CmdParameter("@idSector", fila.idSector)
            Return db.ExecuteNonQuery(strQuery, CommandType.Text, args)

        End Function

        Function ReporteEmpresasAuditadasPorEntidad(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresaXAuditar Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ReporteEmpresasAuditadasPorEntidad
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = " SELECT EmpresasSeleccionadasPlanAnual.idEmpresasel, nombreEmpresa, ISNULL(contacto, ' ') as contacto, nombreSector ,Empresa.idSector , @idEmpresa as idEmpresaAuditora " & _
            "  FROM EmpresasSeleccionadasPlanAnual " & _
            " LEFT JOIN Empresa  " & _
            " ON Empresa.idEmpresa=EmpresasSeleccionadasPlanAnual.idEmpresaSEL " & _
            " AND EmpresasSeleccionadasPlanAnual.annoFiscal=@annoFiscal " & _
            " AND EmpresasSeleccionadasPlanAnual.idEmpresa = @idEmpresa  " & _
            " INNER JOIN SectorEconomico ON SectorEconomico.idSector=Empresa.idSector " & _
            " WHERE idEmpresaAuditora = @idEmpresa " & _
            " AND pertenecePlan = 1 "

            Dim dsEmpresaxAuditar1 As New DsEmpresaXAuditar
            Dim ds1 As New DataSet
            Dim args1(1) As AccesoDatos.CmdParameter

            'carga de parametros

            args1(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args1(1) = New CmdParameter("@annoFiscal", annoFiscal)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            ' Each row has a space in place of a missing contact, because of the ISNULL in the
            ' SELECT list.
            dsEmpresaxAuditar1.TblEmpresaXAuditar.Merge(ds1.Tables(0))
            Return dsEmpresaxAuditar1
        End Function


        ''' <summary>
        ''' Lists the in-plan companies audited by idEmpresa whose id appears in
        ''' EmpresasSeleccionadasPlanAnualPrograma for the year. The subquery filters only by year,
        ''' and the INNER JOIN drops companies without a matching sector. Unlike
        ''' ReporteEmpresasAuditadasPorEntidad, it reads the programme table and returns no
        ''' idEmpresaAuditora column.
        ''' </summary>
        Function ReporteEmpresasAuditadasPorEntidadSeleccionadas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresaXAuditar Implements Com.Alvozo.AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa.ReporteEmpresasAuditadasPorEntidadSeleccionadas
            'Seleccionando la cadena de conexion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'creando el query 1
            Dim strQuery1 As String = " SELECT idEmpresa, nombreEmpresa, ISNULL(contacto, ' ') as contacto, nombreSector ,Empresa.idSector " & _
            "  FROM Empresa " & _
            " INNER JOIN SectorEconomico ON SectorEconomico.idSector=Empresa.idSector " & _
            " WHERE idEmpresaAuditora = @idEmpresa " & _
            " AND pertenecePlan = 1 " & _
            " AND idEmpresa IN " & _
            " ( " & _
            "   SELECT idEmpresaSel " & _
            " FROM EmpresasSeleccionadasPlanAnualPrograma  " & _
            " WHERE annoFiscal= @annoFiscal  " & _
            " )  "

            Dim dsEmpresaxAuditar1 As New DsEmpresaXAuditar
            Dim ds1 As New DataSet
            Dim args1(1) As AccesoDatos.CmdParameter

            'carga de parametros

            args1(0) = New CmdParameter("@idEmpresa", idEmpresa)
            args1(1) = New CmdParameter("@annoFiscal", annoFiscal)
            'Ejecucion de query 1
            db.ExecuteQuery(ds1, strQuery1, CommandType.Text, args1)
            ' Merges into the same typed table as the previous report, so both results can be
            ' handled by the same consumers.
            dsEmpresaxAuditar1.TblEmpresaXAuditar.Merge(ds1.Tables(0))
            Return dsEmpresaxAuditar1
        End Function
    End Class
End Namespace
