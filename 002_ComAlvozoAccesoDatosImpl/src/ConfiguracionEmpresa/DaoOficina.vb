Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Offices of an organizational area. An office with creadaPorUsuario = 0 is the fictitious
    ''' one that stands for an area without offices; the user's own offices carry 1.
    ''' </summary>
    Public Class DaoOficina
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina

        ''' <summary>
        ''' Shared select list. Every query using it must alias Oficina as o. Because
        ''' creadaPorUsuario is part of it, every read returns the real/fictitious flag with each
        ''' office.
        ''' </summary>
        Private Const CamposOficina As String = "o.idOficina, o.idArea, o.idZona, o.nombreOficina, o.descripcionOficina, o.codigo, o.creadaPorUsuario"

        ''' <summary>
        ''' Same pattern as the other readers: a connection from the locator, closed in Finally even
        ''' on failure, and the first result table merged into a new DsOficina. The merge adds
        ''' joined columns such as nombreZona or nombreArea when the typed table lacks them.
        ''' </summary>
        Private Function ConsultarOficinas(ByVal sql As String, ByVal params() As CmdParameter) As DsOficina
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim oficina As New DsOficina
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            oficina.TblOficina.Merge(ds.Tables(0))
            Return oficina
        End Function

        ''' <summary>
        ''' Only the offices the user created. oficinaSeleccionPruebas comes as 0 for the pages that
        ''' mark the offices chosen for tests.
        ''' </summary>
        Public Function ConsultarOficinasPoridArea(ByVal idArea As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinasPoridArea
            ' The LEFT JOINs keep offices with no zone or no area match; for those, nombreZona or
            ' nombreArea is null. The filter creadaPorUsuario = 1 leaves the fictitious office out
            ' of the list.
            Dim sql As String = "SELECT " & CamposOficina & ", z.nombreZona, a.nombreArea, 0 AS oficinaSeleccionPruebas " & _
                                " FROM Oficina o LEFT JOIN ZonaGeografica z ON z.idZona = o.idZona LEFT JOIN AreaOrganizacional a ON a.idArea = o.idArea " & _
                                " WHERE o.idArea = @idArea AND o.creadaPorUsuario = 1 ORDER BY o.nombreOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idArea", idArea)
            Return ConsultarOficinas(sql, params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: a null or non-positive idOficina inserts, a positive one updates.
        ''' An idZona of 0 is stored as NULL. Returns the office id.
        ''' </summary>
        Public Function GuardarOficina(ByVal oficina As DsOficina, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.GuardarOficina
            ' Only the first row is read. An empty table makes this index throw before any SQL
            ' runs.
            Dim fila As DsOficina.TblOficinaRow = oficina.TblOficina(0)
            Dim params() As CmdParameter = New CmdParameter(6) {}
            params(0) = New CmdParameter("@idArea", fila.idArea)
            ' A null or 0 zone is stored as NULL; the zone lookup below reads it back as 0 through
            ' ISNULL.
            If fila.IsidZonaNull OrElse fila.idZona = 0 Then
                params(1) = New CmdParameter("@idZona", DBNull.Value)
            Else
                params(1) = New CmdParameter("@idZona", fila.idZona)
            End If
            params(2) = New CmdParameter("@nombreOficina", fila.nombreOficina)
            ' Typed row properties throw on DBNull, so each nullable column is checked with its
            ' Is...Null method before it is read.
            If fila.IsdescripcionOficinaNull Then
                params(3) = New CmdParameter("@descripcionOficina", DBNull.Value)
            Else
                params(3) = New CmdParameter("@descripcionOficina", fila.descripcionOficina)
            End If
            If fila.IscodigoNull Then
                params(4) = New CmdParameter("@codigo", DBNull.Value)
            Else
                params(4) = New CmdParameter("@codigo", fila.codigo)
            End If
            ' A row without the flag is saved as a user-created office (True). Only an explicit
            ' False marks an office as the fictitious one.
            If fila.IscreadaPorUsuarioNull Then
                params(5) = New CmdParameter("@creadaPorUsuario", True)
            Else
                params(5) = New CmdParameter("@creadaPorUsuario", fila.creadaPorUsuario)
            End If

            ' Example: idOficina 8 updates office 8 and returns 8, even when no row has that id. A
            ' null, 0 or -1 goes to the insert.
            If Not fila.IsidOficinaNull AndAlso fila.idOficina > 0 Then
                params(6) = New CmdParameter("@idOficina", fila.idOficina)
                Dim sql As String = "UPDATE Oficina SET idArea = @idArea, idZona = @idZona, nombreOficina = @nombreOficina, " & _
                                    " descripcionOficina = @descripcionOficina, codigo = @codigo, creadaPorUsuario = @creadaPorUsuario " & _
                                    " WHERE idOficina = @idOficina"
                ' The caller's db is used and left open, so the caller decides when to commit and
                ' close.
                db.ExecuteCommand(sql, CommandType.Text, params)
                Return fila.idOficina
            Else
                ' Slot 6 is filled on both branches, so all seven entries of the array are set.
                params(6) = New CmdParameter("@idOficina", DBNull.Value)
                Dim sql As String = "INSERT INTO Oficina (idArea, idZona, nombreOficina, descripcionOficina, codigo, creadaPorUsuario) " & _
                                    " VALUES (@idArea, @idZona, @nombreOficina, @descripcionOficina, @codigo, @creadaPorUsuario); SELECT SCOPE_IDENTITY(); "
                ' The insert and SCOPE_IDENTITY run as one batch. CInt turns the returned
                ' identity, for example 57, into the id that is written back to fila and returned.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                fila.idOficina = id
                Return id
            End If
        End Function

        Public Function ConsultarOficinaPoridZonaAndidAreaAndnombreOficina(ByVal IdZona As Integer _
                                                                    , ByVal idArea As Integer, ByVal nombreOficina As String) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinaPoridZonaAndidAreaAndnombreOficina
            ' ISNULL maps a NULL zone to 0, so IdZona 0 matches offices saved without a zone,
            ' while a real zone id matches only offices in that zone. Example: an office saved
            ' with idZona 0 is stored as NULL, and a later call with IdZona 0, the same area and
            ' the same name finds it again.
            Dim sql As String = "SELECT " & CamposOficina & " FROM Oficina o " & _
                                " WHERE ISNULL(o.idZona, 0) = @idZona AND o.idArea = @idArea AND o.nombreOficina = @nombreOficina"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idZona", IdZona)
            params(1) = New CmdParameter("@idArea", idArea)
            params(2) = New CmdParameter("@nombreOficina", nombreOficina)
            Return ConsultarOficinas(sql, params)
        End Function

        Public Function ConsultarOficinaPoridOficina(ByVal idOficina As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinaPoridOficina
            ' Looks up one office by key with no joins. An unknown id gives an empty table.
            Dim sql As String = "SELECT " & CamposOficina & " FROM Oficina o WHERE o.idOficina = @idOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idOficina", idOficina)
            Return ConsultarOficinas(sql, params)
        End Function

        Public Sub EliminarOficina(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.EliminarOficina
            ' Uses the caller's db and leaves it open. An id that does not exist matches no rows.
            Dim sql As String = "DELETE FROM Oficina WHERE idOficina = @idOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idOficina", id)
            db.ExecuteCommand(sql, CommandType.Text, params)
        End Sub

        Public Function ConsultarOficinaPoridOficinaAndPoridArea(ByVal idOficina As Integer, ByVal idArea As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinaPoridOficinaAndPoridArea
            ' Both conditions must hold, so an office that belongs to another area comes back as
            ' an empty table. The zone name is joined in and is null when the office has no zone.
            Dim sql As String = "SELECT " & CamposOficina & ", z.nombreZona FROM Oficina o LEFT JOIN ZonaGeografica z ON z.idZona = o.idZona WHERE o.idOficina = @idOficina AND o.idArea = @idArea"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idOficina", idOficina)
            params(1) = New CmdParameter("@idArea", idArea)
            Return ConsultarOficinas(sql, params)
        End Function

        ''' <summary>
        ''' Substring match on the name, like the other name searches of the lists.
        ''' </summary>
        Public Function ConsultarOficinaPornombreOficinaAndPoridArea(ByVal nombre As String, ByVal idArea As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinaPornombreOficinaAndPoridArea
            ' The name is wrapped in % on the server, so an empty name lists every user-created
            ' office of the area. Any % or _ in the name acts as a LIKE wildcard. The fictitious
            ' office never matches.
            Dim sql As String = "SELECT " & CamposOficina & ", z.nombreZona FROM Oficina o LEFT JOIN ZonaGeografica z ON z.idZona = o.idZona " & _
                                " WHERE o.nombreOficina LIKE '%' + @nombreOficina + '%' AND o.idArea = @idArea AND o.creadaPorUsuario = 1"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@nombreOficina", nombre)
            params(1) = New CmdParameter("@idArea", idArea)
            Return ConsultarOficinas(sql, params)
        End Function

        Public Function ConsultarOficinaPoridAreaAndCodigo(ByVal idArea As Integer, ByVal codigo As String) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinaPoridAreaAndCodigo
            ' There is no creadaPorUsuario filter here, so a code held by the fictitious office
            ' also matches.
            Dim sql As String = "SELECT " & CamposOficina & " FROM Oficina o WHERE o.idArea = @idArea AND o.codigo = @codigo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idArea", idArea)
            params(1) = New CmdParameter("@codigo", codigo)
            Return ConsultarOficinas(sql, params)
        End Function

        ''' <summary>
        ''' Reads through the caller's db, so it sees the offices saved in the same transaction.
        ''' </summary>
        Public Function ConsultarExistenciaDeOficinaFicticiaPorIdArea(ByVal idArea As Integer, ByVal db As IDataBase) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarExistenciaDeOficinaFicticiaPorIdArea
            ' Neither takes a connection from the locator nor closes one. An empty table means the
            ' area has no fictitious office yet.
            Dim sql As String = "SELECT " & CamposOficina & " FROM Oficina o WHERE o.idArea = @idArea AND o.creadaPorUsuario = 0"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idArea", idArea)
            Dim oficina As New DsOficina
            Dim ds As New DataSet
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            oficina.TblOficina.Merge(ds.Tables(0))
            Return oficina
        End Function

        Public Function ConsultarOficinasRealesYFicticiasPorIdArea(ByVal idArea As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarOficinasRealesYFicticiasPorIdArea
            ' Has no creadaPorUsuario filter and no joins, so the fictitious office is listed
            ' together with the real ones, all sorted by name.
            Dim sql As String = "SELECT " & CamposOficina & " FROM Oficina o WHERE o.idArea = @idArea ORDER BY o.nombreOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idArea", idArea)
            Return ConsultarOficinas(sql, params)
        End Function

        Public Function ContarOficinaEnEstudioOficina(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ContarOficinaEnEstudioOficina
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Counts the study links of the office; 0 means no EstudioOficina row references it.
            ' The Return inside Try is read before Finally closes the connection.
            Dim sql As String = "SELECT COUNT(*) FROM EstudioOficina WHERE idOficina = @idOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idOficina", id)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Public Function ConsultarDatosOficinaAndArea(ByVal idOficina As Integer) As DsOficina Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina.ConsultarDatosOficinaAndArea
            ' The INNER JOIN drops an office whose area row is missing, giving an empty table. The
            ' join also brings the area's name and idEmpresa along with the office.
            Dim sql As String = "SELECT " & CamposOficina & ", a.nombreArea, a.idEmpresa FROM Oficina o " & _
                                " INNER JOIN AreaOrganizacional a ON a.idArea = o.idArea WHERE o.idOficina = @idOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idOficina", idOficina)
            Return ConsultarOficinas(sql, params)
        End Function

    End Class
End Namespace
