Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria


    ''' <summary>
    ''' Each method takes a fresh IDataBase from LocalizadorAccesoDatos and runs one parameterized
    ''' SQL text against NotasAuditor or its related tables. The queries fill and return a new
    ''' DataSet. The update and insert methods return an Integer, give -1 when any exception is
    ''' thrown, and call Close in Finally.
    ''' </summary>
    Public Class audDaoNotasauditor
        ''' <summary>
        ''' The result is one table that merges two sets of people. The second branch of the UNION
        ''' lists users holding profile 14, 16, 18 or 19 who have an asignarresponsabilidad row for
        ''' this study and company, with their porcentaje and costohora, or 0 when those are NULL.
        ''' The subquery in the first branch rebuilds that same set, so a note modifier who is
        ''' already listed in the second branch is not added again with zero figures.
        ''' </summary>
        Public Function consultarAsignaciondeResponsabilidadesyConToDos(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal paso As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            ' The first branch of the UNION lists users who modified a note on this step and
            ' study, with porcentaje and costoHora forced to 0. Estado<>'A' also drops notes whose
            ' estado is NULL.
            sql = " SELECT DISTINCT idModificador as idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor, " &
                  " texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad  ,0 as porcentaje,0 as costoHora " &
                  " FROM NotasAuditor " &
                  " INNER JOIN Usuario ON NotasAuditor.idModificador=Usuario.idUsuario " &
                  " INNER JOIN usuarioEstudio ON usuarioEstudio.idUsuario=Usuario.idUsuario " &
                  " INNER JOIN perfil ON usuarioEstudio.idPerfil = perfil.idPerfil " &
                  " INNER JOIN descripcionModificada ON perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " &
                  " Where NotasAuditor.idEmpresa=@idEmpresa " &
                  " and NotasAuditor.idEstudio=@idEstudio " &
                  " and NotasAuditor.Estado<>'A' " &
                  " AND NotasAuditor.idModificador NOT IN ( " &
                  "   SELECT DISTINCT usuario.idUsuario " &
                  "   FROM usuario  " &
                  "   LEFT JOIN usuarioEstudio ON  " &
                  "   usuario.idUsuario = usuarioEstudio.idUsuario  " &
                  "   INNER JOIN asignarresponsabilidad ON  " &
                  "   asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario    " &
                  "   AND asignarresponsabilidad.idEstudio = @idEstudio     " &
                  "   AND asignarresponsabilidad.idEmpresa = @idEmpresa  " &
                  "   WHERE usuarioEstudio.idPerfil IN (14,16,18,19) " &
                  "  ) " &
                  " AND idMenu=@paso " &
                  " UNION" &
                  " SELECT DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor, " &
                  " texto as  responsabilidad , usuarioEstudio.idPerfil as idResponsabilidad  , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje " &
                  " ,isnull(asignarresponsabilidad.costohora,0) as costohora " &
                  " FROM usuario " &
                  " LEFT JOIN usuarioEstudio ON " &
                  " usuario.idUsuario = usuarioEstudio.idUsuario " &
                  " LEFT JOIN perfil ON " &
                  " usuarioEstudio.idPerfil = perfil.idPerfil " &
                  " LEFT JOIN descripcionModificada ON " &
                  " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " &
                  " INNER JOIN asignarresponsabilidad ON " &
                  " asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario " &
                  " AND asignarresponsabilidad.idEstudio = @idEstudio " &
                  " AND asignarresponsabilidad.idEmpresa = @idEmpresa " &
                  " WHERE usuarioEstudio.idPerfil IN (14,16,18,19) " &
                  " ORDER BY usuarioEstudio.idPerfil "

            ' @paso filters only the first branch, so the assigned staff of the second branch
            ' appear whatever step is passed. @idEmpresa and @idEstudio each feed both branches
            ' and the subquery from a single parameter.
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            params(2) = New CmdParameter("@paso", paso)
            ' The ORDER BY sorts the combined rows by profile id, and UNION drops any row that is
            ' identical in both branches.
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Unlike the other note queries, this one matches the step on the first six characters of
        ''' idMenu. For example, an IdPaso of 'ABC123' returns notes filed under 'ABC123' and under
        ''' any longer menu id that begins with it, and an IdPaso longer than six characters matches
        ''' nothing. Notes of every estado are included.
        ''' </summary>
        Public Function ReporteNotasAuditor(ByVal IdEstudio As String, ByVal IdEmpresa As String, ByVal IdPaso As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            ' A missing comment comes back as the text 'NoComentarios' rather than NULL.
            sql = "  SELECT idNotaAuditor,observacion,estado,fecha,idCreador,Isnull(Comentario,'NoComentarios') as Comentario, Isnull(FechaComentario,01/01/1900)  as FechaComentario,idModificador,idMenu,idEstudio,idEmpresa " &
                  " FROM notasAuditor " &
                  " WHERE idEstudio=@idEstudio " &
                  " AND idEmpresa=@idEmpresa " &
                  " AND Left(idMenu,6)=@idPaso "
            params = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            params(2) = New CmdParameter("@idPaso", IdPaso)
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Reads the descripcion of a single menu entry, matched on the whole idMenu rather than
        ''' the six-character prefix that ReporteNotasAuditor uses.
        ''' </summary>
        Public Function CargarPaso(ByVal IdPaso As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            ' An empty table comes back when no menu row has that id.
            sql = "  SELECT descripcion " &
                  " FROM menu " &
                  " WHERE idMenu=@idMenu "
            params = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idMenu", IdPaso)
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns the id, observation and status of the notes filed under exactly this idMenu for
        ''' one study and company, optionally narrowed to one note id. Notes of every estado come
        ''' back, because nothing here excludes estado 'A' the way
        ''' consultarAsignaciondeResponsabilidadesyConToDos does.
        ''' </summary>
        Public Function ConsultarnotasSupervisor(ByVal IdEstudio As String, ByVal IdEmpresa As String, ByVal IdPaso As String, ByVal idNotaSupervisor As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = "  SELECT idNotaAuditor,observacion,estado " &
                  " FROM NotasAuditor " &
                  " WHERE idEstudio=@idEstudio " &
                  " AND idEmpresa=@idEmpresa " &
                  " AND idMenu=@idPaso " &
                  " AND idNotaAuditor=ISNULL(@idNotaSupervisor,idNotaAuditor) "
            params = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            params(2) = New CmdParameter("@idPaso", IdPaso)
            ' idNotaSupervisor is a String compared with 0, so Visual Basic converts it to a
            ' number. "0" sends NULL, and a non-numeric value throws before the query runs. With
            ' NULL, ISNULL makes the filter compare idNotaAuditor with itself, so every note of
            ' the step is returned.
            If idNotaSupervisor = 0 Then
                params(3) = New CmdParameter("@idNotaSupervisor", System.DBNull.Value)
            Else
                params(3) = New CmdParameter("@idNotaSupervisor", idNotaSupervisor)
            End If
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function
        ''' <summary>
        ''' Uses the same filters as ConsultarnotasSupervisor plus an optional modifier filter. It
        ''' also returns fecha, idModificador and the comment, and a NULL comment becomes an empty
        ''' string rather than the 'NoComentarios' text of ReporteNotasAuditor.
        ''' </summary>
        Public Function ConsultarnotasAuditor(ByVal IdEstudio As String, ByVal IdEmpresa As String, ByVal IdPaso As String, ByVal idNotaSupervisor As String, ByVal idModificador As String) As DataSet
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Dim sql As String
            Dim params As CmdParameter()

            sql = "  SELECT idNotaAuditor,observacion,fecha,ISNULL(comentario,'') AS comentario,estado,idModificador " &
                  " FROM NotasAuditor " &
                  " WHERE idEstudio=@idEstudio " &
                  " AND idEmpresa=@idEmpresa " &
                  " AND idMenu=@idPaso " &
                  " AND idNotaAuditor=ISNULL(@idNotaSupervisor,idNotaAuditor) " &
                  " AND idModificador=ISNULL(@idModificador,idModificador) "
            params = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
            params(1) = New CmdParameter("@idEstudio", IdEstudio)
            params(2) = New CmdParameter("@idPaso", IdPaso)
            ' The note-id filter follows the same "0" rule as in ConsultarnotasSupervisor.
            If idNotaSupervisor = 0 Then
                params(3) = New CmdParameter("@idNotaSupervisor", System.DBNull.Value)
            Else
                params(3) = New CmdParameter("@idNotaSupervisor", idNotaSupervisor)
            End If
            ' The same rule applies to the modifier: "0" lifts the filter. Rows whose
            ' idModificador is NULL are still dropped, because NULL = NULL is not true.
            If idModificador = 0 Then
                params(4) = New CmdParameter("@idModificador", System.DBNull.Value)
            Else
                params(4) = New CmdParameter("@idModificador", idModificador)
            End If
            dao.ExecuteQuery(ds, sql, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Writes the caller's Estado onto the note whose IdNotaAuditor matches. Any status text is
        ''' accepted, since nothing here checks it against a set of values.
        ''' </summary>
        Public Function AnularNotaDeSupervisor(ByVal idNotaSupervisor As Integer, ByVal Estado As String) As Integer

            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Only estado changes, to the value the caller supplies. The observation, dates and
            ' creator stay as they were.
            sql = "UPDATE NotasAuditor SET estado=@Estado " &
                  " WHERE IdNotaAuditor = @idNotaSupervisor"
            Try
                Dim params As CmdParameter()
                params = New CmdParameter(1) {}
                params(0) = New CmdParameter("@Estado", Estado)
                params(1) = New CmdParameter("@idNotaSupervisor", idNotaSupervisor)
                ' -1 means the update threw, and 0 means no note had that id.
                Return dao.ExecuteNonQuery(sql, CommandType.Text, params)
            Catch
                Return -1
            Finally
                ' Close runs after the Return value has been computed and also on the exception
                ' path, so it is called on every exit from the method.
                dao.Close()
            End Try
        End Function

        ''' <summary>
        ''' Replaces a note's observation text and records who changed it. The result is the
        ''' affected row count, which is 0 for an unknown id, or -1 when the update throws.
        ''' </summary>
        Public Function ActualizarNotaDeSupervisor(ByVal idNotaSupervisor As Integer, ByVal observacion As String, ByVal idModificador As Integer) As Integer

            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Estado, fecha and idCreador are left unchanged, so editing a note does not alter its
            ' status.
            sql = "UPDATE NotasAuditor SET observacion=@observacion , " &
                  " idModificador= @idModificador " &
                  " WHERE IdNotaAuditor = @idNotaSupervisor"
            Try
                Dim params As CmdParameter()
                params = New CmdParameter(2) {}
                params(0) = New CmdParameter("@observacion", observacion)
                params(1) = New CmdParameter("@idNotaSupervisor", idNotaSupervisor)
                params(2) = New CmdParameter("@idModificador", idModificador)
                Return dao.ExecuteNonQuery(sql, CommandType.Text, params)
            Catch
                Return -1
            Finally
                ' As in AnularNotaDeSupervisor, Close runs on both the success and the exception
                ' path.
                dao.Close()
            End Try

        End Function
        ''' <summary>
        ''' Inserts one note and returns its new IdNotaAuditor, or -1 when anything in the insert or
        ''' in reading back the id throws.
        ''' </summary>
        Public Function InsertarNotasSupervisor(ByVal idPaso As String, ByVal observacion As String, ByVal Estado As String, ByVal Fecha As DateTime, ByVal idSupervisor As Integer, ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal idModificador As Integer) As Integer
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The supervisor id is stored as idCreador.
            sql = "INSERT INTO NotasAuditor (idMenu,idEmpresa,observacion,Estado,fecha,idCreador,idEstudio,idModificador)" &
            "VALUES (@idPaso,@idEmpresa,@observacion,@Estado,@Fecha,@idSupervisor,@idEstudio,@idModificador)" &
            "SELECT SCOPE_IDENTITY();"
            Try
                Dim params As CmdParameter()
                params = New CmdParameter(7) {}
                params(0) = New CmdParameter("@idPaso", idPaso)
                params(1) = New CmdParameter("@idEmpresa", idEmpresa)
                params(2) = New CmdParameter("@observacion", observacion)
                params(3) = New CmdParameter("@Estado", Estado)
                ' Rebuilding the date from year, month and day drops the time of day: a value
                ' taken at 14:30 is stored as 00:00 of the same day.
                params(4) = New CmdParameter("@Fecha", New Date(Year(Fecha), Month(Fecha), Microsoft.VisualBasic.Day(Fecha)))
                params(5) = New CmdParameter("@idSupervisor", idSupervisor)
                params(6) = New CmdParameter("@idEstudio", idEstudio)
                params(7) = New CmdParameter("@idModificador", idModificador)

                Dim ds As New DataSet
                ' ExecuteQuery is used instead of ExecuteNonQuery because the batch ends with
                ' SELECT SCOPE_IDENTITY(). Its single value, the identity created by this INSERT
                ' in the same scope, arrives as the only cell of the first table.
                dao.ExecuteQuery(ds, sql, CommandType.Text, params)
                ' SCOPE_IDENTITY() yields a numeric value, so Convert.ToInt32 turns it into the
                ' Integer result. If the table or row is missing, the indexing throws and the
                ' Catch returns -1.
                Return Convert.ToInt32(ds.Tables(0).Rows(0)(0))
            Catch
                Return -1
            Finally
                dao.Close()
            End Try

        End Function


        ''' <summary>
        ''' Stores an auditor's reply on an existing note found by idNotaAuditor. It returns the
        ''' affected row count, which is 0 when no note has that id, or -1 when the update throws.
        ''' </summary>
        Public Function InsertarComentariosAuditor(ByVal idNotaAuditor As String, ByVal idModificador As Integer, ByVal Comentario As String, ByVal Fechacomentario As DateTime) As Integer
            Dim dao As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Saving a comment always sets estado to 'C' and replaces any earlier comment, its
            ' date and the modifier.
            sql = "UPDATE NotasAuditor SET idModificador=@idAuditor ," &
            "comentario=@Comentario ," &
            "fechaComentario=@FechaComentario ," &
            "estado= 'C' " &
            " WHERE idNotaAuditor=@idNotaAuditor"
            Try
                Dim params As CmdParameter()
                params = New CmdParameter(3) {}
                params(0) = New CmdParameter("@idNotaAuditor", idNotaAuditor)
                params(1) = New CmdParameter("@idAuditor", idModificador)
                params(2) = New CmdParameter("@Comentario", Comentario)
                ' The comment date is truncated the same way, so only its day is kept.
                params(3) = New CmdParameter("@FechaComentario", New Date(Year(Fechacomentario), Month(Fechacomentario), Microsoft.VisualBasic.Day(Fechacomentario)))
                Return dao.ExecuteNonQuery(sql, CommandType.Text, params)
            Catch
                Return -1
            Finally
                ' Close runs whether the update succeeded or threw, after the return value is set.
                dao.Close()
            End Try
        End Function

    End Class
End Namespace
