Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Threats of the company catalog (Amenaza).
    ''' </summary>
    Public Class DaoAmenaza
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza

        ''' <summary>
        ''' Callers append their own clause after this text, so it ends in a space and the clauses
        ''' start with one. Its column names must match TblAmenaza, because the rows reach the typed
        ''' table through Merge.
        ''' </summary>
        Private Const SelectAmenaza As String = "SELECT idAmenaza, idEmpresa, codigo, descripcionAmenaza, detalleAmenaza, eventoOperativo, idUsuario FROM Amenaza "

        ''' <summary>
        ''' Shared by every read of this class. It takes a new connection from
        ''' LocalizadorAccesoDatos, fills a plain DataSet, and closes the connection in Finally even
        ''' when the query throws. It then copies the first result table into a new DsAmenaza. When
        ''' nothing matches, the typed table is returned empty, not Nothing.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim amenaza As New DsAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' The DataSet is disconnected, so reading it after Close works. Merge copies the rows
            ' into the typed table by column name.
            amenaza.TblAmenaza.Merge(ds.Tables(0))
            Return amenaza
        End Function

        Private Function Contar(ByVal sql As String, ByVal idAmenaza As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, New CmdParameter("@idAmenaza", idAmenaza)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Matches the key only, so it gives zero or one row, whatever the company.
        ''' </summary>
        Public Function ConsultarAmenazaPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridAmenaza
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAmenaza", idAmenaza)
            Return Consultar(SelectAmenaza & " WHERE idAmenaza = @idAmenaza", params)
        End Function

        ''' <summary>
        ''' Returns all of the company's threats, in the order they were created by id.
        ''' </summary>
        Public Function ConsultarAmenazaPoridEmpresa(ByVal idEmpresa As Integer) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectAmenaza & " WHERE idEmpresa = @idEmpresa ORDER BY idAmenaza", params)
        End Function

        ''' <summary>
        ''' Empty when the threat belongs to another company.
        ''' </summary>
        Public Function ConsultarAmenazaPoridAmenazaAndidEmpresa(ByVal idAmenaza As Integer, ByVal idEmpresa As Integer) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridAmenazaAndidEmpresa
            ' Both conditions must hold. A valid idAmenaza paired with the wrong idEmpresa returns
            ' the same empty result as an unknown id.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idAmenaza", idAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectAmenaza & " WHERE idAmenaza = @idAmenaza AND idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' The company's threats whose description contains the text.
        ''' </summary>
        Public Function ConsultarAmenazaPoridEmpresaAnddescripcionAmenaza(ByVal idEmpresa As Integer, ByVal descripcionAmenaza As String) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridEmpresaAnddescripcionAmenaza
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionAmenaza", descripcionAmenaza)
            ' The text is wrapped in % on the server, so "agua" matches "Fuga de agua". The
            ' characters % and _ inside the text still act as wildcards, and an empty text matches
            ' every non-null description of the company.
            Return Consultar(SelectAmenaza & " WHERE idEmpresa = @idEmpresa AND descripcionAmenaza LIKE '%' + @descripcionAmenaza + '%' ORDER BY idAmenaza", params)
        End Function

        ''' <summary>
        ''' Exact equality on codigo, with no wildcards. It returns every row of the company that
        ''' has that code.
        ''' </summary>
        Public Function ConsultarAmenazaPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ConsultarAmenazaPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            Return Consultar(SelectAmenaza & " WHERE idEmpresa = @idEmpresa AND codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' A result above zero means EstudioAmenaza rows still point at this threat.
        ''' </summary>
        Public Function ContarAmenazaEnEstudioAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ContarAmenazaEnEstudioAmenaza
            Return Contar("SELECT COUNT(*) FROM EstudioAmenaza WHERE idAmenaza = @idAmenaza", id)
        End Function

        ''' <summary>
        ''' A result above zero means RiesgoAmenaza rows still point at this threat.
        ''' </summary>
        Public Function ContarAmenazaEnRiesgoAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ContarAmenazaEnRiesgoAmenaza
            Return Contar("SELECT COUNT(*) FROM RiesgoAmenaza WHERE idAmenaza = @idAmenaza", id)
        End Function

        ''' <summary>
        ''' A result above zero means AmenazaControl relations still point at this threat.
        ''' </summary>
        Public Function ContarAmenazaEnAmenazaControl(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ContarAmenazaEnAmenazaControl
            Return Contar("SELECT COUNT(*) FROM AmenazaControl WHERE idAmenaza = @idAmenaza", id)
        End Function

        ''' <summary>
        ''' Leaves the user who deletes the threat in its row, on its own connection.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeAmenaza(ByVal id As Integer, ByVal idUsuario As Integer) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.ActualizarUsuarioParaEliminacionDeAmenaza
            ' It takes its own connection instead of a caller's db, so this UPDATE is not part of
            ' anything the caller runs on another db. The connection is closed in Finally.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idAmenaza", id)
            Try
                db.ExecuteCommand("UPDATE Amenaza SET idUsuario = @idUsuario WHERE idAmenaza = @idAmenaza", CommandType.Text, params.ToArray())
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Only row 0 is saved: an idAmenaza of 0 (or null) inserts, any other updates. Returns
        ''' the threat's id, also written back into the row.
        ''' </summary>
        Public Function GuardarAmenaza(ByVal amenaza As DsAmenaza, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.GuardarAmenaza
            ' TblAmenaza(0) throws when the table is empty. Any further rows are ignored.
            Dim fila As DsAmenaza.TblAmenazaRow = amenaza.TblAmenaza(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped indexer passes DBNull for a null column, where the typed properties
            ' would throw. This lets optional columns be saved as NULL.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@descripcionAmenaza", fila("descripcionAmenaza")))
            params.Add(New CmdParameter("@detalleAmenaza", fila("detalleAmenaza")))
            params.Add(New CmdParameter("@eventoOperativo", fila("eventoOperativo")))
            params.Add(New CmdParameter("@idUsuario", fila("idUsuario")))
            ' AndAlso skips the typed getter when the column is null, so it cannot throw here. A
            ' zero or negative id takes the insert branch.
            If Not fila.IsidAmenazaNull AndAlso fila.idAmenaza > 0 Then
                params.Add(New CmdParameter("@idAmenaza", fila.idAmenaza))
                ' Runs on the caller's db and never closes it. The caller owns the connection and
                ' any transaction around it.
                db.ExecuteCommand("UPDATE Amenaza SET idEmpresa = @idEmpresa, codigo = @codigo, descripcionAmenaza = @descripcionAmenaza, " & _
                                  " detalleAmenaza = @detalleAmenaza, eventoOperativo = @eventoOperativo, idUsuario = @idUsuario WHERE idAmenaza = @idAmenaza", CommandType.Text, params.ToArray())
                Return fila.idAmenaza
            Else
                ' SCOPE_IDENTITY returns the identity created by this INSERT as a numeric, and
                ' CInt turns it into an Integer. Example: a new row given identity 57 returns 57
                ' and sets fila.idAmenaza to 57, so saving the same row again takes the UPDATE
                ' branch.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Amenaza (idEmpresa, codigo, descripcionAmenaza, detalleAmenaza, eventoOperativo, idUsuario) " & _
                                  " VALUES (@idEmpresa, @codigo, @descripcionAmenaza, @detalleAmenaza, @eventoOperativo, @idUsuario); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                fila.idAmenaza = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Deletes by key on the caller's db. This method does not check the counts above; a
        ''' deleted or unknown id simply affects no rows.
        ''' </summary>
        Public Sub EliminarAmenaza(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAmenaza.EliminarAmenaza
            db.ExecuteCommand("DELETE FROM Amenaza WHERE idAmenaza = @idAmenaza", CommandType.Text, New CmdParameter("@idAmenaza", id))
        End Sub

    End Class
End Namespace
