Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their generating agents (EstudioAmenazaAgente).
    ''' </summary>
    Public Class DaoEstudioAmenazaAgente
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente

        ''' <summary>
        ''' The method opens its own database from the locator and closes it in Finally, even when
        ''' the query throws, so the caller needs no open connection. COUNT(*) always returns one
        ''' row, so a threat with no agents gives 0, not null. CInt converts that scalar to Integer.
        ''' </summary>
        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaAgente(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ContarIdEstudioAmenazaEnEstudioAmenazaAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaAgente WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Private Const SelectAgente As String = "SELECT c.idAgente, c.nombreAgente, @idEstudioAmenaza AS idEstudioAmenaza, " & _
            " ISNULL(r.idEstudioAmenazaAgente, 0) AS idEstudioAmenazaAgente, " & _
            " CAST(CASE WHEN r.idEstudioAmenazaAgente IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
            " FROM AgenteGenerador c LEFT JOIN EstudioAmenazaAgente r ON r.idAgente = c.idAgente AND r.idEstudioAmenaza = @idEstudioAmenaza " & _
            " WHERE c.idEmpresa = @idEmpresa "

        ''' <summary>
        ''' The method opens a database from the locator, runs the query and closes the database in
        ''' Finally before building the typed dataset. If the query throws, the exception leaves
        ''' after Close and nothing is merged.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenazaAgente
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estudioAmenazaAgente As New DsEstudioAmenazaAgente
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Merge copies the first result table into TblEstudioAmenazaAgente, matching columns
            ' by name, so the SELECT aliases must keep the typed table's column names.
            estudioAmenazaAgente.TblEstudioAmenazaAgente.Merge(ds.Tables(0))
            Return estudioAmenazaAgente
        End Function

        ''' <summary>
        ''' The insert runs on the database the caller passes in and leaves it open, so several
        ''' inserts and deletes can share that connection. IF NOT EXISTS makes the call repeatable.
        ''' For a pair that is already linked the INSERT is skipped, and the SELECT still returns
        ''' that row's idEstudioAmenazaAgente. For example, calling twice with threat 5 and agent 3
        ''' inserts one row and returns the same id both times.
        ''' </summary>
        Public Function InsertarEstudioAmenazaAgente(ByVal fila As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.InsertarEstudioAmenazaAgente
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idAgente", fila.idAgente)
            Return CInt(db.ExecuteScalar("IF NOT EXISTS (SELECT 1 FROM EstudioAmenazaAgente WHERE idEstudioAmenaza = @idEstudioAmenaza AND idAgente = @idAgente) INSERT INTO EstudioAmenazaAgente (idEstudioAmenaza, idAgente) VALUES (@idEstudioAmenaza, @idAgente); SELECT idEstudioAmenazaAgente FROM EstudioAmenazaAgente WHERE idEstudioAmenaza = @idEstudioAmenaza AND idAgente = @idAgente", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The delete works by the link's own id on the caller's open database and does not close
        ''' it. An id that matches no row deletes nothing and raises no error.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaAgente(ByVal idEstudioAmenazaAgente As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.EliminarEstudioAmenazaAgente
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaAgente", idEstudioAmenazaAgente)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaAgente WHERE idEstudioAmenazaAgente = @idEstudioAmenazaAgente", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Generating agents of the company; idEstudioAmenazaAgente is 0 and seleccionado false for those not related to the threat yet.
        ''' </summary>
        Public Function ConsultarAgentesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaAgente Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ConsultarAgentesAmenaza
            ' These parameter names must match the placeholders in SelectAgente. @idEstudioAmenaza
            ' appears twice there and is bound once.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectAgente & " ORDER BY c.idAgente", params)
        End Function

        Public Function ConsultarAgentesAmenazaParaBusquedaPorIdAgente(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaAgente Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ConsultarAgentesAmenazaParaBusquedaPorIdAgente
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idAgente", idAgente)
            ' The appended AND lands inside SelectAgente's WHERE clause. The result is empty when
            ' the agent belongs to another company, and otherwise holds one row per link of that
            ' agent to the threat, or a single row when there is none.
            Return Consultar(SelectAgente & " AND c.idAgente = @idAgente", params)
        End Function

        Public Function ConsultarAgentesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionAgente As String) As DsEstudioAmenazaAgente Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ConsultarAgentesAmenazaParaBusquedaPorDescripcion
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@descripcionAgente", descripcionAgente)
            ' The wildcards are concatenated in SQL around the bound text, so the text matches
            ' anywhere in the name. Any % or _ typed in the text also acts as a wildcard. An empty
            ' string matches every agent of the company that has a non-null name.
            Return Consultar(SelectAgente & " AND c.nombreAgente LIKE '%' + @descripcionAgente + '%' ORDER BY c.idAgente", params)
        End Function

        ''' <summary>
        ''' Segments of the agent; idEstudioAmenazaSegmento is 0 and seleccionado false for those not
        ''' related to the threat yet.
        ''' </summary>
        Public Function ConsultarSegmentosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.ConsultarSegmentosAmenaza
            ' This query follows SelectAgente's pattern over the segments of one agent, with the
            ' threat filter in the ON clause. Unlinked segments therefore keep a row, with link id
            ' 0 and a false seleccionado. There is no company filter, so the agent id alone picks
            ' the segments.
            Dim sql As String = "SELECT s.idSegmento, s.idAgente, s.nombreSegmento, @idEstudioAmenaza AS idEstudioAmenaza, " & _
                " ISNULL(eas.idEstudioAmenazaSegmento, 0) AS idEstudioAmenazaSegmento, " & _
                " CAST(CASE WHEN eas.idEstudioAmenazaSegmento IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
                " FROM Segmento s LEFT JOIN EstudioAmenazaSegmento eas ON eas.idSegmento = s.idSegmento AND eas.idEstudioAmenaza = @idEstudioAmenaza " & _
                " WHERE s.idAgente = @idAgente ORDER BY s.idSegmento"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idAgente", idAgente)
            ' These steps repeat Consultar's open, query and close sequence, but the result fills
            ' DsEstudioAmenazaSegmento, a different typed dataset from the one Consultar returns.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim segmentos As New DsEstudioAmenazaSegmento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            segmentos.TblEstudioAmenazaSegmento.Merge(ds.Tables(0))
            Return segmentos
        End Function

        ''' <summary>
        ''' This insert does not check for an existing row, so each call adds a new one.
        ''' SCOPE_IDENTITY returns the identity created by this INSERT in the same batch, as a
        ''' decimal that CInt converts. The row also stores idAgente, while
        ''' ConsultarSegmentosAmenaza matches links by idSegmento and threat only.
        ''' </summary>
        Public Function InsertarEstudioAmenazaSegmento(ByVal fila As DsEstudioAmenazaSegmento.TblEstudioAmenazaSegmentoRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.InsertarEstudioAmenazaSegmento
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idAgente", fila.idAgente)
            params(2) = New CmdParameter("@idSegmento", fila.idSegmento)
            Return CInt(db.ExecuteScalar("INSERT INTO EstudioAmenazaSegmento (idEstudioAmenaza, idAgente, idSegmento) VALUES (@idEstudioAmenaza, @idAgente, @idSegmento); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The delete removes one segment link by its own id, using the caller's open database and
        ''' leaving it open.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaSegmento(ByVal idEstudioAmenazaSegmento As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaAgente.EliminarEstudioAmenazaSegmento
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaSegmento", idEstudioAmenazaSegmento)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaSegmento WHERE idEstudioAmenazaSegmento = @idEstudioAmenazaSegmento", CommandType.Text, params)
        End Sub

    End Class
End Namespace
