Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Prioritization of the risk categories of a study: the Churman scores (Calificacion) and the
    ''' Delphy votes between each pair of categories (Delphy) with the score, percentage and position
    ''' they give each category (EstudioCategoria).
    ''' </summary>
    Public Class DaoPriorizaCategoria
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria

        ''' <summary>
        ''' Runs on the caller's db. Returns the number of rows inserted.
        ''' </summary>
        Public Function GuardarCalificacionChurman(ByVal filaCalificacion As DsCalificacion.TblCalificacionRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.GuardarCalificacionChurman
            ' Runs on the caller's db and never closes it, so a series of scores can be inserted
            ' after EliminarCalificacionChurman on the same connection.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", filaCalificacion.idEstudio)
            params(1) = New CmdParameter("@idEstudioCategoria", filaCalificacion.idEstudioCategoria)
            ' total is read through the row indexer, so a null total is inserted as DBNull instead
            ' of the typed property throwing.
            params(2) = New CmdParameter("@total", filaCalificacion("total"))
            ' The return value is the affected-row count that ExecuteNonQuery reports for this
            ' single INSERT.
            Return db.ExecuteNonQuery("INSERT INTO Calificacion (idEstudio, idEstudioCategoria, total) VALUES (@idEstudio, @idEstudioCategoria, @total)", CommandType.Text, params)
        End Function

        ''' <summary>
        ''' Score of each category of the study: the sum of its Churman scores, highest first.
        ''' </summary>
        Public Function ConsultarPuntajeChurman(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.ConsultarPuntajeChurman
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Scores are summed per category. Example: category 5 with totals 3 and 4 and category
            ' 2 with a total of 7 both score 7, and the id tie-break puts 2 first. The inner joins
            ' leave out scores whose category or catalog entry is missing.
            Dim sql As String = "SELECT c.idEstudioCategoria, cr.descripcionCategoria, SUM(c.total) AS Puntaje " & _
                " FROM Calificacion c " & _
                " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = c.idEstudioCategoria " & _
                " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
                " WHERE c.idEstudio = @idEstudio " & _
                " GROUP BY c.idEstudioCategoria, cr.descripcionCategoria " & _
                " ORDER BY Puntaje DESC, c.idEstudioCategoria"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                ' The connection closes even when the query fails. The returned DataSet holds its
                ' rows after the close.
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Deletes every Churman score of the study of row 0. Runs on the caller's db.
        ''' </summary>
        Public Sub EliminarCalificacionChurman(ByVal calificacion As DsCalificacion, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.EliminarCalificacionChurman
            Dim params() As CmdParameter = New CmdParameter(0) {}
            ' Only row 0 supplies the study, and an empty table throws here. Every score of that
            ' study is deleted, whatever category row 0 names.
            params(0) = New CmdParameter("@idEstudio", calificacion.TblCalificacion(0).idEstudio)
            db.ExecuteCommand("DELETE FROM Calificacion WHERE idEstudio = @idEstudio", CommandType.Text, params)
        End Sub

        Public Function ConsultarCalificacionChurmanPoridEstudio(ByVal idEstudio As Integer) As DsCalificacion Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.ConsultarCalificacionChurmanPoridEstudio
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' Rows come back grouped by category. ConsultarCalificacion merges them into
            ' TblCalificacion by column name.
            Return ConsultarCalificacion("SELECT idEstudio, idEstudioCategoria, total FROM Calificacion WHERE idEstudio = @idEstudio ORDER BY idEstudioCategoria", params)
        End Function

        ''' <summary>
        ''' One row with the sum of the Churman scores of the category in the study.
        ''' </summary>
        Public Function ConsultarTotalChurmanPorIdEstudioAndPorIdEstudioCategoria(ByVal idEstudio As Integer, ByVal idEstudioCategoria As Integer) As DsCalificacion Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.ConsultarTotalChurmanPorIdEstudioAndPorIdEstudioCategoria
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            ' SUM is aliased total so it lands in the typed total column. Example: scores of 2 and
            ' 3 give one row with a total of 5. A category with no scores gives an empty table.
            Return ConsultarCalificacion("SELECT idEstudio, idEstudioCategoria, SUM(total) AS total FROM Calificacion " & _
                " WHERE idEstudio = @idEstudio AND idEstudioCategoria = @idEstudioCategoria GROUP BY idEstudio, idEstudioCategoria", params)
        End Function

        ''' <summary>
        ''' Replaces the Delphy votes of the study of the first vote row with those given, and stores
        ''' on each category of TblEstudioCategoria its score, percentage and position. Runs on the
        ''' caller's db. Returns the number of votes saved.
        ''' </summary>
        Public Function GuardarDelphy(ByVal delphy As DsDelphy, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.GuardarDelphy
            Dim params() As CmdParameter = New CmdParameter(0) {}
            ' The study comes from the first vote row. An empty TblDelphy throws here, before
            ' anything is deleted.
            params(0) = New CmdParameter("@idEstudio", delphy.TblDelphy(0).idEstudio)
            ' Deleting before inserting makes a second save replace the votes instead of appending
            ' to them. The delete only covers row 0's study, so every vote row is expected to
            ' carry that same idEstudio.
            db.ExecuteCommand("DELETE FROM Delphy WHERE idEstudio = @idEstudio", CommandType.Text, params)

            Dim votos As Integer = 0
            For Each fila As DsDelphy.TblDelphyRow In delphy.TblDelphy
                Dim paramsVoto() As CmdParameter = New CmdParameter(4) {}
                paramsVoto(0) = New CmdParameter("@idEstudio", fila.idEstudio)
                paramsVoto(1) = New CmdParameter("@idEstudioCategoria", fila.idEstudioCategoria)
                paramsVoto(2) = New CmdParameter("@estIdEstudioCategoria", fila.estIdEstudioCategoria)
                ' The two values go through the indexer, so nulls are stored as DBNull rather than
                ' raising a typed-property exception.
                paramsVoto(3) = New CmdParameter("@valorHorizontal", fila("valorHorizontal"))
                paramsVoto(4) = New CmdParameter("@valorVertical", fila("valorVertical"))
                ' votos adds up the row counts each INSERT reports. Example: three vote rows that
                ' each insert one row return 3.
                votos += db.ExecuteNonQuery("INSERT INTO Delphy (idEstudio, idEstudioCategoria, estIdEstudioCategoria, valorHorizontal, valorVertical) " & _
                    " VALUES (@idEstudio, @idEstudioCategoria, @estIdEstudioCategoria, @valorHorizontal, @valorVertical)", CommandType.Text, paramsVoto)
            Next

            ' The categories are updated after the votes, on the same db. The count returned does
            ' not include these updates, and categories absent from TblEstudioCategoria keep their
            ' stored values.
            For Each categoria As DsDelphy.TblEstudioCategoriaRow In delphy.TblEstudioCategoria
                Dim paramsCategoria() As CmdParameter = New CmdParameter(3) {}
                paramsCategoria(0) = New CmdParameter("@idEstudioCategoria", categoria.idEstudioCategoria)
                ' The score, percentage and position are read through the indexer, so a null value
                ' clears the column instead of throwing.
                paramsCategoria(1) = New CmdParameter("@puntajeObtenido", categoria("puntajeObtenido"))
                paramsCategoria(2) = New CmdParameter("@porcentajeObtenido", categoria("porcentajeObtenido"))
                paramsCategoria(3) = New CmdParameter("@posicionCategoria", categoria("posicionCategoria"))
                db.ExecuteCommand("UPDATE EstudioCategoria SET puntajeObtenido = @puntajeObtenido, porcentajeObtenido = @porcentajeObtenido, " & _
                    " posicionCategoria = @posicionCategoria WHERE idEstudioCategoria = @idEstudioCategoria", CommandType.Text, paramsCategoria)
            Next
            Return votos
        End Function

        ''' <summary>
        ''' The Delphy votes of the study (TblDelphy only), in the order they were saved.
        ''' </summary>
        Public Function ConsultarDelphy(ByVal idEstudio As Integer) As DsDelphy Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoPriorizaCategoria.ConsultarDelphy
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT idEstudio, idEstudioCategoria, estIdEstudioCategoria, valorHorizontal, valorVertical " & _
                " FROM Delphy WHERE idEstudio = @idEstudio ORDER BY idDelphy"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim delphy As New DsDelphy
            Dim ds As New DataSet
            Try
                ' The vote rows are ordered by idDelphy, the key of the Delphy table, not by
                ' category.
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Only TblDelphy is filled. TblEstudioCategoria stays empty, so the scores,
            ' percentages and positions that GuardarDelphy stored are not returned here.
            delphy.TblDelphy.Merge(ds.Tables(0))
            Return delphy
        End Function

        ''' <summary>
        ''' Shared reader for the Calificacion queries. It takes and closes its own connection, then
        ''' merges the rows into TblCalificacion by column name.
        ''' </summary>
        Private Function ConsultarCalificacion(ByVal sql As String, ByVal params() As CmdParameter) As DsCalificacion
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim calificacion As New DsCalificacion
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            calificacion.TblCalificacion.Merge(ds.Tables(0))
            Return calificacion
        End Function

    End Class
End Namespace
