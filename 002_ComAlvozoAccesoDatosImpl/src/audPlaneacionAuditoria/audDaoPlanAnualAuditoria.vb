' Data access for annual audit planning: it saves audit jobs, records a company's current annual
' plan period, and reads fiscal years, audit types, positions and responsibilities. Write methods
' take an IDataBase from the caller, which lets several writes share one connection. Read methods
' get their own from LocalizadorAccesoDatos. Queries with an optional filter turn 0 into DBNull,
' so isnull(@p, column) compares the column with itself and returns every row whose column is not
' NULL. Results are read into an untyped DataSet and merged into a typed table. Calling
' ActualizarPeriodosAnterioresAuditoria before GuardarPeriodoActualPlanAcualAuditoria leaves the
' new plan as the company's only row with planActual = 1, and that is the row
' ConsultarFechaInicioAuditoria returns.
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos


Namespace audPlaneacionAuditoria

    ''' <summary>
    ''' Keeps no state between calls, so every method depends only on its arguments and the
    ''' IDataBase it uses.
    ''' </summary>
    Public Class audDaoPlanAnualAuditoria
        Implements IaudDaoPlanAnualAuditoria

        ''' <summary>
        ''' Guarda la informacion del trabajo de auditoria.
        ''' </summary>
        ''' <param name="trabajoAuditoria"> Informacion a guardar</param>
        ''' <param name="db"> Elemento para acceder a la base de datos</param>
        Public Function GuardarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria, ByVal db As IDataBase) As Object Implements IaudDaoPlanAnualAuditoria.GuardarTrabajoAuditoria
            ' Only row 0 of TblTrabajosAuditoria is read. A null id or an id of 0 or less is
            ' inserted; for example, an id of 0 inserts a new job, while an id of 15 updates job
            ' 15. The Integer id comes back boxed as Object.
            If Not trabajoAuditoria.TblTrabajosAuditoria(0).IsidTrabajoAuditoriaNull Then
                If trabajoAuditoria.TblTrabajosAuditoria(0).idTrabajoAuditoria > 0 Then
                    Return ActualizarTrabajoAuditoria(trabajoAuditoria, db)
                Else
                    Return InsertarTrabajoAuditoria(trabajoAuditoria, db)
                End If
            Else
                Return InsertarTrabajoAuditoria(trabajoAuditoria, db)
            End If
        End Function

        ''' <summary>
        ''' Inserta la informacion del trabajo de auditoria.
        ''' </summary>
        ''' <param name="trabajoAuditoria"> Informacion a guardar</param>
        ''' <param name="db"> Elemento para acceder a la base de datos</param>
        Private Function InsertarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria, ByVal db As IDataBase) As Integer
            ' SCOPE_IDENTITY() runs in the same batch as the INSERT, so ExecuteScalar returns the
            ' identity generated by this insert and not one generated elsewhere.
            Dim strSql As String = "INSERT INTO TrabajoAuditoria (" & _
                                      "	NombreTrabajoAuditoria," & _
                                      "	idTipoAuditoria," & _
                                      "idEmpresa," & _
                                      "DetalleTrabajoAuditoria," & _
                                      "idProcesoEmpresa" & _
                                      ") VALUES(" & _
                                      "	@NombreTrabajoAuditoria," & _
                                      "@idTipoAuditoria," & _
                                      "@idEmpresa," & _
                                      " @DetalleTrabajoAuditoria," & _
                                      "@idProcesoEmpresa" & _
                                      "); SELECT SCOPE_IDENTITY(); "

            ' In VB, arr(5) declares six elements, indexes 0 through 5, one for each CmdParameter
            ' assigned below.
            Dim arr(5) As CmdParameter
            arr(0) = New CmdParameter("@NombreTrabajoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).NombreTrabajoAuditoria)
            arr(1) = New CmdParameter("@idTipoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).idTipoAuditoria)
            arr(2) = New CmdParameter("@idEmpresa", trabajoAuditoria.TblTrabajosAuditoria(0).idEmpresa)
            arr(3) = New CmdParameter("@DetalleTrabajoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).DetalleTrabajoAuditoria)
            arr(4) = New CmdParameter("@idProcesoEmpresa", trabajoAuditoria.TblTrabajosAuditoria(0).idProcesoEmpresa)
            arr(5) = New CmdParameter("@AnnoFiscal", trabajoAuditoria.TblTrabajosAuditoria(0).AnnoFiscal)
            ' SCOPE_IDENTITY() returns a numeric value, so CType converts it to Integer before it
            ' is used as the new id.
            Dim identity As Integer = CType(db.ExecuteScalar(strSql, CommandType.Text, arr), Integer)
            ' Writing the new id back into row 0 lets a later GuardarTrabajoAuditoria call with
            ' the same dataset see an id greater than 0 and take the update path instead of
            ' inserting again.
            trabajoAuditoria.TblTrabajosAuditoria(0).idTrabajoAuditoria = identity
            Return identity
        End Function

        ''' <summary>
        ''' Actualiza la informacion del trabajo de auditoria.
        ''' </summary>
        ''' <param name="trabajoAuditoria"> Informacion a guardar</param>
        ''' <param name="db"> Elemento para acceder a la base de datos</param>
        Private Function ActualizarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria, ByVal db As IDataBase) As Integer
            ' Every editable column of the job whose idTrabajoAuditoria matches is overwritten. If
            ' no row has that id, nothing changes and this method still returns the id.
            Dim sqlUpdate As String = "UPDATE TrabajoAuditoria SET " & _
                                        "NombreTrabajoAuditoria = @NombreTrabajoAuditoria, " & _
                                        "idTipoAuditoria = @idTipoAuditoria, " & _
                                        "idEmpresa = @idEmpresa, " & _
                                        "idProcesoEmpresa = @idProcesoEmpresa, " & _
                                        "DetalleTrabajoAuditoria = @DetalleTrabajoAuditoria " & _
                                        "WHERE idTrabajoAuditoria = @idTrabajoAuditoria  "
            ' arr(6) holds seven parameters, indexes 0 through 6.
            Dim arr(6) As CmdParameter

            arr(0) = New CmdParameter("@idTrabajoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).idTrabajoAuditoria)
            arr(1) = New CmdParameter("@NombreTrabajoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).NombreTrabajoAuditoria)
            arr(2) = New CmdParameter("@idTipoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).idTipoAuditoria)
            arr(3) = New CmdParameter("@idEmpresa", trabajoAuditoria.TblTrabajosAuditoria(0).idEmpresa)
            arr(4) = New CmdParameter("@DetalleTrabajoAuditoria", trabajoAuditoria.TblTrabajosAuditoria(0).DetalleTrabajoAuditoria)
            arr(5) = New CmdParameter("@idProcesoEmpresa", trabajoAuditoria.TblTrabajosAuditoria(0).idProcesoEmpresa)
            arr(6) = New CmdParameter("@AnnoFiscal", trabajoAuditoria.TblTrabajosAuditoria(0).AnnoFiscal)

            ' The affected-row count from ExecuteCommand is not read.
            db.ExecuteCommand(sqlUpdate, CommandType.Text, arr)
            ' Returns the id already present in row 0, which is the same value that selected the
            ' update path in GuardarTrabajoAuditoria.
            Return trabajoAuditoria.TblTrabajosAuditoria(0).idTrabajoAuditoria
        End Function

        ''' <summary>
        ''' Obtener Año Fiscal
        ''' </summary>
        ''' <param name="annofiscal"> Año fiscal a consultar (0 para todos)</param>
        ''' <returns>Retorna los años fiscales</returns>
        Public Function ConsultarAnnoFiscal(ByVal annofiscal As Integer) As DataSet Implements IaudDaoPlanAnualAuditoria.ConsultarAnnoFiscal
            ' Unlike the write methods, this query obtains its own IDataBase from the locator, so
            ' it runs outside any connection the caller might hold.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' When @annofiscal is NULL, isnull yields annoFiscal itself and the condition keeps
            ' every row that has a non-NULL year.
            Dim sql As String = "SELECT " & _
                                "AnnoFiscal, " & _
                                "FechaInicio, " & _
                                "FechaFin " & _
                                "FROM AnoFiscal " & _
                                "WHERE  annoFiscal= isnull(@annofiscal,annoFiscal)"
            Dim resultado As New DataSet
            Dim arr(0) As CmdParameter
            ' 0 means no filter: DBNull makes the query return all fiscal years, while any other
            ' value returns only the row with that year.
            If annofiscal = 0 Then
                arr(0) = New CmdParameter("@annofiscal", System.DBNull.Value)
            Else
                arr(0) = New CmdParameter("@annofiscal", annofiscal)
            End If
            db.ExecuteQuery(resultado, sql, CommandType.Text, arr)
            ' Tables(0).DataSet is the DataSet that owns the table, that is resultado itself, so
            ' the caller gets the whole DataSet with the rows in its first table.
            Return resultado.Tables(0).DataSet
        End Function

        ''' <summary>
        ''' Obtener Tipo de Auditoría
        ''' </summary>
        ''' <param name="idTipoAuditoria"> Id del tipo de auditoría (0 para todos)</param>
        ''' <returns>Retorna una tabla con los Tipos de auditoria</returns>
        Public Function ConsultarTipoAuditorias(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria Implements IaudDaoPlanAnualAuditoria.ConsultarTipoAuditorias
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' listaTipoAuditoria joins the id and the name with " - ", so type 3 named Interna
            ' yields "3 - Interna" as a ready-made display text.
            Dim sql As String = " SELECT idTipoAuditoria, " & _
                                "nombreAuditoria, " & _
                                "descripcionAuditoria, " & _
                                "proceso, " & _
                                "seguimiento, " & _
                                "idTipoEstudio, " & _
                                "idTipoEscenario, " & _
                                " CAST(idtipoAuditoria as VARCHAR) + ' - '+ nombreAuditoria as listaTipoAuditoria " & _
                                " FROM TipoAuditoria " & _
                                " WHERE idTipoAuditoria=isnull(@idTipoAuditoria,idTipoAuditoria)"

            Dim resultado As New DsTiposAuditoria
            Dim respuesta As New DataSet
            Dim arr(0) As CmdParameter

            ' 0 selects all audit types through the isnull filter; any other id returns at most
            ' the one matching type.
            If idTipoAuditoria = 0 Then
                arr(0) = New CmdParameter("@idTipoAuditoria", System.DBNull.Value)
            Else
                arr(0) = New CmdParameter("@idTipoAuditoria", idTipoAuditoria)
            End If

            db.ExecuteQuery(respuesta, sql, CommandType.Text, arr)
            ' Merge copies the untyped result rows into the typed TipoAuditoria table, matching
            ' columns by name, so the caller receives a DsTiposAuditoria instead of a plain
            ' DataSet.
            resultado.TipoAuditoria.Merge(respuesta.Tables(0))
            Return resultado
        End Function

        ''' <summary>
        ''' Obtener Tipo de Auditoria
        ''' </summary>
        ''' <returns>Retorna una tabla de datos con la información de tipos de auditoria</returns>
        Public Function ConsultarTipoAuditoria() As DsTiposAuditoria.TipoAuditoriaDataTable Implements IaudDaoPlanAnualAuditoria.ConsultarTipoAuditoria
            ' Same columns as ConsultarTipoAuditorias, but with no filter at all, and only the
            ' typed table is returned instead of its dataset.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim sql As String = " SELECT idTipoAuditoria, " & _
                                "nombreAuditoria, " & _
                                "descripcionAuditoria, " & _
                                "proceso, " & _
                                "seguimiento, " & _
                                "idTipoEstudio, " & _
                                "idTipoEscenario, " & _
                                "CAST(idtipoAuditoria as VARCHAR) + ' - '+ nombreAuditoria as listaTipoAuditoria " & _
                                " FROM TipoAuditoria "

            Dim resultado As New DsTiposAuditoria
            Dim respuesta As New DataSet

            db.ExecuteQuery(respuesta, sql, CommandType.Text)
            resultado.TipoAuditoria.Merge(respuesta.Tables(0))
            Return resultado.TipoAuditoria
        End Function

        ''' <summary>
        ''' Obtener Cargo de Proceso
        ''' </summary>
        ''' <returns>Retorna una tabla con los cargosProceso</returns>
        Public Function ConsultarCargoProceso() As DsCargoProceso.TblCargoProcesoDataTable Implements IaudDaoPlanAnualAuditoria.ConsultarCargoProceso
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' SELECT * ties the returned columns to the current shape of the Cargo table. Rows
            ' come sorted by nombreCargo before being merged into TblCargoProceso.
            Dim sql As String = "SELECT * " & _
                                "FROM Cargo ORDER BY nombreCargo"
            Dim resultado As New DsCargoProceso
            Dim respuesta As New DataSet

            db.ExecuteQuery(respuesta, sql, CommandType.Text)
            ' Only the TblCargoProceso table is returned. It still belongs to the DsCargoProceso
            ' created above.
            resultado.TblCargoProceso.Merge(respuesta.Tables(0))
            Return resultado.TblCargoProceso
        End Function

        ''' <summary>
        ''' Obtener Responsabilidad
        ''' </summary>
        ''' <returns>Retorna una tabla con los responsabilidad</returns>
        Public Function ConsultarResponsabilidades() As DsResponsabilidad.TblResponsabilidadDataTable Implements IaudDaoPlanAnualAuditoria.ConsultarResponsabilidades
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Rows are sorted by nombreResponsabilidad, and the merge into TblResponsabilidad
            ' matches columns by name.
            Dim sql As String = "SELECT * FROM Responsabilidades  ORDER BY nombreResponsabilidad "
            Dim resultado As New DsResponsabilidad
            Dim respuesta As New DataSet

            db.ExecuteQuery(respuesta, sql, CommandType.Text)
            resultado.TblResponsabilidad.Merge(respuesta.Tables(0))
            Return resultado.TblResponsabilidad
        End Function

        ''' <summary>
        ''' Obtiene una lista de responsabilidades asignadas a las auditorías
        ''' </summary>
        Public Function ConsultarResponsabilidadesAsignadasEnAuditorias() As DsResponsabilidad.TblResponsabilidadDataTable Implements IaudDaoPlanAnualAuditoria.ConsultarResponsabilidadesAsignadasEnAuditorias
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' The aliases give profiles the same column names as the Responsabilidades rows,
            ' idResponsabilidad and nombreResponsabilidad, so they fit TblResponsabilidad. The
            ' comma join keeps only profiles with a matching description, and no order is set.
            Dim sql As String = "SELECT p.idPerfil as idResponsabilidad, dm.texto as nombreResponsabilidad" & _
                                " FROM Perfil p, DescripcionModificada dm" & _
                                " WHERE dm.idDescripcion = p.idDescripcionPerfil "
            Dim resultado As New DsResponsabilidad
            Dim respuesta As New DataSet

            db.ExecuteQuery(respuesta, sql, CommandType.Text)
            resultado.TblResponsabilidad.Merge(respuesta.Tables(0))
            Return resultado.TblResponsabilidad
        End Function

        ''' <summary>
        ''' Metodo que permite actualizar el estado los periodos anteriores a 0
        ''' </summary>
        ''' <param name="idEmpresa">Id de la empresa que podrá tener planes anuales de auditoria </param>
        Public Sub ActualizarPeriodosAnterioresAuditoria(ByVal idEmpresa As Integer, ByVal db As IDataBase) Implements IaudDaoPlanAnualAuditoria.ActualizarPeriodosAnterioresAuditoria
            ' Clears planActual on every plan of the company, including the one that is current
            ' now. Running it on the caller's IDataBase lets it share a connection with the insert
            ' that follows.
            Dim strUpdate As String = "UPDATE PlanAnualAuditoria SET " & _
                                        "planActual = 0 " & _
                                        "WHERE idEmpresa = @idEmpresa"
            Dim arr(0) As CmdParameter
            arr(0) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteCommand(strUpdate, CommandType.Text, arr)
        End Sub

        ''' <summary>
        ''' Metodo que permite guardar el Nuevo Año del periodo de auditoria
        ''' </summary>
        ''' <param name="fechaAuditoria">Periodo de auditoria para la empresa seleccionada</param>
        Public Function GuardarPeriodoActualPlanAcualAuditoria(ByVal fechaAuditoria As DsPlanAnualAuditoria, ByVal db As IDataBase) As Integer Implements IaudDaoPlanAnualAuditoria.GuardarPeriodoActualPlanAcualAuditoria
            ' planActual is fixed at 1, so the inserted row becomes a current plan. The trailing
            ' SELECT SCOPE_IDENTITY() runs in the same batch and returns the new plan id.
            Dim sqlInsert As String = "INSERT INTO PlanAnualAuditoria (" & _
                                      "	idEmpresa," & _
                                      "	fechaInicioPlan," & _
                                      "	fechaFinPlan," & _
                                      "	planActual" & _
                                      ") VALUES(" & _
                                      "@idEmpresa," & _
                                      "	@fechaInicioPlan," & _
                                      "	@fechaFinPlan," & _
                                      "	1" & _
                                      ")" & _
                                      "SELECT SCOPE_IDENTITY()"
            Dim arr(2) As CmdParameter
            ' As with audit jobs, only row 0 of TblPlanAnualAuditoria is read.
            arr(0) = New CmdParameter("@idEmpresa", fechaAuditoria.TblPlanAnualAuditoria(0).idEmpresa)
            arr(1) = New CmdParameter("@fechaInicioPlan", fechaAuditoria.TblPlanAnualAuditoria(0).fechaInicioPlan)
            arr(2) = New CmdParameter("@fechaFinPlan", fechaAuditoria.TblPlanAnualAuditoria(0).fechaFinPlan)

            ' The new id is converted to Integer and written back into row 0, so the caller's
            ' dataset holds the id that was stored.
            Dim identity As Integer = CType(db.ExecuteScalar(sqlInsert, CommandType.Text, arr), Integer)
            fechaAuditoria.TblPlanAnualAuditoria(0).idPlanAnualAuditoria = identity
            Return identity
        End Function

        ''' <summary>
        ''' Metodo que permite obtener el Nuevo Año del periodo de auditoria 
        ''' </summary>
        ''' <param name="idEmpresa">Id de la empresa seleccionada (0 para todas)</param>
        Public Function ConsultarFechaInicioAuditoria(ByVal idEmpresa As Integer) As DsPlanAnualAuditoria Implements IaudDaoPlanAnualAuditoria.ConsultarFechaInicioAuditoria
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Returns only plans with planActual = 1. The inner join adds nombreEmpresa and drops
            ' any plan whose idEmpresa has no matching empresa row.
            Dim sql As String = "SELECT p.* ,e.nombreEmpresa FROM PlanAnualAuditoria p INNER JOIN empresa e ON e.idEmpresa=p.idEmpresa Where p.idEmpresa=isnull(@idEmpresa,p.idEmpresa ) AND p.planActual = 1"

            Dim resultado As New DsPlanAnualAuditoria
            Dim respuesta As New DataSet()
            Dim arr(0) As CmdParameter

            ' 0 returns the current plan of every company. Any other id returns only the current
            ' plans of that company.
            If idEmpresa = 0 Then
                arr(0) = New CmdParameter("@idEmpresa", System.DBNull.Value)
            Else
                arr(0) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            db.ExecuteQuery(respuesta, sql, CommandType.Text, arr)
            ' The merge brings in p.* and nombreEmpresa by column name, and the whole
            ' DsPlanAnualAuditoria is returned.
            resultado.TblPlanAnualAuditoria.Merge(respuesta.Tables(0))
            Return resultado
        End Function

    End Class
End Namespace
