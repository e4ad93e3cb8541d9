Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Threat agents of the company (AgenteGenerador); each one groups segments (Segmento).
    ''' </summary>
    Public Class DaoAgenteGenerador
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador

        ''' <summary>
        ''' Shared SELECT prefix; each query below appends a JOIN, WHERE or ORDER BY that starts
        ''' with a space, so the joined text stays valid SQL.
        ''' </summary>
        Private Const SelectAgente As String = "SELECT a.idAgente, a.idEmpresa, a.codigo, a.nombreAgente, a.descripcionAgente, a.interno FROM AgenteGenerador a "

        ''' <summary>
        ''' Common read path. It obtains its own IDataBase from LocalizadorAccesoDatos and calls
        ''' Close in Finally even when the query throws. Only after a successful query does it merge
        ''' the first result table into a new typed DsAgenteGenerador.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsAgenteGenerador
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim agente As New DsAgenteGenerador
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            agente.TblAgenteGenerador.Merge(ds.Tables(0))
            Return agente
        End Function

        Public Function ConsultarAgenteGeneradorPoridAgente(ByVal idAgente As Integer) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridAgente
            ' VB array bounds are upper indexes, so (0) allocates one parameter slot and (1)
            ' allocates two.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAgente", idAgente)
            Return Consultar(SelectAgente & " WHERE a.idAgente = @idAgente", params)
        End Function

        Public Function ConsultarAgenteGeneradorPoridEmpresa(ByVal idEmpresa As Integer) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' ORDER BY gives ascending idAgente order instead of whatever order the server picks.
            Return Consultar(SelectAgente & " WHERE a.idEmpresa = @idEmpresa ORDER BY a.idAgente", params)
        End Function

        ''' <summary>
        ''' Empty when the agent belongs to another company.
        ''' </summary>
        Public Function ConsultarAgenteGeneradorPoridAgenteAndidEmpresa(ByVal idAgente As Integer, ByVal idEmpresa As Integer) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridAgenteAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idAgente", idAgente)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectAgente & " WHERE a.idAgente = @idAgente AND a.idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' The company's agents whose name contains the text.
        ''' </summary>
        Public Function ConsultarAgenteGeneradorPoridEmpresaAndnombreAgente(ByVal idEmpresa As Integer, ByVal nombreAgente As String) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridEmpresaAndnombreAgente
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@nombreAgente", nombreAgente)
            ' The '%' wrapping is done in SQL, so nombreAgente is sent as a parameter value. Any %
            ' or _ inside it still act as LIKE wildcards. Example: 'ext' matches 'Externo' and
            ' 'Texto', with case handled by the column's collation.
            Return Consultar(SelectAgente & " WHERE a.idEmpresa = @idEmpresa AND a.nombreAgente LIKE '%' + @nombreAgente + '%' ORDER BY a.idAgente", params)
        End Function

        Public Function ConsultarAgenteGeneradorPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            ' Exact match on codigo within one company; the result is empty when no agent of that
            ' company has that code.
            Return Consultar(SelectAgente & " WHERE a.idEmpresa = @idEmpresa AND a.codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' The agent the segment belongs to.
        ''' </summary>
        Public Function ConsultarAgenteGeneradorPoridSegmento(ByVal idSegmento As Integer) As DsAgenteGenerador Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ConsultarAgenteGeneradorPoridSegmento
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idSegmento", idSegmento)
            ' The join goes through Segmento, so a segment id that does not exist gives an empty
            ' dataset, not an error.
            Return Consultar(SelectAgente & " INNER JOIN Segmento s ON s.idAgente = a.idAgente WHERE s.idSegmento = @idSegmento", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idAgente of 0 (or null) inserts, any other updates. Returns the
        ''' agent's id, also written back into the row.
        ''' </summary>
        Public Function GuardarAgenteGenerador(ByVal agente As DsAgenteGenerador, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.GuardarAgenteGenerador
            ' Row 0 is read directly, so an empty TblAgenteGenerador throws here before any SQL
            ' runs.
            Dim fila As DsAgenteGenerador.TblAgenteGeneradorRow = agente.TblAgenteGenerador(0)
            Dim params As New List(Of CmdParameter)
            ' Values go through the untyped column indexer, so a DBNull is passed to the command
            ' as is instead of throwing as the typed properties would.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@nombreAgente", fila("nombreAgente")))
            params.Add(New CmdParameter("@descripcionAgente", fila("descripcionAgente")))
            params.Add(New CmdParameter("@interno", fila("interno")))
            ' Insert versus update depends only on idAgente. Null, 0 or a negative value inserts;
            ' idAgente = 7 updates the agent with id 7 and returns 7.
            If Not fila.IsidAgenteNull AndAlso fila.idAgente > 0 Then
                params.Add(New CmdParameter("@idAgente", fila.idAgente))
                ' The affected-row count is not checked, so an id that no longer exists still
                ' returns that id.
                db.ExecuteCommand("UPDATE AgenteGenerador SET idEmpresa = @idEmpresa, codigo = @codigo, nombreAgente = @nombreAgente, " & _
                                  " descripcionAgente = @descripcionAgente, interno = @interno WHERE idAgente = @idAgente", CommandType.Text, params.ToArray())
                Return fila.idAgente
            Else
                ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the value read is
                ' the identity this insert generated. It comes back as a decimal, which CInt
                ' converts.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO AgenteGenerador (idEmpresa, codigo, nombreAgente, descripcionAgente, interno) " & _
                                  " VALUES (@idEmpresa, @codigo, @nombreAgente, @descripcionAgente, @interno); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' Writing the id back means a second save of the same dataset updates instead of
                ' inserting again.
                fila.idAgente = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Opens its own IDataBase and closes it in Finally, unlike the save and delete methods,
        ''' which use the caller's db and never close it.
        ''' </summary>
        Public Function ContarAgenteGeneradorEnEstudioAmenazaAgente(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.ContarAgenteGeneradorEnEstudioAmenazaAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' COUNT(*) without GROUP BY yields exactly one row; 0 means no
                ' EstudioAmenazaAgente row references this agent.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAgente WHERE idAgente = @idAgente", CommandType.Text, New CmdParameter("@idAgente", id)))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarAgenteGenerador(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoAgenteGenerador.EliminarAgenteGenerador
            ' Deletes by id without checking references; the count method above lets callers check
            ' first for EstudioAmenazaAgente rows that still point at this agent.
            db.ExecuteCommand("DELETE FROM AgenteGenerador WHERE idAgente = @idAgente", CommandType.Text, New CmdParameter("@idAgente", id))
        End Sub

    End Class
End Namespace
