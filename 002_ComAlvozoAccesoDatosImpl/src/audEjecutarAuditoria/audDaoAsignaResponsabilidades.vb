' Reads and writes the asignarresponsabilidad rows that tie an auditor (user) to a study within a
' company, with a percentage and an hourly cost. The three query methods join users to their study
' profiles and profile texts, and differ in which profile ids they accept, whether they filter by
' company, and whether users without an assignment still appear with zeros. The three write
' methods insert-or-update, delete, or insert-only the row keyed by user, company and study. Each
' method gets its own IDataBase from LocalizadorAccesoDatos, so the methods share no state.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoAsignaResponsabilidades

        ''' <summary>
        ''' Returns one row per matching user-profile pair, with porcentaje, costohora and
        ''' usuarioSeleccionado set to 0 when the user has no assignment for this company and study.
        ''' A nonzero usuarioSeleccionado therefore marks a user already assigned.
        ''' </summary>
        Public Function ConsultarListaAuditoresyResponsabilidadesporId(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdUsuario As Integer) As DataSet
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Although usuarioEstudio is left-joined, the WHERE test on its idPerfil drops users
            ' with no usuarioEstudio row, because NULL IN (...) is not true. There is no DISTINCT
            ' and no company filter on usuarioEstudio, so a user with several matching
            ' usuarioEstudio rows appears once per row.
            Dim sql As String = _
            "SELECT usuario.idUsuario," & _
            "nombreUsuario+' '+apellidoUsuario as Auditor, " & _
            " texto as responsabilidad" & _
            ", usuarioEstudio.idPerfil as idResponsabilidad" & _
            " , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje " & _
            " ,isnull(asignarresponsabilidad.costohora,0) as costohora " & _
            " ,isnull(asignarresponsabilidad.idUsuario,0) as usuarioSeleccionado " & _
            " FROM usuario " & _
            " LEFT JOIN usuarioEstudio ON " & _
            " usuario.idUsuario = usuarioEstudio.idUsuario " & _
            " LEFT JOIN perfil ON " & _
            " usuarioEstudio.idPerfil = perfil.idPerfil " & _
            " LEFT JOIN descripcionModificada ON " & _
            " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " & _
            " LEFT OUTER JOIN asignarresponsabilidad ON " & _
            " asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario " & _
            " AND asignarresponsabilidad.idEstudio = @idEstudio " & _
            " AND asignarresponsabilidad.idEmpresa = @idEmpresa " & _
            " WHERE usuarioEstudio.idPerfil IN (14,16,18,19) " & _
            " AND usuario.idUsuario = ISNULL(@idUsuario,usuario.idUsuario) " & _
            " ORDER BY usuarioEstudio.idPerfil "

            Dim ds As DataSet = New DataSet
            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@idEstudio", IdEstudio)
            ' The integer is always sent as a value, never DBNull, so the ISNULL fallback never
            ' applies here. For example, IdUsuario = 7 returns only user 7's rows, and 0 matches
            ' only a user whose id is 0.
            parameters(2) = New CmdParameter("@idUsuario", IdUsuario)
            dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
            Return ds
        End Function

        ''' <summary>
        ''' Like the by-id query, but it omits profile 14, keeps only usuarioEstudio rows for the
        ''' given company, removes duplicate rows with DISTINCT, and treats IdUsuario 0 as "all
        ''' users".
        ''' </summary>
        Public Function ConsultarListaAuditoresyResponsabilidades(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdUsuario As Integer) As DataSet
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The user filter compares usuarioEstudio.idUsuario with ISNULL(@idUsuario, itself).
            ' When the parameter is NULL, the comparison is column = column, which is true for
            ' every row that survives the other WHERE conditions.
            Dim sql As String = _
            "SELECT DISTINCT usuario.idUsuario," & _
            "nombreUsuario+' '+apellidoUsuario as Auditor, " & _
            " texto as responsabilidad  " & _
            " , usuarioEstudio.idPerfil as idResponsabilidad " & _
            " , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje " & _
            " ,isnull(asignarresponsabilidad.costohora,0) as costohora " & _
            " ,isnull(asignarresponsabilidad.idUsuario,0) as usuarioSeleccionado " & _
            " FROM usuario " & _
            " LEFT JOIN usuarioEstudio ON " & _
            " usuario.idUsuario = usuarioEstudio.idUsuario " & _
            " LEFT JOIN perfil ON " & _
            " usuarioEstudio.idPerfil = perfil.idPerfil " & _
            " LEFT JOIN descripcionModificada ON " & _
            " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " & _
            " LEFT OUTER JOIN asignarresponsabilidad ON " & _
            " asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario " & _
            " AND asignarresponsabilidad.idEstudio = @idEstudio " & _
           " AND asignarresponsabilidad.idEmpresa = @idEmpresa " & _
            " WHERE usuarioEstudio.idPerfil IN (16,18,19) " & _
            " AND usuarioEstudio.idEmpresa = @idEmpresa " & _
            " AND usuarioEstudio.idUsuario = ISNULL(@idUsuario,usuarioEstudio.idUsuario) " & _
            " ORDER BY usuarioEstudio.idPerfil "

            Dim ds As DataSet = New DataSet
            Dim parameters(2) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@idEstudio", IdEstudio)
            ' For an Integer, Nothing is 0, so both tests catch the same value. IdUsuario = 0
            ' sends DBNull and lists every auditor, while IdUsuario = 12 restricts the rows to
            ' user 12.
            If IdUsuario = Nothing Or IdUsuario = 0 Then
                parameters(2) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                parameters(2) = New CmdParameter("@idUsuario", IdUsuario)
            End If
            dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
            Return ds
        End Function

        ''' <summary>
        ''' Lists only users who already have an assignment row for this company and study, with
        ''' their profile text, percentage and hourly cost. No usuarioSeleccionado column is
        ''' returned, because every row here is assigned.
        ''' </summary>
        Public Function consultarAsignaciondeResponsabilidades(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer) As DataSet
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The INNER JOIN on asignarresponsabilidad is what limits the result to assigned
            ' users. The ISNULL wrappers still turn NULL porcentaje or costohora values in an
            ' existing row into 0.
            Dim sql As String = _
             "SELECT DISTINCT usuario.idUsuario," & _
             "nombreUsuario+' '+apellidoUsuario as Auditor, " & _
             " texto as  responsabilidad" & _
             " , usuarioEstudio.idPerfil as idResponsabilidad " & _
             " , isnull(asignarresponsabilidad.porcentaje,0) as porcentaje " & _
             " ,isnull(asignarresponsabilidad.costohora,0) as costohora " & _
             " FROM usuario " & _
             " LEFT JOIN usuarioEstudio ON " & _
             " usuario.idUsuario = usuarioEstudio.idUsuario " & _
             " LEFT JOIN perfil ON " & _
             " usuarioEstudio.idPerfil = perfil.idPerfil " & _
             " LEFT JOIN descripcionModificada ON " & _
             " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion " & _
            " INNER JOIN asignarresponsabilidad ON " & _
                " asignarresponsabilidad.idUsuario = usuarioEstudio.idUsuario " & _
                " AND asignarresponsabilidad.idEstudio = @idEstudio " & _
               " AND asignarresponsabilidad.idEmpresa = @idEmpresa " & _
              " WHERE usuarioEstudio.idPerfil IN (14,16,18,19) " & _
             " ORDER BY usuarioEstudio.idPerfil "
            Dim ds As DataSet = New DataSet
            Dim parameters(1) As CmdParameter
            parameters(0) = New CmdParameter("@idEmpresa", idEmpresa)
            parameters(1) = New CmdParameter("@idEstudio", IdEstudio)
            dataBase.ExecuteQuery(ds, sql, CommandType.Text, parameters)
            Return ds
        End Function

        ''' <summary>
        ''' Creates or updates the single assignment row for the user, company and study. It returns
        ''' whatever ExecuteNonQuery reports, or -1 if anything throws.
        ''' </summary>
        Public Function GuardarResponsabilidadAuditorPorCodigo(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal Cargo As Integer, ByVal Porcentaje As Integer, ByVal CostoHora As Integer) As Integer
            Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The script branches in SQL. If no row exists for (idUsuario, idEmpresa, idEstudio),
            ' it inserts one; otherwise it overwrites only porcentaje and costoHora. For example,
            ' a second call for user 5, company 1, study 3 with Porcentaje 40 updates the existing
            ' row instead of adding another.
            Dim strScript As String = " IF NOT EXISTS (SELECT TOP 1 1 FROM AsignarResponsabilidad " & _
                                      " WHERE idUsuario = @idUsuario " & _
                                      " AND idEmpresa = @idEmpresa  " & _
                                      " AND idEstudio = @IdEstudio ) " & _
                                      " INSERT INTO AsignarResponsabilidad " & _
                                      " (idUsuario, idEmpresa, idEstudio, Porcentaje, CostoHora) " & _
                                      " VALUES (@idUsuario , @idEmpresa , @idEstudio  , @Porcentaje , @CostoHora ) " & _
                                      " ELSE " & _
                                      " UPDATE AsignarResponsabilidad " & _
                                      " SET   porcentaje = @Porcentaje, " & _
                                      " costoHora = @CostoHora " & _
                                      " WHERE idUsuario = @idUsuario " & _
                                      " AND idEmpresa = @idEmpresa " & _
                                      " AND idEstudio = @IdEstudio "

            Try
                Dim params(5) As CmdParameter
                params(0) = New CmdParameter("@idUsuario", idUsuario)
                params(1) = New CmdParameter("@idEmpresa", idEmpresa)
                params(2) = New CmdParameter("@idEstudio", IdEstudio)
                params(3) = New CmdParameter("@Cargo", Cargo)
                params(4) = New CmdParameter("@Porcentaje", Porcentaje)
                params(5) = New CmdParameter("@CostoHora", CostoHora)
                Return DataBase.ExecuteNonQuery(strScript, CommandType.Text, params)
            Catch
                ' Any exception, whether from parameter building or from the database, is
                ' swallowed and reported as -1, so callers must check for -1 rather than catch.
                Return -1
            Finally
                ' Finally runs on both the success and the -1 path, so the connection is closed
                ' whichever way the method leaves.
                DataBase.Close()
            End Try
        End Function

        ''' <summary>
        ''' Removes the assignment row for one user in one company and study, so that user no longer
        ''' appears in consultarAsignaciondeResponsabilidades. If no row matches, nothing is
        ''' deleted.
        ''' </summary>
        Public Function EliminarUsuariosAntesSeleccionados(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdUsuario As Integer) As Integer
            Dim DataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim strScript = "DELETE FROM asignarresponsabilidad WHERE " & _
                             " IdEmpresa = @idEmpresa AND IdEstudio = @idEstudio AND idUsuario = @idUsuario"
            Try
                Dim params(2) As CmdParameter
                params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
                params(1) = New CmdParameter("@idEstudio", IdEstudio)
                params(2) = New CmdParameter("@idUsuario", IdUsuario)
                Return DataBase.ExecuteNonQuery(strScript, CommandType.Text, params)
            Catch
                ' As in the save method, any failure becomes -1 instead of an exception, and the
                ' Finally block still closes the connection.
                Return -1
            Finally
                DataBase.Close()
            End Try

        End Function

        ''' <summary>
        ''' Inserts an assignment built from a TblAsignaUsuariosRow only when none exists yet for
        ''' that user, company and study. An existing row is left unchanged, so the percentage and
        ''' cost are not refreshed; GuardarResponsabilidadAuditorPorCodigo is the method that
        ''' updates them.
        ''' </summary>
        Public Function GuardarUsuariosSeleccionados(ByVal fila As Com.Alvozo.LogicaNegocio.DsAsignaUsuario.TblAsignaUsuariosRow) As Integer
            Dim dataBase As Com.Alvozo.AccesoDatos.IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' There is no ELSE branch, unlike the script in
            ' GuardarResponsabilidadAuditorPorCodigo, so when the row already exists the whole
            ' script does nothing.
            Dim sql As String = _
              " IF NOT EXISTS (SELECT TOP 1 1 FROM AsignarResponsabilidad " & _
                                  " WHERE idUsuario = @idUsuario " & _
                                  " AND idEmpresa = @idEmpresa  " & _
                                  " AND idEstudio = @IdEstudio ) " & _
                                  " INSERT INTO AsignarResponsabilidad " & _
                                   " (idUsuario, idEmpresa, idEstudio, Porcentaje, CostoHora) " & _
                                   " VALUES (@idUsuario , @idEmpresa , @idEstudio , @Porcentaje , @CostoHora ) "
            Dim parameters(5) As Com.Alvozo.AccesoDatos.CmdParameter
            parameters(0) = New Com.Alvozo.AccesoDatos.CmdParameter("@idUsuario", fila.idUsuario)
            parameters(1) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEmpresa", fila.idEmpresa)
            parameters(2) = New Com.Alvozo.AccesoDatos.CmdParameter("@idEstudio", fila.idEstudio)
            If fila.tipoResponsabilidad = 0 Then
                parameters(3) = New Com.Alvozo.AccesoDatos.CmdParameter("@tipoResponsabilidad", DBNull.Value)
            Else
                parameters(3) = New Com.Alvozo.AccesoDatos.CmdParameter("@tipoResponsabilidad", fila.tipoResponsabilidad)
            End If
            If fila.porcentaje = 0 Then
                parameters(4) = New Com.Alvozo.AccesoDatos.CmdParameter("@Porcentaje", 0)
            Else
                parameters(4) = New Com.Alvozo.AccesoDatos.CmdParameter("@Porcentaje", fila.porcentaje)
            End If
            If fila.CostoHora = 0 Then
                parameters(5) = New Com.Alvozo.AccesoDatos.CmdParameter("@CostoHora", 0)
            Else
                parameters(5) = New Com.Alvozo.AccesoDatos.CmdParameter("@CostoHora", fila.CostoHora)
            End If
            ' There is no Try block here, so database errors reach the caller as exceptions rather
            ' than as -1.
            Return dataBase.ExecuteNonQuery(sql, CommandType.Text, parameters)
        End Function

    End Class
End Namespace
