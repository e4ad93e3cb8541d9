Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Answers of the check lists and questionnaires, with the texts each company gives them.
    ''' </summary>
    Public Class DaoRespuesta
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRespuesta

        ''' <summary>
        ''' The company's answers in their fixed order, with the long text (descripcion) and the
        ''' abbreviation (descripcionA) of each.
        ''' </summary>
        Public Function ConsultarRespuesta(ByVal idEmpresa As Integer) As DsRespuesta Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRespuesta.ConsultarRespuesta
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The inner join on d drops answers without a long description. The LEFT JOIN on da
            ' keeps answers with no abbreviation, leaving descripcionA and idDescripcionA null.
            ' Ordering by idRespuesta gives the fixed order.
            Dim sql As String = "SELECT re.idRespuestaEmpresa, re.idEmpresa, r.idRespuesta, r.valorRespuesta, " & _
                                " re.idDescripcion, d.texto AS descripcion, re.idDescripcionA, da.texto AS descripcionA " & _
                                " FROM RespuestaEmpresa re " & _
                                " INNER JOIN Respuesta r ON r.idRespuesta = re.idRespuesta " & _
                                " INNER JOIN DescripcionModificada d ON d.idDescripcion = re.idDescripcion " & _
                                " LEFT JOIN DescripcionModificada da ON da.idDescripcion = re.idDescripcionA " & _
                                " WHERE re.idEmpresa = @idEmpresa ORDER BY r.idRespuesta"
            ' One-element array holding the company filter.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Dim respuesta As New DsRespuesta
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                ' Finally closes the connection even when the query throws; the typed DsRespuesta
                ' is filled only after the query succeeds.
                db.Close()
            End Try
            ' Merge matches by column name, so the aliases descripcion and descripcionA are what
            ' put the texts into the typed columns.
            respuesta.TblRespuesta.Merge(ds.Tables(0))
            Return respuesta
        End Function

        Public Function ConsultarRespuestaPoridRespuestaEmpresa(ByVal idRespuestaEmpresa As Integer) As DsRespuesta Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRespuesta.ConsultarRespuestaPoridRespuestaEmpresa
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Same columns and joins as ConsultarRespuesta, but for a single company answer. An
            ' unknown id, or one without a long description, returns an empty table.
            Dim sql As String = "SELECT re.idRespuestaEmpresa, re.idEmpresa, r.idRespuesta, r.valorRespuesta, " & _
                                " re.idDescripcion, d.texto AS descripcion, re.idDescripcionA, da.texto AS descripcionA " & _
                                " FROM RespuestaEmpresa re " & _
                                " INNER JOIN Respuesta r ON r.idRespuesta = re.idRespuesta " & _
                                " INNER JOIN DescripcionModificada d ON d.idDescripcion = re.idDescripcion " & _
                                " LEFT JOIN DescripcionModificada da ON da.idDescripcion = re.idDescripcionA " & _
                                " WHERE re.idRespuestaEmpresa = @idRespuestaEmpresa"
            Dim respuesta As New DsRespuesta
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, New CmdParameter("@idRespuestaEmpresa", idRespuestaEmpresa))
            Finally
                db.Close()
            End Try
            respuesta.TblRespuesta.Merge(ds.Tables(0))
            Return respuesta
        End Function

        ''' <summary>
        ''' Each row keeps its answer; the texts of its description and abbreviation are replaced,
        ''' and its value when the row has one.
        ''' </summary>
        Public Sub GuardarRespuesta(ByVal respuesta As DsRespuesta, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRespuesta.GuardarRespuesta
            ' Works on the caller's IDataBase, which it neither opens nor closes, so all rows run
            ' in whatever connection or transaction the caller set up.
            For Each fila As DsRespuesta.TblRespuestaRow In respuesta.TblRespuesta
                Dim params() As CmdParameter = New CmdParameter(1) {}
                ' Read through the indexer so a null description is sent as DBNull rather than
                ' raising the typed-property exception.
                params(0) = New CmdParameter("@texto", fila("descripcion"))
                params(1) = New CmdParameter("@idDescripcion", fila.idDescripcion)
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, params)
                ' Abbreviations are optional: a null idDescripcionA skips the second update, since
                ' the typed idDescripcionA property would throw on it.
                If Not fila.IsidDescripcionANull Then
                    Dim paramsA() As CmdParameter = New CmdParameter(1) {}
                    paramsA(0) = New CmdParameter("@texto", fila("descripcionA"))
                    paramsA(1) = New CmdParameter("@idDescripcion", fila.idDescripcionA)
                    db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = @idDescripcion", CommandType.Text, paramsA)
                End If
                ' The value lives on the Respuesta row, not on RespuestaEmpresa, so this update
                ' applies to every company whose answer points at that idRespuesta.
                If Not fila.IsvalorRespuestaNull Then
                    Dim paramsValor() As CmdParameter = New CmdParameter(1) {}
                    paramsValor(0) = New CmdParameter("@valorRespuesta", fila.valorRespuesta)
                    paramsValor(1) = New CmdParameter("@idRespuesta", fila.idRespuesta)
                    db.ExecuteCommand("UPDATE Respuesta SET valorRespuesta = @valorRespuesta WHERE idRespuesta = @idRespuesta", CommandType.Text, paramsValor)
                End If
            Next
        End Sub

    End Class
End Namespace
