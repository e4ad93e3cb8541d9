' Reads and writes Estudio records and their related rows in a SQL Server database. Most methods
' build a SQL string or name a stored procedure, load the values into a CmdParameter array and
' pass both to an IDataBase. Query results come back in an untyped DataSet. That DataSet is either
' returned as is, or its first table is merged into a typed DsEstudio, DsPlanMejoramientoGeneral
' or DsTablasEliminacionCascada table. Methods that take a db argument run on the caller's
' IDataBase, so several calls can share one connection; the rest obtain their own IDataBase from
' LocalizadorAccesoDatos. GuardarEstudio chooses between the private insert and update by looking
' at the row's idEstudio.
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace SistemaGestionRiesgos
    Public Class DaoEstudio

        Implements IDaoEstudio

        ''' <summary>
        ''' Returns a DataSet typed only as Object, holding one row with the columns
        ''' MaxFechaCreacion and MinFechaCreacion. Aggregates over an empty set still yield one row.
        ''' So for a company with no studies, both columns are DBNull rather than the table being
        ''' empty.
        ''' </summary>
        Public Function ConsultarMaximayMinimaFechaCreacionEstudio(ByVal idEmpresa As Integer) As Object
            Dim cmd As String = _
            " SELECT MAX(FechaCreacion) as MaxFechaCreacion,MIN(fechaCreacion) as MinFechaCreacion FROM Estudio WHERE idEmpresa= @idEmpresa "
            Dim resultado As New System.Data.DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(resultado, cmd, CommandType.Text, parameters)

            Return resultado
        End Function

        ''' <summary>
        ''' Lists a company's studies that have an audit link, each with its company name and audit
        ''' name. Because all four joins are inner joins, a study is left out when it has no
        ''' INT_AuditoriaEstudio row or no matching type rows. A study with several matching rows
        ''' appears once per combination.
        ''' </summary>
        Public Function ConsultarEstudioPorIdEmpresa(ByVal idEmpresa As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPorIdEmpresa
            Dim cmd As String = "SELECT e.*, emp.nombreEmpresa, TipoAuditoria.nombreAuditoria FROM Estudio e INNER JOIN Empresa emp ON emp.idEmpresa = e.idEmpresa " + _
            "INNER JOIN INT_AuditoriaEstudio ON e.idEstudio = INT_AuditoriaEstudio.idEstudio " + _
            "INNER JOIN TipoEstudio ON TipoEstudio.idTipoEstudio = e.idTipoEstudio " + _
            "INNER JOIN TipoAuditoria ON TipoEstudio.idTipoEstudio = TipoAuditoria.idTipoAuditoria " + _
            "WHERE e.idEmpresa = @idEmpresa "
            ' Appended separately so the rows come back newest first by fechaCreacion.
            cmd = cmd + "ORDER BY e.fechaCreacion DESC "

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            ' Only the first result table is used. Columns the query returns beyond TblEstudio's
            ' own, such as nombreEmpresa and nombreAuditoria, are carried over by the merge.
            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Partial-name search restricted to studies that have an INT_AuditoriaEstudio row in the
        ''' given company.
        ''' </summary>
        Public Function ConsultarEstudioPoridEmpresaAndnombreEstudio(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPoridEmpresaAndnombreEstudio
            Dim cmd As String = "SELECT Estudio.* FROM Estudio INNER JOIN INT_AuditoriaEstudio ON Estudio.idEstudio = INT_AuditoriaEstudio.idEstudio WHERE Estudio.idEmpresa = @idEmpresa AND Estudio.nombreEstudio like @nombreEstudio"

            Dim busquedaEstudio As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' The term is wrapped in % on both sides, so a search for "aud" also matches
            ' "Auditoria 1". Any % or _ typed by the user still acts as a LIKE wildcard.
            parameters(1) = New CmdParameter("@nombreEstudio", "%" & nombreEstudio & "%")

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            busquedaEstudio.TblEstudio.Merge(estudio.Tables(0))

            Return busquedaEstudio
        End Function

        ''' <summary>
        ''' Exact-name lookup within one company, with no wildcards and no audit join. An empty
        ''' TblEstudio means no study in that company uses the name yet.
        ''' </summary>
        Public Function ConsultarEstudioPoridEmpresaAndnombreEstudioParavalidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPoridEmpresaAndnombreEstudioParavalidarNombre
            Dim cmd As String = "SELECT * FROM Estudio WHERE idEmpresa = @idEmpresa  AND nombreEstudio = @nombreEstudio"

            Dim busquedaEstudio As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@nombreEstudio", nombreEstudio)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            busquedaEstudio.TblEstudio.Merge(estudio.Tables(0))

            Return busquedaEstudio
        End Function

        ''' <summary>
        ''' Runs the same exact-name query as the method above and returns the result in the same
        ''' shape.
        ''' </summary>
        Public Function ConsultarEstudioPoridEmpresaAndnombreEstudioValidarNombre(ByVal idEmpresa As Integer, ByVal nombreEstudio As String) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPoridEmpresaAndnombreEstudioValidarNombre
            Dim cmd As String = "SELECT * FROM Estudio WHERE idEmpresa = @idEmpresa  AND nombreEstudio = @nombreEstudio"

            Dim busquedaEstudio As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@nombreEstudio", nombreEstudio)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)
            busquedaEstudio.TblEstudio.Merge(estudio.Tables(0))

            Return busquedaEstudio
        End Function

        ''' <summary>
        ''' Loads one study with its company name. The comma join with Empresa drops the study when
        ''' its company row is missing.
        ''' </summary>
        Public Function ConsultarEstudioPoridEstudio(ByVal idEstudio As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPoridEstudio
            ' ISNULL turns a missing idMonitoreoActual or terminado into 0, so callers read 0 or
            ' false instead of DBNull for these two columns.
            Dim cmd As String = "SELECT e.idEstudio, e.nombreEstudio, e.idTipoEstudio, emp.nombreEmpresa, e.idEmpresa, ISNULL(e.idMonitoreoActual, 0) AS idMonitoreoActual, " + _
            "e.numeroParticipante, e.evaluacionDelphy, ISNULL(e.terminado, 0) AS terminado, idProcesoEmpresa, e.fechaCreacion FROM Estudio e, Empresa emp " + _
            "WHERE e.idEstudio = @idEstudio AND e.idEmpresa = emp.idEmpresa "

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Runs on the caller's db. Because of the inner join, the result is empty when the study
        ''' has no INT_AuditoriaEstudio row, even if the Estudio row exists.
        ''' </summary>
        Public Function ConsultarDatosPoridEstudio(ByVal idEstudio As Integer, ByVal db As IDataBase) As DsEstudio Implements IDaoEstudio.ConsultarDatosPoridEstudio
            Dim cmd As String = "SELECT Estudio.* FROM Estudio INNER JOIN INT_AuditoriaEstudio ON Estudio.idEstudio = INT_AuditoriaEstudio.idEstudio WHERE Estudio.idEstudio = @idEstudio"

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        Public Function ConsultarEstudioPoridMacroproceso(ByVal idMacroproceso As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudioPoridMacroproceso
            Return Nothing
        End Function

        ''' <summary>
        ''' Deletes only the Estudio row itself, on the caller's db. ContarEstudioEnAplicacion and
        ''' ContarEstudioEnProceso count the Aplicacion and Proceso rows that still point at a
        ''' study.
        ''' </summary>
        Public Sub EliminarEstudio(ByVal id As Integer, ByVal db As IDataBase) Implements IDaoEstudio.EliminarEstudio
            Dim cmd As String = "DELETE FROM Estudio WHERE idEstudio = @idEstudio"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", id)

            db.ExecuteCommand(cmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Saves the first TblEstudio row and returns its idEstudio. For example, a null or 0 id
        ''' leads to an insert that returns the new identity, and an id of 12 leads to an update
        ''' that returns 12.
        ''' </summary>
        Public Function GuardarEstudio(ByVal estudio As DsEstudio, ByVal db As IDataBase) As Integer Implements IDaoEstudio.GuardarEstudio
            Dim result As Integer = Nothing

            ' The null flag is checked first so that the typed idEstudio property is read only
            ' when the column holds a value.
            If Not (estudio.TblEstudio(0).IsidEstudioNull) Then
                ' Zero and negative ids count as new rows. After an insert the row carries its
                ' real id, so saving the same DsEstudio again performs an update.
                If estudio.TblEstudio(0).idEstudio > 0 Then
                    result = ActualizarEstudio(estudio, db)
                Else
                    result = InsertarEstudio(estudio, db)
                End If
            Else
                result = InsertarEstudio(estudio, db)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Inserts the first row and reads back its identity in the same batch. numeroParticipante,
        ''' evaluacionDelphy, terminado, idMonitoreoActual and fechaCreacion are not supplied here.
        ''' The first four are written later by their own update methods.
        ''' </summary>
        Private Function InsertarEstudio(ByVal estudio As DsEstudio, ByVal db As IDataBase) As Integer
            Dim cmd As String = "INSERT INTO Estudio (idEmpresa, nombreEstudio, idTipoEstudio, idTipoMacroproceso, idProcesoEmpresa) VALUES (@idEmpresa, @nombreEstudio, @idTipoEstudio, @idTipoMacroproceso, @idProcesoEmpresa); SELECT SCOPE_IDENTITY(); "
            Dim parameters(4) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", estudio.TblEstudio(0).idEmpresa)
            parameters(1) = New CmdParameter("@nombreEstudio", estudio.TblEstudio(0).nombreEstudio)
            ' For an Integer, comparing with Nothing means comparing with 0. So an idTipoEstudio
            ' of 0 is stored as NULL, while 5 is stored as 5. The two checks that follow treat
            ' their columns the same way.
            If estudio.TblEstudio(0).idTipoEstudio = Nothing Then
                parameters(2) = New CmdParameter("@idTipoEstudio", System.DBNull.Value)
            Else
                parameters(2) = New CmdParameter("@idTipoEstudio", estudio.TblEstudio(0).idTipoEstudio)
            End If
            If estudio.TblEstudio(0).idTipoMacroproceso = Nothing Then
                parameters(3) = New CmdParameter("@idTipoMacroproceso", System.DBNull.Value)
            Else
                parameters(3) = New CmdParameter("@idTipoMacroproceso", estudio.TblEstudio(0).idTipoMacroproceso)
            End If
            If estudio.TblEstudio(0).idProcesoEmpresa = Nothing Then
                parameters(4) = New CmdParameter("@idProcesoEmpresa", System.DBNull.Value)
            Else
                parameters(4) = New CmdParameter("@idProcesoEmpresa", estudio.TblEstudio(0).idProcesoEmpresa)
            End If


            ' SCOPE_IDENTITY returns the identity created in this scope as a numeric value, and
            ' CInt converts it to the Integer id.
            Dim id As Integer = CInt(db.ExecuteScalar(cmd, CommandType.Text, parameters))

            ' The new id is written back into the caller's row, so later saves of the same
            ' DsEstudio take the update branch.
            estudio.TblEstudio(0).idEstudio = id

            Return id
        End Function

        ''' <summary>
        ''' Overwrites the same five columns that the insert writes, keyed by idEstudio. The
        ''' 0-to-NULL mapping matches the insert, so a field saved as 0 reads back as NULL.
        ''' </summary>
        Private Function ActualizarEstudio(ByVal estudio As DsEstudio, ByVal db As IDataBase) As Integer
            Dim cmd As String = "UPDATE Estudio SET idEmpresa = @idEmpresa, nombreEstudio = @nombreEstudio, idTipoEstudio = @idTipoEstudio, idTipoMacroproceso = @idTipoMacroproceso, " +
            "idProcesoEmpresa = @idProcesoEmpresa WHERE idEstudio = @idEstudio"

            Dim parameters(5) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", estudio.TblEstudio(0).idEstudio)
            parameters(1) = New CmdParameter("@idEmpresa", estudio.TblEstudio(0).idEmpresa)
            parameters(2) = New CmdParameter("@nombreEstudio", estudio.TblEstudio(0).nombreEstudio)
            If estudio.TblEstudio(0).idTipoEstudio = Nothing Then
                parameters(3) = New CmdParameter("@idTipoEstudio", System.DBNull.Value)
            Else
                parameters(3) = New CmdParameter("@idTipoEstudio", estudio.TblEstudio(0).idTipoEstudio)
            End If
            If estudio.TblEstudio(0).idTipoMacroproceso = Nothing Then
                parameters(4) = New CmdParameter("@idTipoMacroproceso", System.DBNull.Value)
            Else
                parameters(4) = New CmdParameter("@idTipoMacroproceso", estudio.TblEstudio(0).idTipoMacroproceso)
            End If
            If estudio.TblEstudio(0).idProcesoEmpresa = Nothing Then
                parameters(5) = New CmdParameter("@idProcesoEmpresa", System.DBNull.Value)
            Else
                parameters(5) = New CmdParameter("@idProcesoEmpresa", estudio.TblEstudio(0).idProcesoEmpresa)
            End If

            db.ExecuteCommand(cmd, CommandType.Text, parameters)

            ' Returns the id the caller supplied, not a value from the database. The count of
            ' affected rows is not checked.
            Return estudio.TblEstudio(0).idEstudio
        End Function

        ''' <summary>
        ''' Sets numeroParticipante directly on its own db. The other Estudio columns are left
        ''' untouched.
        ''' </summary>
        Public Sub AdicionarNumeroParticipante(ByVal idEstudio As Integer, ByVal numeroParticipante As Integer) Implements IDaoEstudio.AdicionarNumeroParticipante
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "UPDATE Estudio SET numeroParticipante = @numeroParticipante WHERE idEstudio = @idEstudio"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@numeroParticipante", numeroParticipante)

            db.ExecuteCommand(cmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Returns the improvement-plan rows for one study filtered by tipoPlan. An empty table
        ''' means no plan of that type exists.
        ''' </summary>
        Public Function ConsultarPlanMejoramientoGeneralPoridEstudio(ByVal idEstudio As Integer, ByVal tipoPlan As Integer) As DsPlanMejoramientoGeneral Implements IDaoEstudio.ConsultarPlanMejoramientoGeneralPoridEstudio
            Dim cmd As String = "SELECT * FROM PlanMejoramientoGeneral  WHERE idEstudio = @IdEstudio AND tipoPlan = @tipoPlan "

            Dim resultado As New DsPlanMejoramientoGeneral
            Dim daoplanMejoramientoGeneral As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@tipoPlan", tipoPlan)

            db.ExecuteQuery(daoplanMejoramientoGeneral, cmd, CommandType.Text, parameters)

            resultado.TblPlanMejoramientoGeneral.Merge(daoplanMejoramientoGeneral.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Inserts only the first TblPlanMejoramientoGeneral row on the caller's db, then returns
        ''' the new identity.
        ''' </summary>
        Public Function GuardarPlanMejoramientoGeneral(ByVal planMejoramientoGeneral As DsPlanMejoramientoGeneral, ByVal db As IDataBase) Implements IDaoEstudio.GuardarPlanMejoramientoGeneral
            Dim cmd As String = "INSERT INTO PlanMejoramientoGeneral " + _
                                "(	idEstudio,	tipoPlan, idMonitoreo) " + _
                                "VALUES(	@idEstudio,	@tipoPlan, @idMonitoreo); SELECT SCOPE_IDENTITY(); "

            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", planMejoramientoGeneral.TblPlanMejoramientoGeneral(0).idEstudio)
            parameters(1) = New CmdParameter("@tipoPlan", planMejoramientoGeneral.TblPlanMejoramientoGeneral(0).tipoPlan)
            ' An idMonitoreo of 0 is stored as NULL, using the same Integer-versus-Nothing rule as
            ' the study insert.
            If planMejoramientoGeneral.TblPlanMejoramientoGeneral(0).idMonitoreo = Nothing Then
                parameters(2) = New CmdParameter("@idMonitoreo", System.DBNull.Value)
            Else
                parameters(2) = New CmdParameter("@idMonitoreo", planMejoramientoGeneral.TblPlanMejoramientoGeneral(0).idMonitoreo)
            End If

            Dim id As Integer = CInt(db.ExecuteScalar(cmd, CommandType.Text, parameters))

            ' The identity is written back into the row, so the caller's dataset holds the key of
            ' the plan it just created.
            planMejoramientoGeneral.TblPlanMejoramientoGeneral(0).idPlanMejoramientoGeneral = id

            Return id
        End Function

        ''' <summary>
        ''' Records which monitoring is current for the study. ConsultarEstudioPoridEstudio reads
        ''' this column back through ISNULL, so an unset value appears as 0.
        ''' </summary>
        Public Sub ActualizarMonitoreoEnEstudio(ByVal idMonitoreo As Integer, ByVal idEstudio As Integer, ByVal db As IDataBase) Implements IDaoEstudio.ActualizarMonitoreoEnEstudio
            Dim cmd As String = "UPDATE Estudio SET idMonitoreoActual = @idMonitoreo WHERE idEstudio = @idEstudio"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@idMonitoreo", idMonitoreo)

            db.ExecuteCommand(cmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Counts the Aplicacion rows that reference the study. A result of 0 means no application
        ''' row points at it.
        ''' </summary>
        Public Function ContarEstudioEnAplicacion(ByVal id As Integer) As Integer Implements IDaoEstudio.ContarEstudioEnAplicacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SELECT COUNT(*) FROM Aplicacion WHERE idEstudio = @idEstudio"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", id)

            Return CInt(db.ExecuteScalar(cmd, CommandType.Text, parameters))
        End Function

        ''' <summary>
        ''' Counts the Proceso rows that reference the study, in the same way as the Aplicacion
        ''' count above.
        ''' </summary>
        Public Function ContarEstudioEnProceso(ByVal id As Integer) As Integer Implements IDaoEstudio.ContarEstudioEnProceso
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SELECT COUNT(*) FROM Proceso WHERE idEstudio = @idEstudio"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", id)

            Return CInt(db.ExecuteScalar(cmd, CommandType.Text, parameters))
        End Function

        ''' <summary>
        ''' Loads one study like ConsultarEstudioPoridEstudio but adds idTipoMacroproceso and leaves
        ''' idMonitoreoActual without ISNULL, so that column can be DBNull here.
        ''' </summary>
        Public Function ConsultarEstudioParaCreacion(ByVal idEstudio As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudioParaCreacion
            Dim cmd As String = "SELECT e.idEstudio, e.nombreEstudio, e.idTipoEstudio, emp.nombreEmpresa, e.idProcesoEmpresa, e.idEmpresa, e.idMonitoreoActual, e.idTipoMacroproceso FROM Estudio e, Empresa emp " + _
            "WHERE e.idEstudio = @idEstudio AND e.idEmpresa = emp.idEmpresa "

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Finds the studies linked to an area through EstudioArea. Only idEstudio and
        ''' nombreEstudio are selected, so the other TblEstudio columns stay empty in the returned
        ''' rows.
        ''' </summary>
        Public Function ConsultarEstudiosParaEvaluador(ByVal idArea As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudiosParaEvaluador
            Dim cmd As String = "SELECT e.idEstudio, e.nombreEstudio FROM Estudio e, EstudioArea ea " + _
            "WHERE (ea.idArea = @idArea) AND ea.idEstudio = e.idEstudio "

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idArea", idArea)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Returns the studies of one company that the user is assigned to through UsuarioEstudio.
        ''' The inner comma joins drop any study whose type has no TipoAuditoria row, and a type
        ''' with several TipoAuditoria rows repeats the study.
        ''' </summary>
        Public Function ConsultarEstudiosPorUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer) As DsEstudio Implements IDaoEstudio.ConsultarEstudiosPorUsuario
            Dim cmd As String = " SELECT e.*, TipoAuditoria.nombreAuditoria FROM Estudio e, UsuarioEstudio ue, TipoEstudio, TipoAuditoria WHERE (ue.idUsuario = @idUsuario) AND " + _
            "ue.idEstudio = e.idEstudio AND e.idTipoEstudio = TipoEstudio.idTipoEstudio AND TipoEstudio.idTipoEstudio = TipoAuditoria.idTipoEstudio AND e.idEmpresa=@idEmpresa "

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idUsuario", idUsuario)
            parameters(1) = New CmdParameter("@idEmpresa", idEmpresa)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Runs the stored procedure SP_EliminarAmenazaCategoria on its own db. What it deletes is
        ''' defined in the database, not here.
        ''' </summary>
        Public Sub EliminarAmenazaCategoriaCascada(ByVal idEstudioAmenaza As Integer) Implements IDaoEstudio.EliminarAmenazaCategoriaCascada
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SP_EliminarAmenazaCategoria"
            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)

            db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
        End Sub

        ''' <summary>
        ''' Deletes the rows of any table whose given column equals the criterion, on the caller's
        ''' db.
        ''' </summary>
        Public Sub EliminacionEnCascada(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase) Implements IDaoEstudio.EliminacionEnCascada
            ' nombreTabla and columna are spliced into the statement text and only the value is
            ' bound. They must therefore be plain identifiers, such as the nombreTabla and Col
            ' values returned by ConsultarTablasEliminacionCascada.
            Dim sqlCmd = "DELETE FROM " + nombreTabla + " WHERE " + columna + " = @criterioEliminacion"
            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@criterioEliminacion", criterioEliminacion)
            db.ExecuteCommand(sqlCmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Overload that stores a true or false value on the caller's db. The single-argument
        ''' overload below clears the value to NULL instead.
        ''' </summary>
        Public Sub ActualizarCampoEvaluacionDelphy(ByVal idEstudio As Integer, ByVal evaluacionDelphy As Boolean, ByVal db As IDataBase) Implements IDaoEstudio.ActualizarCampoEvaluacionDelphy
            Dim cmd As String = "UPDATE Estudio SET evaluacionDelphy = @evaluacionDelphy WHERE idEstudio = @idEstudio"

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@evaluacionDelphy", evaluacionDelphy)

            db.ExecuteCommand(cmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Resets evaluacionDelphy to NULL on its own db, which is a third state distinct from
        ''' false.
        ''' </summary>
        Public Sub ActualizarCampoEvaluacionDelphy(ByVal idEstudio As Integer) Implements IDaoEstudio.ActualizarCampoEvaluacionDelphy
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "UPDATE Estudio SET evaluacionDelphy = NULL WHERE idEstudio = @idEstudio"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteCommand(cmd, CommandType.Text, parameters)
        End Sub

        ''' <summary>
        ''' Lists every study that uses the given company process. An empty TblEstudio means the
        ''' process is not referenced by any study.
        ''' </summary>
        Public Function ConsultarExistenciaDeProcesoEnEstudio(ByVal idProcesoEmpresa As Integer) As DsEstudio Implements IDaoEstudio.ConsultarExistenciaDeProcesoEnEstudio
            Dim resultado As New DsEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmd As String = "SELECT * FROM Estudio WHERE idProcesoEmpresa = @idProcesoEmpresa"
            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idProcesoEmpresa", idProcesoEmpresa)
            Dim estudio As New DataSet

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)
            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Reads the SQL Server system tables to list each foreign key that references nombreTabla.
        ''' Each row gives the child table, the child column, the referenced table and column, and
        ''' the constraint name. Rows are ordered by child table name, descending.
        ''' </summary>
        Public Function ConsultarTablasEliminacionCascada(ByVal nombreTabla As String, ByVal db As IDataBase) As DsTablasEliminacionCascada Implements IDaoEstudio.ConsultarTablasEliminacionCascada
            Dim cmd As String = _
            "SELECT SO1.name AS nombreTabla, SC1.name AS Col, SO2.name AS RefTab, SC2.name AS RefCol, FO.name AS FKName FROM dbo.sysforeignkeys FK  INNER JOIN dbo.syscolumns SC1 ON FK.fkeyid = SC1.id AND FK.fkey = SC1.colid " + _
            "INNER JOIN dbo.syscolumns SC2 ON FK.rkeyid = SC2.id AND FK.rkey = SC2.colid INNER JOIN dbo.sysobjects SO1 ON FK.fkeyid = SO1.id INNER JOIN dbo.sysobjects SO2 ON FK.rkeyid = SO2.id INNER JOIN dbo.sysobjects FO ON FK.constid = FO.id " + _
            "WHERE SO2.Name = @nombreTabla " + _
            "ORDER BY SO1.name Desc"

            Dim resultado As New DsTablasEliminacionCascada
            Dim estudio As New DataSet

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@nombreTabla", nombreTabla)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblTablasEliminacionCascada.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Loads the full rows of a child table that match the criterion, for example to collect
        ''' their keys before deleting further down. Table and column names are spliced into the
        ''' text, as in EliminacionEnCascada.
        ''' </summary>
        Public Function ConsultarIdentidicadoresTablasNietas(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, ByVal db As IDataBase) As DsTablasEliminacionCascada Implements IDaoEstudio.ConsultarIdentidicadoresTablasNietas
            Dim cmd As String = "SELECT * from " + nombreTabla + " WHERE " + columna + " = @criterioEliminacion"
            Dim resultado As New DsTablasEliminacionCascada
            Dim estudio As New DataSet

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@criterioEliminacion", criterioEliminacion)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblTablasEliminacionCascada.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Returns one row when the table has a column with that name and an empty table otherwise.
        ''' Both names are bound as parameters, so unlike the methods above, any string is accepted
        ''' here.
        ''' </summary>
        Public Function ConsultarExistenciaColumnaEnTabla(ByVal nombreTabla As String, ByVal columna As String, ByVal db As IDataBase) As DsTablasEliminacionCascada Implements IDaoEstudio.ConsultarExistenciaColumnaEnTabla
            Dim cmd As String = "SELECT sysobjects.name AS table_name, syscolumns.name AS column_name" _
            & " FROM sysobjects, syscolumns" _
            & " WHERE syscolumns.id = sysobjects.id" _
            & " AND  sysobjects.name = @nombreTabla" _
            & " AND syscolumns.name = @columna"
            Dim resultado As New DsTablasEliminacionCascada
            Dim estudio As New DataSet

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@nombreTabla", nombreTabla)
            parameters(1) = New CmdParameter("@columna", columna)

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblTablasEliminacionCascada.Merge(estudio.Tables(0))

            Return resultado
        End Function

        ''' <summary>
        ''' Despite its name, the query returns the referencing column (SC1) of foreign keys that
        ''' point at nombreTabla.
        ''' </summary>
        Public Function ConsultarNombreClavePrimaria(ByVal nombreTabla As String, ByVal db As IDataBase) As String Implements IDaoEstudio.ConsultarNombreClavePrimaria
            Dim cmd As String = "SELECT SC1.name AS Col " +
            "FROM dbo.sysforeignkeys FK " +
            "INNER JOIN dbo.syscolumns SC1 ON FK.fkeyid = SC1.id AND FK.fkey = SC1.colid " +
            "INNER JOIN dbo.sysobjects SO2 ON FK.rkeyid = SO2.id " +
            "WHERE SO2.Name = @nombreTabla"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@nombreTabla", nombreTabla)

            ' ExecuteScalar keeps only the first column of the first row. When several foreign
            ' keys reference the table, one column name is returned, and the query sets no order
            ' for which one.
            Return CStr(db.ExecuteScalar(cmd, CommandType.Text, parameters))
        End Function

        ''' <summary>
        ''' Sets the terminado flag on the caller's db. Any exception is rethrown unchanged.
        ''' </summary>
        Public Sub ActualizarEstudioTerminado(ByVal idEstudio As Integer, ByVal terminado As Boolean, ByVal db As IDataBase) Implements IDaoEstudio.ActualizarEstudioTerminado
            Dim cmd As String = _
            "UPDATE Estudio " + _
            "SET terminado = @terminado WHERE idEstudio = @idEstudio  "
            Try
                Dim parameters(1) As CmdParameter
                parameters(0) = New CmdParameter("@idEstudio", idEstudio)
                parameters(1) = New CmdParameter("@terminado", terminado)

                db.ExecuteCommand(cmd, CommandType.Text, parameters)
            Catch ex As Exception
                Throw
            Finally
                ' The Finally calls db.Close after both success and failure. A caller that passes
                ' in a shared db should not plan further commands on it after this call.
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Returns a company's studies that are either unassigned or assigned to the given user, as
        ''' a DsEstudio exposed as DataSet. The LEFT JOIN yields a NULL idUsuario for studies with
        ''' no UsuarioEstudio row.
        ''' </summary>
        Public Function ConsultarEstudioEmpresaUsuario(ByVal idEmpresa As Integer, ByVal idUsuario As Integer) As DataSet Implements IDaoEstudio.ConsultarEstudioEmpresaUsuario
            Dim cmd As String = "SELECT Estudio.*, Empresa.nombreEmpresa FROM Estudio INNER JOIN Empresa ON Empresa.idEmpresa = Estudio.idEmpresa LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idEstudio = Estudio.idEstudio " + _
            "WHERE Estudio.idEmpresa = @idEmpresa AND (UsuarioEstudio.idUsuario IS NULL OR UsuarioEstudio.idUsuario = @idUsuario)"

            Dim resultado As New DsEstudio
            Dim estudio As New DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' A user id of 0 is sent as NULL. Because "= NULL" never matches in SQL, the result
            ' then holds only unassigned studies. With a user id of 7, it holds the unassigned
            ' studies plus those assigned to user 7.
            parameters(1) = New CmdParameter("@idUsuario", IIf(idUsuario = 0, System.DBNull.Value, idUsuario))

            db.ExecuteQuery(estudio, cmd, CommandType.Text, parameters)

            resultado.TblEstudio.Merge(estudio.Tables(0))

            Return resultado
        End Function

        Public Function ListarEstudioAuditoria(ByVal idEmpresa As Integer) As DataSet Implements IDaoEstudio.ListarEstudioAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Uses NOT IN to keep only the company's studies that have no INT_AuditoriaEstudio
            ' row, which is the opposite set from ReporteAuditorias.
            Dim cmd As String = _
            "SELECT e.*, emp.nombreEmpresa FROM Estudio e INNER JOIN Empresa emp ON emp.idEmpresa = e.idEmpresa " + _
            "WHERE e.idEmpresa = @idEmpresa AND e.idEstudio NOT IN (SELECT idEstudio FROM INT_AuditoriaEstudio)"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)

            Dim resultado As New DataSet
            db.ExecuteQuery(resultado, cmd, CommandType.Text, parameters)

            Return resultado
        End Function

        ''' <summary>
        ''' Passes the source study, the new name and the user to the stored procedure
        ''' SP_CreaAuditoriaDesdeAuditoria on its own db.
        ''' </summary>
        Public Sub CrearAuditoriaDesdeAuditoria(ByVal idEstudio As Integer, ByVal Nombre As String, ByVal idUsuario As Integer) Implements IDaoEstudio.CrearAuditoriaDesdeAuditoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SP_CreaAuditoriaDesdeAuditoria"

            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)
            parameters(1) = New CmdParameter("@nombreEstudio", Nombre)
            parameters(2) = New CmdParameter("@idUsuario", idUsuario)

            db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
        End Sub

        ''' <summary>
        ''' Calls the stored procedure SP_DuplicarEstudio with only the study id. Any naming or
        ''' ownership of the copy is decided inside the procedure.
        ''' </summary>
        Public Sub CrearAuditoriaDesdeEstudio(ByVal idEstudio As Integer) Implements IDaoEstudio.CrearAuditoriaDesdeEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SP_DuplicarEstudio"

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEstudio", idEstudio)

            db.ExecuteNonQuery(cmd, CommandType.StoredProcedure, parameters)
        End Sub

        ''' <summary>
        ''' Finds the company's studies that share both the type and the company process. idProceso
        ''' is compared against idProcesoEmpresa, and a NULL column never matches.
        ''' </summary>
        Public Function ConsultarAuditoriaSimilar(ByVal idEmpresa As Integer, ByVal idTipoEstudio As Integer, ByVal idProceso As Integer) As DataSet Implements IDaoEstudio.ConsultarAuditoriaSimilar
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = "SELECT * FROM Estudio WHERE idEmpresa = @idEmpresa AND idTipoEstudio = @idTipoEstudio AND idProcesoEmpresa = @idProceso "

            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@idTipoEstudio", idTipoEstudio)
            parameters(2) = New CmdParameter("@idProceso", idProceso)

            Dim resultado As New DataSet

            db.ExecuteQuery(resultado, cmd, CommandType.Text, parameters)

            Return resultado
        End Function

        ''' <summary>
        ''' Lists the company's audit-linked studies with their type and audit names. The LEFT JOINs
        ''' keep studies whose type rows are missing, with NULL names, and a type with several
        ''' TipoAuditoria rows repeats the study.
        ''' </summary>
        Public Function ReporteAuditorias(ByVal idEmpresa As Integer) As DataSet Implements IDaoEstudio.ReporteAuditorias
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim cmd As String = _
            "SELECT e.*, emp.nombreEmpresa, TipoEstudio.tipoEstudio, TipoAuditoria.nombreAuditoria FROM Estudio e INNER JOIN Empresa emp ON emp.idEmpresa = e.idEmpresa " + _
            "INNER JOIN INT_AuditoriaEstudio ON e.idEstudio = INT_AuditoriaEstudio.idEstudio LEFT JOIN TipoEstudio ON e.idTipoEstudio = TipoEstudio.idTipoEstudio LEFT JOIN TipoAuditoria on TipoEstudio.idTipoEstudio = TipoAuditoria.idTipoEstudio " + _
            "WHERE e.idEmpresa = @idEmpresa "

            Dim parameters(0) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)

            Dim resultado As New DataSet
            db.ExecuteQuery(resultado, cmd, CommandType.Text, parameters)

            Return resultado
        End Function
    End Class
End Namespace
