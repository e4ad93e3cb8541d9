Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Segments of a generating agent (Segmento).
    ''' </summary>
    Public Class DaoSegmento
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento

        ''' <summary>
        ''' Runs the query on a connection it gets from the locator and closes that connection in
        ''' Finally, even on error. It then copies the first result table into a new typed
        ''' DsSegmento, and no match gives an empty table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsSegmento
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim segmento As New DsSegmento
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            segmento.TblSegmento.Merge(ds.Tables(0))
            Return segmento
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idSegmento of 0 inserts, any other updates. Returns the id.
        ''' </summary>
        Public Function GuardarSegmento(ByVal segmento As DsSegmento, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento.GuardarSegmento
            ' An empty table fails here with an index error before any SQL runs.
            Dim fila As DsSegmento.TblSegmentoRow = segmento.TblSegmento(0)
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idAgente", fila.idAgente)
            params(1) = New CmdParameter("@nombreSegmento", fila.nombreSegmento)
            ' Reading a null column through the typed property throws, so the null check comes
            ' first and NULL is sent to the database as DBNull.
            If fila.IsdescripcionSegmentoNull Then
                params(2) = New CmdParameter("@descripcionSegmento", DBNull.Value)
            Else
                params(2) = New CmdParameter("@descripcionSegmento", fila.descripcionSegmento)
            End If
            ' Any id that is not above zero, negatives included, takes the insert branch.
            If fila.idSegmento > 0 Then
                params(3) = New CmdParameter("@idSegmento", fila.idSegmento)
                ' Runs on the caller's connection, which is left open, so the caller decides when
                ' it closes.
                db.ExecuteCommand("UPDATE Segmento SET idAgente = @idAgente, nombreSegmento = @nombreSegmento, " & _
                                  " descripcionSegmento = @descripcionSegmento WHERE idSegmento = @idSegmento", CommandType.Text, params)
                Return fila.idSegmento
            Else
                params(3) = New CmdParameter("@idSegmento", DBNull.Value)
                ' SCOPE_IDENTITY returns, in the same batch, the identity made by this INSERT as a
                ' decimal, and CInt turns it into the new id.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Segmento (idAgente, nombreSegmento, descripcionSegmento) " & _
                                  " VALUES (@idAgente, @nombreSegmento, @descripcionSegmento); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                ' Writing the id back means the caller's dataset now names the stored row, so
                ' saving it again updates that row instead of inserting a second copy.
                fila.idSegmento = id
                Return id
            End If
        End Function

        Public Function ConsultarSegmentoPoridSegmento(ByVal idSegmento As Integer) As DsSegmento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento.ConsultarSegmentoPoridSegmento
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idSegmento", idSegmento)
            ' Returns an empty table when the id does not exist.
            Return Consultar("SELECT idSegmento, idAgente, nombreSegmento, descripcionSegmento FROM Segmento WHERE idSegmento = @idSegmento", params)
        End Function

        Public Function ConsultarSegmentoPoridAgente(ByVal idAgente As Integer) As DsSegmento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento.ConsultarSegmentoPoridAgente
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idAgente", idAgente)
            Return Consultar("SELECT idSegmento, idAgente, nombreSegmento, descripcionSegmento FROM Segmento WHERE idAgente = @idAgente ORDER BY nombreSegmento", params)
        End Function

        ''' <summary>
        ''' Exact name within the agent, used to refuse a repeated segment.
        ''' </summary>
        Public Function ConsultarSegmentoPoridAgenteAndnombreSegmento(ByVal idAgente As Integer, ByVal nombreSegmento As String) As DsSegmento Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento.ConsultarSegmentoPoridAgenteAndnombreSegmento
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idAgente", idAgente)
            params(1) = New CmdParameter("@nombreSegmento", nombreSegmento)
            ' Uses exact equality on the name, so the caller sees a duplicate whenever the table
            ' is not empty. When an edit is being checked, the row returned may be the segment
            ' itself.
            Return Consultar("SELECT idSegmento, idAgente, nombreSegmento, descripcionSegmento FROM Segmento WHERE idAgente = @idAgente AND nombreSegmento = @nombreSegmento", params)
        End Function

        Public Sub EliminarSegmento(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento.EliminarSegmento
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idSegmento", id)
            ' Uses the caller's connection and leaves it open. No linked rows are checked here,
            ' and an id with no row deletes nothing.
            db.ExecuteCommand("DELETE FROM Segmento WHERE idSegmento = @idSegmento", CommandType.Text, params)
        End Sub

    End Class
End Namespace
