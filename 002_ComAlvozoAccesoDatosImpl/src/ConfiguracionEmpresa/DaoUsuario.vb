' Reads and writes user records, their company and profile links, profile names, page permissions
' and subscriber access rows. Every method builds a parameterized SQL text and hands it to an
' IDataBase. Read methods get that IDataBase from LocalizadorAccesoDatos. GuardarUsuario and
' EliminarUsuario use the one the caller passes, so the caller picks the connection. Most reads
' fill an untyped DataSet and then merge its first table into a typed dataset (DsUsuario,
' DsPerfil, DsPermisoUsuario), so column names in each SELECT must match the typed table's
' columns. Optional filters use one pattern: an empty string becomes DBNull, and IsNull(@p,
' column) then compares the column with itself.
Imports System
Imports System.Data
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Holds no fields, so every call resolves its own IDataBase and builds its own parameter
    ''' array; separate calls share no state.
    ''' </summary>
    Public Class DaoUsuario
        Implements IDaoUsuario


        ''' <summary>
        ''' No return type is declared, so the filled DsUsuario comes back typed as Object. Callers
        ''' must cast it.
        ''' </summary>
        Public Function ConsultarUsuarioParaConfigurarInicialmenteMensajesRecordatorio(ByVal idEmpresa As Integer)
            ' The database service is fetched on every call rather than cached, so each method
            ' depends on the locator being configured before use.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            ' TOP 1 with ORDER BY idPerfil ascending, then idUsuario descending, returns the
            ' lowest of the listed profile ids that has a user, and within it the newest user id.
            ' For example, users 5 and 9 on profile 18 and user 3 on profile 19 yield user 9 with
            ' profile 18. The WHERE condition on UsuarioEstudio drops users with no link row, so
            ' the LEFT JOINs act as inner joins here.
            consulta = "   SELECT TOP 1  Perfil.idPerfil,   " & _
                             "DescripcionModificada.texto AS nombrePerfil,     " & _
                             " Usuario.idUsuario, Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario   " & _
              " FROM Usuario   " & _
              " LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario       " & _
              " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa    " & _
              " LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil   " & _
              " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil     " & _
              " WHERE UsuarioEstudio.idEmpresa = @idEmpresa AND Perfil.idPerfil IN (16,18,19)  " & _
              " ORDER BY Perfil.idPerfil,Usuario.idUsuario DESC "


            Dim dsUsuario As New DsUsuario
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            ' Merge matches the four selected columns by name into TblUsuario. With no matching
            ' user the typed table stays empty rather than failing.
            dsUsuario.TblUsuario.Merge(ds.Tables(0))
            Return dsUsuario
        End Function


        ''' <summary>
        ''' Nombre is optional. When it is empty, the method returns every user linked to the
        ''' company. Otherwise the match on nombreUsuario is narrowed to names containing that text.
        ''' </summary>
        Public Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer, Optional ByVal Nombre As String = "") As DsUsuario Implements IDaoUsuario.ConsultarUsuarioPoridEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            ' DISTINCT collapses duplicate rows that the joins can produce when a user has several
            ' link rows with identical selected values.
            consulta = "SELECT DISTINCT Usuario.*,  ISNULL(Empresa.nombreEmpresa,'') nombreEmpresa" & _
                                 ", DescripcionModificada.texto AS nombrePerfil,  Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario" & _
                                 "  FROM Usuario  LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                                 "  LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa  LEFT JOIN Perfil" & _
                                 " ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                                 "  INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                                 "  WHERE UsuarioEstudio.idEmpresa = @idEmpresa "
            ' The placeholder @nombre is appended under the same condition that adds its parameter
            ' below. Both checks must stay in step, or the query references a parameter that was
            ' never supplied, or supplies one it never uses.
            If Nombre <> "" Then

                ' The wildcards are concatenated in SQL around the bound value, so the name never
                ' enters the SQL text directly. A name such as "ana" matches "Mariana" and "Ana
                ' Luisa".
                consulta = consulta + " AND Usuario.nombreUsuario like '%' + @nombre + '%' "
            End If

            Dim dsUsuario As New DsUsuario
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            If Nombre <> "" Then
                ' ReDim Preserve grows the array from one slot to two and keeps @idEmpresa in slot
                ' 0.
                ReDim Preserve params(1)
                params(1) = New CmdParameter("@nombre", Nombre)
            End If
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            dsUsuario.TblUsuario.Merge(ds.Tables(0))
            Return dsUsuario
        End Function

        ''' <summary>
        ''' Both ids arrive as strings so that an empty string can mean "no filter". Passing "" for
        ''' both returns every user, ordered by login.
        ''' </summary>
        Public Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As DsUsuario Implements IDaoUsuario.ConsultarUsuarios
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            ' This SELECT lists explicit columns rather than Usuario.*, so TblUsuario receives the
            ' link's idEmpresa and idPerfil from UsuarioEstudio rather than from Usuario.
            consulta = "SELECT DISTINCT Usuario.idUsuario, Usuario.login, Usuario.password, Usuario.nombreUsuario," & _
                       " Usuario.apellidoUsuario, Usuario.email, Usuario.activo, Usuario.debeCambiarPassword," & _
                       " Usuario.fechaUltimoLogin, fechaUltimoCambioPassword, Usuario.idArea, Usuario.idOficina, Usuario.vencimientoPassword" & _
                       ", UsuarioEstudio.idEmpresa, UsuarioEstudio.idPerfil" & _
                       ", ISNULL(Empresa.nombreEmpresa,'') nombreEmpresa" & _
                       ", DescripcionModificada.texto AS nombrePerfil" & _
                       ", Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario" & _
                       " FROM Usuario LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                       " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa LEFT JOIN Perfil" & _
                       " ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                       " LEFT JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                       " WHERE Usuario.idUsuario = IsNull(@idUsuario, Usuario.idUsuario)" & _
                       " AND (UsuarioEstudio.idEmpresa = IsNull(@idEmpresa, UsuarioEstudio.idEmpresa)" & _
                       " OR UsuarioEstudio.idEmpresa IS NULL)" & _
                       " ORDER BY Usuario.login"
            Dim dsUsuario As New DsUsuario
            Dim ds As New DataSet
            Dim params(1) As CmdParameter
            ' "" maps to DBNull so that IsNull(@idUsuario, Usuario.idUsuario) falls back to the
            ' row's own id and the filter matches every row. Any other string is sent as is and
            ' compared with the integer column by the database.
            If (idUsuario = "") Then
                params(0) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idUsuario", idUsuario)
            End If

            If (idEmpresa = "") Then
                params(1) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            dsUsuario.TblUsuario.Merge(ds.Tables(0))
            Return dsUsuario
        End Function

        ''' <summary>
        ''' Fills two tables of one DsUsuario: the user row or rows in TblUsuario, and the user's
        ''' study links in TblUsuarioEstudio. The second table is filled even when no user row is
        ''' found.
        ''' </summary>
        Public Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario Implements IDaoUsuario.ConsultarUsuarioPoridUsuario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            ' idArea and idOficina are selected only as IsNull aliases; the aliased 0
            ' replaces NULL for callers.
            consulta = "SELECT DISTINCT Usuario.idUsuario, Usuario.login, Usuario.password, Usuario.nombreUsuario, Usuario.apellidoUsuario" & _
                        ", Usuario.idEmpresa, Usuario.idPerfil, Usuario.email, Usuario.activo, Usuario.debeCambiarPassword" & _
                        ", Usuario.fechaUltimoLogin, Usuario.fechaUltimoCambioPassword, Usuario.vencimientoPassword, Usuario.cedula" & _
                        ", IsNull(Empresa.nombreEmpresa,'') nombreEmpresa, IsNull (Usuario.idArea,0) idArea, IsNull(Usuario.idOficina,0) idOficina, " & _
                        " dm.texto AS nombrePerfil," & _
                        " Usuario.nombreUsuario + ' ' + Usuario.apellidoUsuario AS nombreCompletoUsuario" & _
                        " FROM Usuario LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                        " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa LEFT JOIN Perfil" & _
                        " ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                        " LEFT JOIN DescripcionModificada dm ON dm.idDescripcion = Perfil.idDescripcionPerfil" & _
                        " LEFT OUTER JOIN AreaOrganizacional a ON a.idArea = Usuario.idArea" & _
                        " LEFT OUTER JOIN Oficina o ON o.idOficina = Usuario.idOficina" & _
                        " WHERE Usuario.idUsuario = @idUsuario "
            Dim dsUsuario As New DsUsuario
            Dim ds As New DataSet
            Dim params(0) As CmdParameter

            params(0) = New CmdParameter("@idUsuario", idUsuario)

            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            ' The first result must be merged before the ds variable is dropped. The second query
            ' writes into a separate DataSet.
            dsUsuario.TblUsuario.Merge(ds.Tables(0))

            ' The comma join with an equality in WHERE behaves as an inner join, so links whose
            ' idEstudio is NULL or has no Estudio row are not returned.
            consulta = "SELECT ue.idUsuarioEstudio,ue.idUsuario,ue.idEstudio,e.nombreEstudio " & _
                "FROM UsuarioEstudio ue,Estudio e WHERE ue.idUsuario = @idUsuario " & _
                " AND e.idEstudio = ue.idEstudio "
            Dim dsUsuarioEstudio As New DataSet
            ' The same params array is reused because this query also names its only parameter
            ' @idUsuario with the same value.
            db.ExecuteQuery(dsUsuarioEstudio, consulta, CommandType.Text, params)
            dsUsuario.TblUsuarioEstudio.Merge(dsUsuarioEstudio.Tables(0))

            Return dsUsuario
        End Function

        ''' <summary>
        ''' The ORDER BY on Empresa.idEmpresa decides which row is first when a login has several
        ''' company links. That first row's idUsuario drives the study query below.
        ''' </summary>
        Public Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario Implements IDaoUsuario.ConsultarUsuarioPorLogin
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT ISNULL(Usuario.idArea, 0) AS idArea, ISNULL(Usuario.idOficina, 0) AS idOficina, Usuario.idUsuario" & _
                ", Usuario.login, Usuario.password, Usuario.nombreUsuario" & _
                ", Usuario.apellidoUsuario, Usuario.email, Usuario.activo, Usuario.debeCambiarPassword" & _
                ", Usuario.fechaUltimoLogin, Usuario.fechaUltimoCambioPassword, Usuario.vencimientoPassword" & _
                ", Perfil.idPerfil, Empresa.idEmpresa, ISNULL(Empresa.nombreEmpresa,'') AS nombreEmpresa, DescripcionModificada.texto AS nombrePerfil" & _
                ", Usuario.nombreUsuario + ' ' + apellidoUsuario AS nombreCompletoUsuario, Usuario.cedula" & _
                " FROM Usuario" & _
                " LEFT JOIN UsuarioEstudio on Usuario.idUsuario = UsuarioEstudio.idUsuario" & _
                " LEFT JOIN Empresa ON UsuarioEstudio.idEmpresa = Empresa.idEmpresa" & _
                " LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                " LEFT JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                " WHERE Usuario.login = @login" & _
                " ORDER BY Empresa.idEmpresa"
            Dim dsUsuario As New DsUsuario
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@login", login)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            dsUsuario.TblUsuario.Merge(ds.Tables(0))
            ' The study lookup runs only when the login matched. This avoids indexing
            ' TblUsuario(0) on an empty table, which would throw.
            If ds.Tables(0).Rows.Count > 0 Then
                consulta = "SELECT ue.idUsuarioEstudio,ue.idUsuario,ue.idEstudio,e.nombreEstudio " & _
                    "FROM UsuarioEstudio ue,Estudio e WHERE ue.idUsuario = @idUsuario " & _
                    " AND e.idEstudio = ue.idEstudio "
                ' Slot 0 is overwritten, replacing @login with @idUsuario. The array is no longer
                ' valid for the first query after this point.
                params(0) = New CmdParameter("@idUsuario", dsUsuario.TblUsuario(0).idUsuario)
                Dim dsUsuarioEstudio As New DataSet
                db.ExecuteQuery(dsUsuarioEstudio, consulta, CommandType.Text, params)
                dsUsuario.TblUsuarioEstudio.Merge(dsUsuarioEstudio.Tables(0))
            End If

            Return dsUsuario
        End Function

        ''' <summary>
        ''' Returns the raw DataSet with every Usuario column, not a typed DsUsuario. Callers read
        ''' it by column name. An unmatched cedula gives an empty first table.
        ''' </summary>
        Public Function ConsultarUsuarioPorCedula(ByVal cedula As String) As DataSet Implements IDaoUsuario.ConsultarUsuarioPorCedula
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT * FROM Usuario WHERE cedula = @cedula"
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@cedula", cedula)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Deletes only the Usuario row. UsuarioEstudio links are not touched here, so whether the
        ''' delete succeeds while links exist depends on the database's constraints.
        ''' </summary>
        Public Sub EliminarUsuario(ByVal id As Integer, ByVal db As IDataBase) Implements IDaoUsuario.EliminarUsuario
            Dim consulta As String = "DELETE FROM Usuario WHERE idUsuario = @idUsuario"
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idUsuario", id)

            db.ExecuteCommand(consulta, CommandType.Text, params)

        End Sub

        ''' <summary>
        ''' Decides between insert and update from the first TblUsuario row only. A NULL idUsuario
        ''' or a value of 0 or below inserts, and a positive id updates. For example, idUsuario 0
        ''' inserts and idUsuario 57 updates the row with id 57. Either path returns the id of the
        ''' saved row.
        ''' </summary>
        Public Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal db As AccesoDatos.IDataBase) As Integer Implements IDaoUsuario.GuardarUsuario
            If Usuario.TblUsuario(0).IsidUsuarioNull = False Then

                If Usuario.TblUsuario(0).idUsuario > 0 Then
                    Return ActualizarUsuario(Usuario, db)
                Else
                    Return InsertarUsuario(Usuario, db)
                End If

            Else
                Return InsertarUsuario(Usuario, db)
            End If
        End Function

        ''' <summary>
        ''' Inserts the first TblUsuario row and returns the new identity. The statement batch ends
        ''' with SELECT SCOPE_IDENTITY(), so ExecuteScalar receives the id generated by this insert
        ''' within the same scope.
        ''' </summary>
        Private Function InsertarUsuario(ByVal Usuario As DsUsuario, ByVal db As AccesoDatos.IDataBase) As Integer
            Dim idUsuario As Integer
            Dim consulta As String
            consulta = "INSERT INTO Usuario (login, password, nombreUsuario, apellidoUsuario, idEmpresa, idPerfil" & _
                       ", email, activo, debeCambiarPassword, fechaUltimoLogin, fechaUltimoCambioPassword, idArea" & _
                       ", idOficina, vencimientoPassword, cedula) " & _
                       "VALUES (@login, @password, @nombreUsuario, @apellidoUsuario, @idEmpresa, @idPerfil" & _
                       ", @email, @activo, @debeCambiarPassword, @fechaUltimoLogin, @fechaUltimoCambioPassword, @idArea" & _
                       ", @idOficina, @vencimientoPassword, @cedula); SELECT SCOPE_IDENTITY(); "
            ' Fifteen slots, indices 0 to 14, one per placeholder in the VALUES list.
            Dim params(14) As CmdParameter
            params(0) = New CmdParameter("@login", Usuario.TblUsuario(0).login)
            params(1) = New CmdParameter("@password", Usuario.TblUsuario(0).password)
            params(2) = New CmdParameter("@nombreUsuario", Usuario.TblUsuario(0).nombreUsuario)
            params(3) = New CmdParameter("@apellidoUsuario", Usuario.TblUsuario(0).apellidoUsuario)
            ' idEmpresa and idPerfil are written as the constant 1 rather than taken from the row.
            ' Company and profile per user are recorded through InsertarUsuarioEstudio.
            params(4) = New CmdParameter("@idEmpresa", 1)
            params(5) = New CmdParameter("@idPerfil", 1)
            params(6) = New CmdParameter("@email", Usuario.TblUsuario(0).email)
            params(7) = New CmdParameter("@activo", Usuario.TblUsuario(0).activo)
            params(8) = New CmdParameter("@debeCambiarPassword", Usuario.TblUsuario(0).debeCambiarPassword)
            params(9) = New CmdParameter("@fechaUltimoLogin", Usuario.TblUsuario(0).fechaUltimoLogin)
            params(10) = New CmdParameter("@fechaUltimoCambioPassword", Usuario.TblUsuario(0).fechaUltimoCambioPassword)
            ' An idArea of 0 is stored as NULL. This mirrors the reads, which turn a NULL idArea
            ' back into 0, so a round trip keeps 0 meaning "no area".
            If (Usuario.TblUsuario(0).idArea <> 0) Then
                params(11) = New CmdParameter("@idArea", Usuario.TblUsuario(0).idArea)
            Else
                params(11) = New CmdParameter("@idArea", DBNull.Value)
            End If
            ' The same 0 to NULL mapping applies to idOficina, matching the IsNull(...,0) in the
            ' reads.
            If (Usuario.TblUsuario(0).idOficina <> 0) Then
                params(12) = New CmdParameter("@idOficina", Usuario.TblUsuario(0).idOficina)
            Else
                params(12) = New CmdParameter("@idOficina", DBNull.Value)
            End If
            params(13) = New CmdParameter("@vencimientoPassword", Usuario.TblUsuario(0).vencimientoPassword)
            params(14) = New CmdParameter("@cedula", Usuario.TblUsuario(0).cedula)

            ' SCOPE_IDENTITY returns a decimal value, and CInt converts it to Integer. If the
            ' scalar came back as DBNull, CInt would throw.
            idUsuario = CInt(db.ExecuteScalar(consulta, CommandType.Text, params))
            ' The new id is written back into the caller's dataset, so a second GuardarUsuario on
            ' the same object takes the update path.
            Usuario.TblUsuario(0).idUsuario = idUsuario
            Return idUsuario
        End Function

        ''' <summary>
        ''' Overwrites every listed column of the row whose idUsuario matches the first TblUsuario
        ''' row. Columns the caller left unchanged are written back with their current values.
        ''' Returns that same id without checking how many rows changed.
        ''' </summary>
        Private Function ActualizarUsuario(ByVal Usuario As DsUsuario, ByVal db As AccesoDatos.IDataBase) As Integer
            Dim consulta As String
            consulta = "UPDATE Usuario SET login = @login, password = @password, nombreUsuario = @nombreUsuario" & _
                       ", apellidoUsuario = @apellidoUsuario, idEmpresa = @idEmpresa, idPerfil = @idPerfil" & _
                       ", email = @email, activo = @activo, debeCambiarPassword = @debeCambiarPassword" & _
                       ", fechaUltimoLogin = @fechaUltimoLogin, fechaUltimoCambioPassword = @fechaUltimoCambioPassword" & _
                       ", idArea = @idArea, idOficina = @idOficina, vencimientoPassword = @vencimientoPassword" & _
                       ", cedula = @cedula" & _
                       " WHERE idUsuario = @idUsuario"
            ' Sixteen slots, indices 0 to 15: the fifteen SET values plus @idUsuario for the WHERE
            ' clause. Slots are not in the order the placeholders appear in the SQL text.
            Dim params(15) As CmdParameter
            params(0) = New CmdParameter("@login", Usuario.TblUsuario(0).login)
            params(1) = New CmdParameter("@password", Usuario.TblUsuario(0).password)
            params(2) = New CmdParameter("@nombreUsuario", Usuario.TblUsuario(0).nombreUsuario)
            params(3) = New CmdParameter("@apellidoUsuario", Usuario.TblUsuario(0).apellidoUsuario)
            ' idEmpresa and idPerfil on Usuario are set to 0 on every update, whatever the row
            ' holds.
            params(4) = New CmdParameter("@idEmpresa", 0)
            params(5) = New CmdParameter("@idPerfil", 0)
            params(6) = New CmdParameter("@email", Usuario.TblUsuario(0).email)
            params(7) = New CmdParameter("@activo", Usuario.TblUsuario(0).activo)
            params(8) = New CmdParameter("@debeCambiarPassword", Usuario.TblUsuario(0).debeCambiarPassword)
            params(9) = New CmdParameter("@fechaUltimoLogin", Usuario.TblUsuario(0).fechaUltimoLogin)
            params(10) = New CmdParameter("@idUsuario", Usuario.TblUsuario(0).idUsuario)
            params(11) = New CmdParameter("@fechaUltimoCambioPassword", Usuario.TblUsuario(0).fechaUltimoCambioPassword)
            ' Same 0 to NULL mapping as in InsertarUsuario, so area and office stay consistent
            ' between insert and update.
            If (Usuario.TblUsuario(0).idArea <> 0) Then
                params(12) = New CmdParameter("@idArea", Usuario.TblUsuario(0).idArea)
            Else
                params(12) = New CmdParameter("@idArea", DBNull.Value)
            End If
            If (Usuario.TblUsuario(0).idOficina <> 0) Then
                params(13) = New CmdParameter("@idOficina", Usuario.TblUsuario(0).idOficina)
            Else
                params(13) = New CmdParameter("@idOficina", DBNull.Value)
            End If
            params(14) = New CmdParameter("@vencimientoPassword", Usuario.TblUsuario(0).vencimientoPassword)
            params(15) = New CmdParameter("@cedula", Usuario.TblUsuario(0).cedula)

            db.ExecuteCommand(consulta, CommandType.Text, params)
            Return Usuario.TblUsuario(0).idUsuario
        End Function

        ''' <summary>
        ''' Lists all profiles with their descriptive text. The comma join keeps only profiles whose
        ''' description row exists.
        ''' </summary>
        Public Function ConsultarPerfiles() As DsPerfil Implements IDaoUsuario.ConsultarPerfiles

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT p.idPerfil, dm.texto as nombrePerfil" & _
                       " FROM Perfil p, DescripcionModificada dm" & _
                       " WHERE dm.idDescripcion = p.idDescripcionPerfil "
            Dim dsPerfil As New DsPerfil
            Dim ds As New DataSet
            ' This ExecuteQuery overload takes no parameter array because the query has no
            ' placeholders.
            db.ExecuteQuery(ds, consulta, CommandType.Text)
            dsPerfil.TblPerfil.Merge(ds.Tables(0))
            Return dsPerfil
        End Function

        ''' <summary>
        ''' Removes the user's links for one company. Several rows can go at once if the user has
        ''' more than one link with that idEmpresa. idEmpresa is passed as a string and converted by
        ''' the database. The return value is whatever count ExecuteNonQuery reports.
        ''' </summary>
        Public Function EliminarUsuarioEstudio(ByVal idUsuario As Integer, ByVal idEmpresa As String) As Integer Implements IDaoUsuario.EliminarUsuarioEstudio
            Dim result As Integer
            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String = "DELETE UsuarioEstudio WHERE idUsuario = @idUsuario AND idEmpresa = @idEmpresa "
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            result = db.ExecuteNonQuery(consulta, CommandType.Text, params)
            Return result
        End Function

        ''' <summary>
        ''' Adds one link row tying a user to a company, a profile and optionally a study. It does
        ''' not check for an existing identical link, so calling it twice stores two rows.
        ''' </summary>
        Public Function InsertarUsuarioEstudio(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, _
                                               ByVal idPerfil As Integer, _
                                               ByVal idEstudio As String) As Integer Implements IDaoUsuario.InsertarUsuarioEstudio

            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim num As Integer
            Dim consulta As String = "INSERT INTO UsuarioEstudio (idUsuario, idEmpresa, idPerfil, idEstudio)" & _
                                     " VALUES(@idUsuario,	@idEmpresa, @idPerfil, @idEstudio); "
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idPerfil", idPerfil)
            ' An empty idEstudio is stored as NULL. Those links then fall out of the study lists
            ' built with an inner join in ConsultarUsuarioPoridUsuario and
            ' ConsultarUsuarioPorLogin.
            If (idEstudio = "") Then
                params(3) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idEstudio", idEstudio)
            End If
            num = db.ExecuteNonQuery(consulta, CommandType.Text, params)
            Return num
        End Function

        ''' <summary>
        ''' Updates a single link identified by its own key idUsuarioEstudio, not by user id.
        ''' Company, profile and study are all replaced, and an empty idEstudio clears the study to
        ''' NULL.
        ''' </summary>
        Public Function ActualizarUsuarioEstudio(ByVal idUsuarioEstudio As Integer, ByVal idEmpresa As Integer, _
                                                  ByVal idPerfil As Integer, _
                                                  ByVal idEstudio As String) As Integer Implements IDaoUsuario.ActualizarUsuarioEstudio
            Dim result As Integer
            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String = "UPDATE UsuarioEstudio SET idEstudio = @idEstudio, idEmpresa = @idEmpresa" & _
                                     ", idPerfil = @idPerfil" & _
                                     " WHERE idUsuarioEstudio = @idUsuarioEstudio "
            Dim params(3) As CmdParameter
            params(0) = New CmdParameter("@idUsuarioEstudio", idUsuarioEstudio)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idPerfil", idPerfil)
            If (idEstudio = "") Then
                params(3) = New CmdParameter("@idEstudio", DBNull.Value)
            Else
                params(3) = New CmdParameter("@idEstudio", idEstudio)
            End If
            result = db.ExecuteNonQuery(consulta, CommandType.Text, params)
            Return result
        End Function

        ''' <summary>
        ''' Three-filter overload: each of user, company and profile is skipped when passed as "".
        ''' All three empty return every UsuarioEstudio row. Under standard NULL comparison, a row
        ''' whose own column is NULL never matches even a skipped filter.
        ''' </summary>
        Public Function ConsultarUsuarioEstudio(ByVal idUsuario As String, ByVal idEmpresa As String, ByVal idPerfil As String) As System.Data.DataSet Implements IDaoUsuario.ConsultarUsuarioEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT * FROM UsuarioEstudio" & _
                       " WHERE idUsuario = IsNull(@idUsuario, idUsuario)" & _
                       " AND idEmpresa = IsNull(@idEmpresa, idEmpresa) AND idPerfil = IsNull(@idPerfil, idPerfil) "
            Dim params(2) As CmdParameter

            ' Each empty string becomes DBNull so the matching IsNull(...) in the WHERE clause
            ' turns that condition into a self-comparison.
            If (idUsuario = "") Then
                params(0) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idUsuario", idUsuario)
            End If

            If (idEmpresa = "") Then
                params(1) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            End If

            If (idPerfil = "") Then
                params(2) = New CmdParameter("@idPerfil", DBNull.Value)
            Else
                params(2) = New CmdParameter("@idPerfil", idPerfil)
            End If
            Dim ds As New DataSet
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns one row per page reachable through each of the user's profile links. A user with
        ''' two links whose profiles each grant three pages yields six rows. Every join is INNER, so
        ''' a user with no link, no page or no description gets an empty table.
        ''' </summary>
        Public Function PermisoUsuario(ByVal idUsuario As Integer) As DsPermisoUsuario Implements IDaoUsuario.PermisoUsuario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT Usuario.idUsuario, Usuario.login, Usuario.nombreUsuario, Usuario.activo" & _
                       ", UsuarioEstudio.idEmpresa, UsuarioEstudio.idEstudio" & _
                       ", PaginaPerfil.idPaginaPerfil, PaginaPerfil.idPagina" & _
                       ", PaginaPerfil.idPerfil, Pagina.nombre AS nombrePagina" & _
                       ", DescripcionModificada.texto AS nombrePerfil" & _
                       " FROM Usuario INNER JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                       " INNER JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                       " INNER JOIN PaginaPerfil ON PaginaPerfil.idPerfil = Perfil.idPerfil" & _
                       " INNER JOIN Pagina ON Pagina.idPagina = PaginaPerfil.idPagina" & _
                       " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion" & _
                       " = Perfil.idDescripcionPerfil WHERE Usuario.idUsuario = @idUsuario "
            Dim DsPermisoUsuario As New DsPermisoUsuario
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            ' Merge maps the selected columns by name into TblPermisoUsuario, including the
            ' aliases nombrePagina and nombrePerfil.
            DsPermisoUsuario.TblPermisoUsuario.Merge(ds.Tables(0))
            Return DsPermisoUsuario
        End Function

        ''' <summary>
        ''' Returns the user's profile links for one company only if the user is active (activo =
        ''' 1). An inactive user yields an empty table even when links exist. The result is an
        ''' untyped DataSet.
        ''' </summary>
        Public Function PerfilUsuario(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements IDaoUsuario.PerfilUsuario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT Usuario.idUsuario, Usuario.activo" & _
                       ", UsuarioEstudio.idEmpresa, UsuarioEstudio.idEstudio, UsuarioEstudio.idPerfil" & _
                       ", DescripcionModificada.texto AS nombrePerfil" & _
                       " FROM Usuario INNER JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                       " INNER JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.idPerfil" & _
                       " INNER JOIN DescripcionModificada ON DescripcionModificada.idDescripcion" & _
                       " = Perfil.idDescripcionPerfil" & _
                       " WHERE Usuario.idUsuario = @idUsuario AND Usuario.activo = 1" & _
                       " AND UsuarioEstudio.idEmpresa = @idEmpresa "
            Dim ds As New DataSet
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds

        End Function

        ''' <summary>
        ''' Two-filter overload of ConsultarUsuarioEstudio. It behaves like the three-filter version
        ''' with the profile condition left out, so "" for both returns every link.
        ''' </summary>
        Public Function ConsultarUsuarioEstudio(ByVal idUsuario As String, ByVal idEmpresa As String) As System.Data.DataSet Implements IDaoUsuario.ConsultarUsuarioEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT * FROM UsuarioEstudio" & _
                       " WHERE idUsuario = IsNull(@idUsuario, idUsuario)" & _
                       " AND idEmpresa = IsNull(@idEmpresa, idEmpresa) "
            Dim params(1) As CmdParameter

            If (idUsuario = "") Then
                params(0) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idUsuario", idUsuario)
            End If

            If (idEmpresa = "") Then
                params(1) = New CmdParameter("@idEmpresa", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            End If


            Dim ds As New DataSet
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns one row per user and link, with dates converted to text for display. An empty
        ''' idUsuario returns all users, including those without links, because the WHERE clause
        ''' tests Usuario rather than UsuarioEstudio.
        ''' </summary>
        Public Function ConsultarUsuarioPorId(ByVal idUsuario As String) As System.Data.DataSet Implements IDaoUsuario.ConsultarUsuarioPorId
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT DISTINCT Usuario.idUsuario, login, password, nombreUsuario, apellidoUsuario, UsuarioEstudio.idEmpresa, " & _
                       " email, activo, debeCambiarPassword, fechaUltimoLogin, fechaUltimoCambioPassword, idArea, idOficina, vencimientoPassword, cedula, " & _
                       " UsuarioEstudio.idPerfil, DescripcionModificada.texto AS nombrePerfil, UsuarioEstudio.idPerfil AS PerfilUsuario, " & _
                       " Convert(varchar(12), Usuario.FechaUltimoLogin, 113) AS fechaRegistro, Convert(varchar(12), Usuario.FechaUltimoCambioPassWord, 113) AS ultimoCambio" & _
                       " FROM Usuario LEFT JOIN UsuarioEstudio ON UsuarioEstudio.idUsuario = Usuario.idUsuario" & _
                       " LEFT JOIN Perfil ON Perfil.idPerfil = UsuarioEstudio.IdPerfil" & _
                       " LEFT JOIN DescripcionModificada ON DescripcionModificada.idDescripcion = Perfil.idDescripcionPerfil" & _
                       " WHERE Usuario.idUsuario = IsNull(@idUsuario, Usuario.idUsuario) "
            Dim params(0) As CmdParameter
            If (idUsuario = "") Then
                params(0) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idUsuario", idUsuario)
            End If

            Dim ds As New DataSet
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Returns each user's full name as Auditor, with the profile text as cargo and the profile
        ''' id as idCargo.
        ''' </summary>
        Public Function ConsultarUsuarioyCargoPorId(ByVal idUsuario As String) As System.Data.DataSet Implements IDaoUsuario.ConsultarUsuarioyCargoPorId
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "   SELECT DISTINCT usuario.idUsuario," & _
                            "nombreUsuario+' '+apellidoUsuario as Auditor, " & _
                            "    texto as cargo  , " & _
                            "usuarioEstudio.idPerfil as idCargo  " & _
              " FROM usuario   " & _
              " LEFT JOIN usuarioEstudio ON  usuario.idUsuario = usuarioEstudio.idUsuario    " & _
              " LEFT JOIN perfil ON  usuarioEstudio.idPerfil = perfil.idPerfil  " & _
              " LEFT JOIN descripcionModificada ON  perfil.idDescripcionPerfil = descripcionModificada.idDescripcion    " & _
              " WHERE  usuarioEstudio.idUsuario = ISNULL(@idUsuario,usuarioEstudio.idUsuario) "

            Dim params(0) As CmdParameter
            If (idUsuario = "") Then
                params(0) = New CmdParameter("@idUsuario", DBNull.Value)
            Else
                params(0) = New CmdParameter("@idUsuario", idUsuario)
            End If

            Dim ds As New DataSet
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Looks up subscriber rows by the usuario column. The result is untyped and an unknown
        ''' name gives an empty table.
        ''' </summary>
        Public Function ConsultarSuscriptor(ByVal usuario As String) As System.Data.DataSet Implements IDaoUsuario.ConsultarSuscriptor
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "SELECT * FROM Suscriptor WHERE usuario = @usuario"
            Dim ds As New DataSet
            Dim params(0) As CmdParameter
            params(0) = New CmdParameter("@usuario", usuario)
            db.ExecuteQuery(ds, consulta, CommandType.Text, params)
            Return ds
        End Function

        ''' <summary>
        ''' Records one access by a subscriber from the given pc. The timestamp comes from GetDate()
        ''' on the database server, not from the application's clock.
        ''' </summary>
        Public Sub AgragaSuscripcionAcceso(ByVal idSuscriptor As Integer, ByVal pc As String) Implements IDaoUsuario.AgragaSuscripcionAcceso
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim consulta As String
            consulta = "INSERT INTO SuscriptorAcceso (idSuscriptor, fecha, pc) VALUES (@idSuscriptor, GetDate(), @pc) "
            Dim params(1) As CmdParameter
            params(0) = New CmdParameter("@idSuscriptor", idSuscriptor)
            params(1) = New CmdParameter("@pc", pc)
            ' ExecuteCommand is used because nothing is read back. No id of the inserted access
            ' row is returned to the caller.
            db.ExecuteCommand(consulta, CommandType.Text, params)
        End Sub


    End Class
End Namespace
