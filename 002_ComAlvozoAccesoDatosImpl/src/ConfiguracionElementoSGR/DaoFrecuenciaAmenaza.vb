Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Occurrence frequencies of the company (FrecuenciaOcurrenciaEmpresa) and the probability
    ''' each one stands for.
    ''' </summary>
    Public Class DaoFrecuenciaAmenaza
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza

        ''' <summary>
        ''' Shared SELECT that the query methods extend with a WHERE clause, so it ends in a space.
        ''' The INNER JOIN to Probabilidad drops any frequency whose idProbabilidad has no
        ''' Probabilidad row. The LEFT JOINs keep a frequency whose description or company
        ''' probability text is missing, with Frecuencia or Probabilidad left null.
        ''' ProbabilidadEmpresa is matched on both the probability and the frequency's own company,
        ''' so the Probabilidad text is that company's wording. The CASTs fix numeroVecesAno as
        ''' NUMERIC and valorProbabilidad as INT, whatever the column types are.
        ''' </summary>
        Private Const SelectFrecuencia As String = "SELECT foe.idFrecuencia, foe.idEmpresa, foe.idDescripcion, df.texto AS Frecuencia, CAST(foe.numeroVecesAno AS NUMERIC) AS numeroVecesAno, " & _
                                " foe.idProbabilidad, dp.texto AS Probabilidad, CAST(p.valorProbabilidad AS INT) AS valorProbabilidad " & _
                                " FROM FrecuenciaOcurrenciaEmpresa foe " & _
                                " INNER JOIN Probabilidad p ON p.idProbabilidad = foe.idProbabilidad " & _
                                " LEFT JOIN DescripcionModificada df ON df.idDescripcion = foe.idDescripcion " & _
                                " LEFT JOIN ProbabilidadEmpresa pe ON pe.idProbabilidad = foe.idProbabilidad AND pe.idEmpresa = foe.idEmpresa " & _
                                " LEFT JOIN DescripcionModificada dp ON dp.idDescripcion = pe.idDescripcion "

        ''' <summary>
        ''' Takes a database from LocalizadorAccesoDatos and closes it in Finally, so it is released
        ''' even when the query throws. Only after a successful query is the first result table
        ''' merged into the typed table, which the caller then reads offline. A query that matches
        ''' nothing returns an empty typed table, not Nothing.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsFrecuenciaOcurrencia
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim frecuencia As New DsFrecuenciaOcurrencia
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            frecuencia.TblFrecuenciaOcurrenciaEmpresa.Merge(ds.Tables(0))
            Return frecuencia
        End Function

        ''' <summary>
        ''' Filters the shared SELECT by frequency id; an unknown id, or one whose probability row
        ''' is missing, gives an empty table.
        ''' </summary>
        Public Function ConsultarFrecuenciaAmenazaPoridFrecuencia(ByVal idFrecuencia As Integer) As DsFrecuenciaOcurrencia Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridFrecuencia
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFrecuencia", idFrecuencia)
            Return Consultar(SelectFrecuencia & " WHERE foe.idFrecuencia = @idFrecuencia", params)
        End Function

        ''' <summary>
        ''' The company's frequencies, the least frequent first.
        ''' </summary>
        Public Function ConsultarFrecuenciaAmenazaPoridEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaOcurrencia Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Ties on numeroVecesAno are broken by idFrecuencia, so two frequencies of 12 times a
            ' year always come in id order.
            Return Consultar(SelectFrecuencia & " WHERE foe.idEmpresa = @idEmpresa ORDER BY foe.numeroVecesAno, foe.idFrecuencia", params)
        End Function

        ''' <summary>
        ''' The company's frequency whose text is the given one.
        ''' </summary>
        Public Function ConsultarFrecuenciaAmenazaPoridEmpresaAndFrecuencia(ByVal idEmpresa As Integer, ByVal frecuencia As String) As DsFrecuenciaOcurrencia Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza.ConsultarFrecuenciaAmenazaPoridEmpresaAndFrecuencia
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@frecuencia", frecuencia)
            ' Compares the description text as the database collation does; a frequency with no
            ' description has a null df.texto and never matches.
            Return Consultar(SelectFrecuencia & " WHERE foe.idEmpresa = @idEmpresa AND df.texto = @frecuencia", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved. Its text (Frecuencia) lives in DescripcionModificada: a new
        ''' frequency gets a new description of the company, an existing one keeps its description
        ''' with the text replaced, and keeps its probability when the row has none. Returns the
        ''' frequency's id, also written back into the row.
        ''' </summary>
        Public Function GuardarFrecuenciaAmenaza(ByVal frecuencia As DsFrecuenciaOcurrencia, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoFrecuenciaAmenaza.GuardarFrecuenciaAmenaza
            ' Only the first row is read; an empty table makes this index fail before anything is
            ' written.
            Dim fila As DsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresaRow = frecuencia.TblFrecuenciaOcurrenciaEmpresa(0)
            ' A null or non-positive id (0, -1) goes to the insert branch; any positive id is
            ' treated as an existing row.
            If Not fila.IsidFrecuenciaNull AndAlso fila.idFrecuencia > 0 Then
                Dim paramsTexto() As CmdParameter = New CmdParameter(1) {}
                paramsTexto(0) = New CmdParameter("@texto", fila("Frecuencia"))
                paramsTexto(1) = New CmdParameter("@idFrecuencia", fila.idFrecuencia)
                ' The text is changed first, on the caller's connection, which this method never
                ' closes. The subquery finds the description through the frequency, so the row's
                ' own idDescripcion is not needed.
                db.ExecuteCommand("UPDATE DescripcionModificada SET texto = @texto WHERE idDescripcion = " & _
                                  " (SELECT idDescripcion FROM FrecuenciaOcurrenciaEmpresa WHERE idFrecuencia = @idFrecuencia)", CommandType.Text, paramsTexto)
                Dim params() As CmdParameter = New CmdParameter(3) {}
                params(0) = New CmdParameter("@idEmpresa", fila("idEmpresa"))
                params(1) = New CmdParameter("@numeroVecesAno", fila("numeroVecesAno"))
                params(2) = New CmdParameter("@idProbabilidad", fila("idProbabilidad"))
                params(3) = New CmdParameter("@idFrecuencia", fila.idFrecuencia)
                ' When the row's idProbabilidad is null, COALESCE keeps the stored one. For
                ' example, a stored 3 and a null in the row leave 3, while a 4 in the row replaces
                ' it with 4. idEmpresa and numeroVecesAno are always overwritten.
                db.ExecuteCommand("UPDATE FrecuenciaOcurrenciaEmpresa SET idEmpresa = @idEmpresa, numeroVecesAno = @numeroVecesAno, " & _
                                  " idProbabilidad = COALESCE(@idProbabilidad, idProbabilidad) WHERE idFrecuencia = @idFrecuencia", CommandType.Text, params)
                Return fila.idFrecuencia
            Else
                Dim paramsTexto() As CmdParameter = New CmdParameter(1) {}
                paramsTexto(0) = New CmdParameter("@idEmpresa", fila("idEmpresa"))
                paramsTexto(1) = New CmdParameter("@texto", fila("Frecuencia"))
                ' The description must exist before the frequency that points to it. It is tagged
                ' with the code 'FRECUENCIA' and the row's company, and SCOPE_IDENTITY in the same
                ' batch returns its new id, which CInt converts from the numeric scalar.
                Dim idDescripcion As Integer = CInt(db.ExecuteScalar("INSERT INTO DescripcionModificada (Codigo, idEmpresa, texto) VALUES ('FRECUENCIA', @idEmpresa, @texto); SELECT SCOPE_IDENTITY(); ", CommandType.Text, paramsTexto))
                Dim params() As CmdParameter = New CmdParameter(3) {}
                params(0) = New CmdParameter("@idDescripcion", idDescripcion)
                params(1) = New CmdParameter("@idEmpresa", fila("idEmpresa"))
                params(2) = New CmdParameter("@numeroVecesAno", fila("numeroVecesAno"))
                params(3) = New CmdParameter("@idProbabilidad", fila("idProbabilidad"))
                ' Inserts the frequency with the description just created and returns its identity
                ' the same way.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idDescripcion, idEmpresa, numeroVecesAno, idProbabilidad) " & _
                                  " VALUES (@idDescripcion, @idEmpresa, @numeroVecesAno, @idProbabilidad); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
                ' Both new ids are written back so the caller's row matches the database, and a
                ' later save of the same dataset takes the update branch.
                fila.idDescripcion = idDescripcion
                fila.idFrecuencia = id
                Return id
            End If
        End Function

    End Class
End Namespace
