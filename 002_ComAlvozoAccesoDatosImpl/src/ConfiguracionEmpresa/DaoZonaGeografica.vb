Namespace ConfiguracionEmpresa

    ''' <summary>
    ''' Geographic zones of the company (ZonaGeografica), where its offices stand.
    ''' </summary>
    Public Class DaoZonaGeografica
        Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica

        ''' <summary>
        ''' The trailing space lets each caller append its WHERE clause directly. Every read in the
        ''' class selects these same four columns.
        ''' </summary>
        Private Const SelectZona As String = "SELECT idZona, idEmpresa, nombreZona, codigo FROM ZonaGeografica "

        ''' <summary>
        ''' Every read of the class goes through this helper. It closes the database service even
        ''' when the query fails, then merges the rows by column name into a new DsZonaGeografica.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsZonaGeografica
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim zona As New DsZonaGeografica
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            zona.TblZonaGeografica.Merge(ds.Tables(0))
            Return zona
        End Function

        Public Function ConsultarZonaGeograficasPoridEmpresa(ByVal idEmpresa As Integer) As DsZonaGeografica Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.ConsultarZonaGeograficasPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' A company's zones are sorted by name. A company without zones gives an empty table.
            Return Consultar(SelectZona & " WHERE idEmpresa = @idEmpresa ORDER BY nombreZona", params)
        End Function

        Public Function ConsultarZonaGeograficasPoridZona(ByVal IdZona As Integer) As DsZonaGeografica Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.ConsultarZonaGeograficasPoridZona
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idZona", IdZona)
            ' The lookup is by zone id alone, with no company filter.
            Return Consultar(SelectZona & " WHERE idZona = @idZona", params)
        End Function

        ''' <summary>
        ''' The company's zone with exactly that name.
        ''' </summary>
        Public Function ConsultarZonaGeograficasPoridEmpresaAndnombreZona(ByVal idEmpresa As Integer, ByVal nombreZona As String) As DsZonaGeografica Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.ConsultarZonaGeograficasPoridEmpresaAndnombreZona
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@nombreZona", nombreZona)
            Return Consultar(SelectZona & " WHERE idEmpresa = @idEmpresa AND nombreZona = @nombreZona", params)
        End Function

        Public Function ConsultarZonaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsZonaGeografica Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.ConsultarZonaPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            ' This is an exact match on codigo within one company, with the same behaviour as the
            ' name lookup above.
            Return Consultar(SelectZona & " WHERE idEmpresa = @idEmpresa AND codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idZona of 0 (or null) inserts, any other updates. Returns the
        ''' zone's id, also written back into the row.
        ''' </summary>
        Public Function GuardarZonaGeografica(ByVal zonaGeografica As DsZonaGeografica, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.GuardarZonaGeografica
            Dim fila As DsZonaGeografica.TblZonaGeograficaRow = zonaGeografica.TblZonaGeografica(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped row indexer passes a null column on as DBNull.Value instead of throwing,
            ' so a missing name or code reaches the database as NULL.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@nombreZona", fila("nombreZona")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            ' For example, an idZona that is null, 0 or -2 goes to the insert path, while 12 goes
            ' to the update path. Row 0 must exist.
            If Not fila.IsidZonaNull AndAlso fila.idZona > 0 Then
                params.Add(New CmdParameter("@idZona", fila.idZona))
                ' The UPDATE also rewrites idEmpresa, so a zone can be moved to another company
                ' here. The @idZona parameter is added only in this branch.
                db.ExecuteCommand("UPDATE ZonaGeografica SET idEmpresa = @idEmpresa, nombreZona = @nombreZona, codigo = @codigo WHERE idZona = @idZona", CommandType.Text, params.ToArray())
                Return fila.idZona
            Else
                ' The INSERT sends just the three shared parameters. SCOPE_IDENTITY returns the
                ' new identity as a decimal, which CInt converts.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO ZonaGeografica (idEmpresa, nombreZona, codigo) VALUES (@idEmpresa, @nombreZona, @codigo); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' The new id is written back into row 0, so saving the dataset again takes the
                ' update branch.
                fila.idZona = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The result counts the Oficina rows placed in the zone. A result of 0 means no office
        ''' uses it.
        ''' </summary>
        Public Function ContarZonaGeograficaEnOficina(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.ContarZonaGeograficaEnOficina
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM Oficina WHERE idZona = @idZona", CommandType.Text, New CmdParameter("@idZona", id)))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarZonaGeografica(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoZonaGeografica.EliminarZonaGeografica
            ' This runs on the caller's IDataBase and leaves it open. It does not check for
            ' offices in the zone; ContarZonaGeograficaEnOficina gives that count.
            db.ExecuteCommand("DELETE FROM ZonaGeografica WHERE idZona = @idZona", CommandType.Text, New CmdParameter("@idZona", id))
        End Sub

    End Class
End Namespace
