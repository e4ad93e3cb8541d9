Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Vulnerabilities of the company catalog (Vulnerabilidad).
    ''' </summary>
    Public Class DaoVulnerabilidad
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad

        ''' <summary>
        ''' Shared column list for every query here. The trailing space lets each query append its
        ''' WHERE clause directly.
        ''' </summary>
        Private Const SelectVulnerabilidad As String = "SELECT idVulnerabilidad, idEmpresa, codigo, descripcionVulnerabilidad, detalleVulnerabilidad FROM Vulnerabilidad "

        ''' <summary>
        ''' Runs the query on a connection from the locator and closes it in Finally, even on error.
        ''' It then merges the first result table into a new typed DsVulnerabilidad, and no match
        ''' gives an empty table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsVulnerabilidad
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim vulnerabilidad As New DsVulnerabilidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            vulnerabilidad.TblVulnerabilidad.Merge(ds.Tables(0))
            Return vulnerabilidad
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idVulnerabilidad of 0 inserts, any other updates. An empty
        ''' codigo is stored as NULL. Returns the id.
        ''' </summary>
        Public Function GuardarVulnerabilidad(ByVal vulnerabilidad As DsVulnerabilidad, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.GuardarVulnerabilidad
            ' An empty table fails here with an index error before any SQL runs.
            Dim fila As DsVulnerabilidad.TblVulnerabilidadRow = vulnerabilidad.TblVulnerabilidad(0)
            Dim params() As CmdParameter = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idEmpresa", fila.idEmpresa)
            params(1) = New CmdParameter("@descripcionVulnerabilidad", fila.descripcionVulnerabilidad)
            ' The typed property throws on a null column, so the null check comes first and NULL
            ' is sent as DBNull.
            If fila.IsdetalleVulnerabilidadNull Then
                params(2) = New CmdParameter("@detalleVulnerabilidad", DBNull.Value)
            Else
                params(2) = New CmdParameter("@detalleVulnerabilidad", fila.detalleVulnerabilidad)
            End If
            ' OrElse stops before fila.codigo is read when the column is null, which the typed
            ' property would reject. A code stored as NULL never equals @codigo in SQL, so
            ' ConsultarVulnerabilidadPoridEmpresaAndcodigo cannot find a vulnerability that was
            ' saved without a code.
            If fila.IscodigoNull OrElse fila.codigo = "" Then
                params(3) = New CmdParameter("@codigo", DBNull.Value)
            Else
                params(3) = New CmdParameter("@codigo", fila.codigo)
            End If
            ' Any id that is not above zero, negatives included, takes the insert branch. The
            ' update rewrites every column, idEmpresa included.
            If fila.idVulnerabilidad > 0 Then
                params(4) = New CmdParameter("@idVulnerabilidad", fila.idVulnerabilidad)
                ' Runs on the caller's connection, which stays open for the caller to close.
                db.ExecuteCommand("UPDATE Vulnerabilidad SET idEmpresa = @idEmpresa, descripcionVulnerabilidad = @descripcionVulnerabilidad, " & _
                                  " detalleVulnerabilidad = @detalleVulnerabilidad, codigo = @codigo WHERE idVulnerabilidad = @idVulnerabilidad", CommandType.Text, params)
                Return fila.idVulnerabilidad
            Else
                params(4) = New CmdParameter("@idVulnerabilidad", DBNull.Value)
                ' SCOPE_IDENTITY returns this INSERT's identity as a decimal within the same
                ' batch, and CInt turns it into the new id.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Vulnerabilidad (idEmpresa, descripcionVulnerabilidad, detalleVulnerabilidad, codigo) " & _
                                  " VALUES (@idEmpresa, @descripcionVulnerabilidad, @detalleVulnerabilidad, @codigo); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                ' Writing the id back lets a later save of the same dataset update the row instead
                ' of inserting it again.
                fila.idVulnerabilidad = id
                Return id
            End If
        End Function

        Public Function ConsultarVulnerabilidadesPoridEmpresa(ByVal idEmpresa As Integer) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadesPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectVulnerabilidad & " WHERE idEmpresa = @idEmpresa ORDER BY idVulnerabilidad", params)
        End Function

        Public Function ConsultarVulnerabilidadPoridVulnerabilidad(ByVal idVulnerabilidad As Integer) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadPoridVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idVulnerabilidad", idVulnerabilidad)
            Return Consultar(SelectVulnerabilidad & " WHERE idVulnerabilidad = @idVulnerabilidad", params)
        End Function

        Public Function ConsultarVulnerabilidadPoridVulnerabilidadAndPoridEmpresa(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadPoridVulnerabilidadAndPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idVulnerabilidad", idVulnerabilidad)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Adding idEmpresa to the filter returns an empty table when the vulnerability exists
            ' but belongs to another company. This lets the caller tell that it is not the
            ' company's own.
            Return Consultar(SelectVulnerabilidad & " WHERE idVulnerabilidad = @idVulnerabilidad AND idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' The company's vulnerabilities whose description contains the text (the search box).
        ''' </summary>
        Public Function ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidad(ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionVulnerabilidad", descripcionVulnerabilidad)
            ' The search text is placed between % signs inside SQL, so it stays a parameter; for
            ' example, "red" matches the description "Fallas de red". Any % or _ the user types
            ' also acts as a wildcard, and an empty text matches every non-null description.
            Return Consultar(SelectVulnerabilidad & " WHERE idEmpresa = @idEmpresa AND descripcionVulnerabilidad LIKE '%' + @descripcionVulnerabilidad + '%' ORDER BY idVulnerabilidad", params)
        End Function

        ''' <summary>
        ''' Exact description in the company, used to refuse a repeated name.
        ''' </summary>
        Public Function ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidadValidarNombre(ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidadValidarNombre
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionVulnerabilidad", descripcionVulnerabilidad)
            ' Uses equality, not LIKE, so the caller sees a repeated name whenever the table is
            ' not empty. When an edit is being checked, the row found may be the one being saved.
            Return Consultar(SelectVulnerabilidad & " WHERE idEmpresa = @idEmpresa AND descripcionVulnerabilidad = @descripcionVulnerabilidad", params)
        End Function

        Public Function ConsultarVulnerabilidadPoridEmpresaAndcodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsVulnerabilidad Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ConsultarVulnerabilidadPoridEmpresaAndcodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            Return Consultar(SelectVulnerabilidad & " WHERE idEmpresa = @idEmpresa AND codigo = @codigo", params)
        End Function

        Public Function ContarVulnerabilidadEnEstudioAmenazaVulnerabilidad(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.ContarVulnerabilidadEnEstudioAmenazaVulnerabilidad
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idVulnerabilidad", id)
            Try
                ' Counts the threat studies that reference the vulnerability, so a non-zero count
                ' shows it is still in use. Return sits inside Try, so Finally still closes the
                ' locator's connection after the scalar is read.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaVulnerabilidad WHERE idVulnerabilidad = @idVulnerabilidad", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarVulnerabilidad(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad.EliminarVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idVulnerabilidad", id)
            ' Runs on the caller's connection and leaves it open. EstudioAmenazaVulnerabilidad is
            ' not looked at here, and an id with no row deletes nothing.
            db.ExecuteCommand("DELETE FROM Vulnerabilidad WHERE idVulnerabilidad = @idVulnerabilidad", CommandType.Text, params)
        End Sub

    End Class
End Namespace
