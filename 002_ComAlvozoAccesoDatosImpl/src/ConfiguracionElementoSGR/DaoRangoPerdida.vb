Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Loss ranges of a company (RangoPerdidaEmpresa), grouped by impact type, and the impact
    ''' criteria chosen for each threat of a study (CriterioImpactoEstudioAmenaza): one range per
    ''' impact type, the one with the highest impact becoming the threat's range. Impact type 1 is
    ''' the economic one.
    ''' </summary>
    Public Class DaoRangoPerdida
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida

        ''' <summary>
        ''' Shared read path. Each call takes a fresh IDataBase from the locator and closes it in
        ''' Finally, even if the query fails. The raw DataSet is returned and callers read
        ''' Tables(0).
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Counterpart of Consultar for commands. Each call takes and closes its own IDataBase, so
        ''' the criterion methods that use it run outside any connection or transaction a caller
        ''' holds. GuardarRangoPerdida and EliminarRangoPerdida differ: they receive one.
        ''' </summary>
        Private Sub Ejecutar(ByVal sql As String, ByVal params() As CmdParameter)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                db.ExecuteCommand(sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

        Public Function ConsultarRangoPerdidasPoridRango(ByVal idRango As Integer) As DsRangoPerdida Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida.ConsultarRangoPerdidasPoridRango
            ' Impacto is inner-joined, so the range's level must exist. The two LEFT JOINs return
            ' a null texto when the company has no ImpactoEmpresa row or description for that
            ' level. An unknown idRango yields an empty table.
            Dim sql As String = "SELECT rp.idRango, rp.idEmpresa, rp.idImpacto, rp.idTipoImpacto, rp.descripcion, rp.valorInicial, rp.valorFinal, " & _
                                " CAST(i.valorImpacto AS INT) AS valorImpacto, dm.texto FROM RangoPerdidaEmpresa rp INNER JOIN Impacto i ON i.idImpacto = rp.idImpacto " & _
                                " LEFT JOIN ImpactoEmpresa ie ON ie.idImpacto = rp.idImpacto AND ie.idEmpresa = rp.idEmpresa " & _
                                " LEFT JOIN DescripcionModificada dm ON dm.idDescripcion = ie.idDescripcion " & _
                                " WHERE rp.idRango = @idRango"
            ' CmdParameter(0) {} declares an upper bound, so this is a one-element array; (2)
            ' gives three elements and (4) gives five.
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idRango", idRango)
            Dim rango As New DsRangoPerdida
            ' Merge fills the typed TblRangoPerdida by column name from the untyped result.
            rango.TblRangoPerdida.Merge(Consultar(sql, params).Tables(0))
            Return rango
        End Function

        ''' <summary>
        ''' The compliance percentage ranges used to evaluate in the audit, with the existing
        ''' protection and residual risk each one stands for, and the colour of that residual risk level.
        ''' </summary>
        Public Function ParametroCriterioEvaluacionAuditoria() As DataSet
            ' Every join is LEFT, so a range still appears when its level or description rows are
            ' absent, with null descripcionPE, descripcionRR or colorNivel.
            Dim sql As String = "SELECT r.idRangoPorcentajeCumplimiento, r.DescripcionRangoPorcentajeCumplimiento, " & _
                                " r.idProteccionExistente, dpe.texto AS descripcionPE, r.idRiesgoResidual, drr.texto AS descripcionRR, nrr.colorNivel " & _
                                " FROM RangosPorcentajeCumplimientoPEyRR r LEFT JOIN NivelRiesgo nrr ON nrr.idNivel = r.idNivelRiesgoRR " & _
                                " LEFT JOIN DescripcionModificada dpe ON dpe.idDescripcion = r.idDescripcionPE " & _
                                " LEFT JOIN DescripcionModificada drr ON drr.idDescripcion = r.idDescripcionRR " & _
                                " ORDER BY r.idRangoPorcentajeCumplimiento"
            ' The query has no placeholders, so an empty parameter array is passed.
            Return Consultar(sql, New CmdParameter() {})
        End Function

        ''' <summary>
        ''' Removes the criterion the threat had for one impact type.
        ''' </summary>
        Public Sub BorrarCriterioImpactoAmenzaEstudio(ByVal idTipoImpacto As Integer, ByVal idEstudioAmenaza As Integer, ByVal tipo As String)
            ' Matching on idTipoImpacto, idEstudioAmenaza and tipo together leaves the criteria of
            ' other impact types and other tipo values untouched. Deleting no rows is not an
            ' error.
            Dim sql As String = "DELETE FROM CriterioImpactoEstudioAmenaza WHERE idTipoImpacto = @idTipoImpacto " & _
                                " AND idEstudioAmenaza = @idEstudioAmenaza AND tipo = @tipo"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            params(1) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(2) = New CmdParameter("@tipo", tipo)
            Ejecutar(sql, params)
        End Sub

        ''' <summary>
        ''' Stores the range chosen for the threat; its impact type is the range's own.
        ''' </summary>
        Public Sub InsertarCriterioImpactoAmenazaEstudio(ByVal idRango As Integer, ByVal idEstudioAmenaza As Integer, ByVal tipo As String, ByVal rangoElegido As Integer, ByVal valorImpacto As Integer)
            ' INSERT ... SELECT takes idTipoImpacto and idRango from the range row itself, so a
            ' nonexistent idRango inserts zero rows without failing. Nothing here removes an
            ' earlier criterion of the same impact type. BorrarCriterioImpactoAmenzaEstudio clears
            ' it beforehand when one row per type is wanted.
            Dim sql As String = "INSERT INTO CriterioImpactoEstudioAmenaza (idEstudioAmenaza, idTipoImpacto, idRango, tipo, rangoElegido, valorImpacto) " & _
                                " SELECT @idEstudioAmenaza, rp.idTipoImpacto, rp.idRango, @tipo, @rangoElegido, @valorImpacto " & _
                                " FROM RangoPerdidaEmpresa rp WHERE rp.idRango = @idRango"
            Dim params() As CmdParameter = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idRango", idRango)
            params(1) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(2) = New CmdParameter("@tipo", tipo)
            params(3) = New CmdParameter("@rangoElegido", rangoElegido)
            params(4) = New CmdParameter("@valorImpacto", valorImpacto)
            Ejecutar(sql, params)
        End Sub

        ''' <summary>
        ''' The threat's criterion with the highest impact value: idRango, RangoElegido (the range
        ''' that becomes the threat's range) and valorImpacto. Ties go to the lowest impact type.
        ''' </summary>
        Public Function RangoMayorImpacto(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer, ByVal tipo As String) As DataSet
            ' Only criteria whose range belongs to idEmpresa count. TOP 1 with ORDER BY
            ' valorImpacto DESC, then idTipoImpacto, picks the winner. For example, type 1 at
            ' impact 3 and type 2 at impact 4 give type 2; types 1 and 3 both at 4 give type 1.
            ' RangoElegido is c.idRango again, and valorImpacto comes from Impacto rather than
            ' from the criterion's stored columns. No criteria gives an empty table.
            Dim sql As String = "SELECT TOP 1 c.idRango, c.idRango AS RangoElegido, i.valorImpacto, c.idTipoImpacto " & _
                                " FROM CriterioImpactoEstudioAmenaza c " & _
                                " INNER JOIN RangoPerdidaEmpresa rp ON rp.idRango = c.idRango " & _
                                " INNER JOIN Impacto i ON i.idImpacto = rp.idImpacto " & _
                                " WHERE rp.idEmpresa = @idEmpresa AND c.idEstudioAmenaza = @idEstudioAmenaza AND c.tipo = @tipo " & _
                                " ORDER BY i.valorImpacto DESC, c.idTipoImpacto"
            ' Three parameters: company, study threat and tipo, in the order the placeholders
            ' appear.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(2) = New CmdParameter("@tipo", tipo)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Marks on the threat's criterion for idRango which range was chosen and its impact value.
        ''' </summary>
        Public Sub ActualizarRangoSeleccionado(ByVal idEstudioAmenaza As Integer, ByVal idRango As Integer, ByVal rangoElegido As Integer, ByVal valorImpacto As Integer, ByVal tipo As String)
            ' Changes only existing rows for the threat, range and tipo. With no match it updates
            ' nothing and inserts nothing.
            Dim sql As String = "UPDATE CriterioImpactoEstudioAmenaza SET rangoElegido = @rangoElegido, valorImpacto = @valorImpacto " & _
                                " WHERE idEstudioAmenaza = @idEstudioAmenaza AND idRango = @idRango AND tipo = @tipo"
            Dim params() As CmdParameter = New CmdParameter(4) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idRango", idRango)
            params(2) = New CmdParameter("@rangoElegido", rangoElegido)
            params(3) = New CmdParameter("@valorImpacto", valorImpacto)
            params(4) = New CmdParameter("@tipo", tipo)
            Ejecutar(sql, params)
        End Sub

        ''' <summary>
        ''' The ranges chosen for the threat, one row per impact type (idTipoImpacto, idRango).
        ''' </summary>
        Public Function ConsultarRangoEnCriterioImpacto(ByVal idEstudioAmenaza As Integer, ByVal tipo As String) As DataSet
            ' Unlike RangoMayorImpacto, this returns the stored rangoElegido and valorImpacto
            ' exactly as InsertarCriterioImpactoAmenazaEstudio or ActualizarRangoSeleccionado last
            ' wrote them.
            Dim sql As String = "SELECT idEstudioAmenaza, idTipoImpacto, idRango, rangoElegido, valorImpacto FROM CriterioImpactoEstudioAmenaza " & _
                                " WHERE idEstudioAmenaza = @idEstudioAmenaza AND tipo = @tipo ORDER BY idTipoImpacto"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@tipo", tipo)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The impact types the company has configured.
        ''' </summary>
        Public Function ConsultarTipoImpacto(ByVal idEmpresa As Integer) As DataSet
            ' seleccionado is returned as stored; AgregaTipoImpacto writes it as 0.
            Dim sql As String = "SELECT idEmpresa, idTipoImpacto, nombreTipoImpacto, seleccionado FROM TipoImpactoEmpresa " & _
                                " WHERE idEmpresa = @idEmpresa ORDER BY idTipoImpacto"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Adds an impact type to the company's configured ones, not yet selected, with one loss range
        ''' per impact level (empty, for the user to edit) where the type has none yet.
        ''' </summary>
        Public Sub AgregaTipoImpacto(ByVal idEmpresa As Integer, ByVal nombreTipoImpacto As String, ByVal idTipoImpacto As Integer)
            ' Two statements run in one batch. The second fills only gaps: with Impacto levels 1
            ' to 5 and existing ranges for levels 2 and 4 of this type, it inserts ranges for 1, 3
            ' and 5 with an empty descripcion and 0 to 0 bounds. Repeating the call adds no
            ' ranges, but the first insert has no such check on TipoImpactoEmpresa.
            Dim sql As String = "INSERT INTO TipoImpactoEmpresa (idEmpresa, idTipoImpacto, nombreTipoImpacto, seleccionado) " & _
                                " VALUES (@idEmpresa, @idTipoImpacto, @nombreTipoImpacto, 0); " & _
                                " INSERT INTO RangoPerdidaEmpresa (idEmpresa, idImpacto, idTipoImpacto, descripcion, valorInicial, valorFinal) " & _
                                " SELECT @idEmpresa, i.idImpacto, @idTipoImpacto, '', 0, 0 FROM Impacto i WHERE NOT EXISTS (SELECT 1 FROM RangoPerdidaEmpresa rp " & _
                                " WHERE rp.idEmpresa = @idEmpresa AND rp.idTipoImpacto = @idTipoImpacto AND rp.idImpacto = i.idImpacto)"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            params(2) = New CmdParameter("@nombreTipoImpacto", nombreTipoImpacto)
            Ejecutar(sql, params)
        End Sub

        ''' <summary>
        ''' The economic range (impact type 1) chosen for the threat in the company, 0 when none.
        ''' </summary>
        Public Function ImpactoEconomicoSeleccionado(ByVal idEmpresa As Integer, ByVal idEstudioAmenaza As Integer) As Integer
            ' The join keeps only criteria whose range belongs to idEmpresa. ExecuteScalar takes
            ' the first column of the first row, and the query has no ORDER BY to choose among
            ' several matches.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT c.idRango FROM CriterioImpactoEstudioAmenaza c " & _
                                " INNER JOIN RangoPerdidaEmpresa rp ON rp.idRango = c.idRango " & _
                                " WHERE rp.idEmpresa = @idEmpresa AND c.idEstudioAmenaza = @idEstudioAmenaza AND c.idTipoImpacto = 1"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Dim id As Object = db.ExecuteScalar(sql, CommandType.Text, params)
                ' An empty result (Nothing) and a null idRango both map to 0, the value meaning no
                ' economic range chosen.
                If id Is Nothing OrElse IsDBNull(id) Then
                    Return 0
                End If
                Return CInt(id)
            Finally
                ' Finally closes the connection after the return value is computed, on both Return
                ' paths and on exceptions.
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' The company's ranges of the impact type, by impact level, with the text of the level and
        ''' the midpoint of each range.
        ''' </summary>
        Public Function ConsultarRangoPerdidasPoridEmpresaAndidTipoImpacto(ByVal idEmpresa As Integer, ByVal idTipoImpacto As Integer) As DsRangoPerdida Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida.ConsultarRangoPerdidasPoridEmpresaAndidTipoImpacto
            ' The database computes puntoMedio: a range of 1000 to 5000 gives 3000. Rows are
            ' ordered by ascending impact level, and the LEFT JOINs leave texto null for levels
            ' without a company description.
            Dim sql As String = "SELECT rp.idRango, rp.idEmpresa, rp.idImpacto, rp.idTipoImpacto, rp.descripcion, rp.valorInicial, rp.valorFinal, " & _
                                " (rp.valorInicial + rp.valorFinal) / 2 AS puntoMedio, CAST(i.valorImpacto AS INT) AS valorImpacto, dm.texto " & _
                                " FROM RangoPerdidaEmpresa rp INNER JOIN Impacto i ON i.idImpacto = rp.idImpacto " & _
                                " LEFT JOIN ImpactoEmpresa ie ON ie.idImpacto = rp.idImpacto AND ie.idEmpresa = rp.idEmpresa " & _
                                " LEFT JOIN DescripcionModificada dm ON dm.idDescripcion = ie.idDescripcion " & _
                                " WHERE rp.idEmpresa = @idEmpresa AND rp.idTipoImpacto = @idTipoImpacto ORDER BY i.valorImpacto"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoImpacto", idTipoImpacto)
            Dim rango As New DsRangoPerdida
            rango.TblRangoPerdida.Merge(Consultar(sql, params).Tables(0))
            Return rango
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idRango of 0 (or null) inserts, any other updates. Returns the
        ''' range's id, also written back into the row.
        ''' </summary>
        Public Function GuardarRangoPerdida(ByVal rango As DsRangoPerdida, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida.GuardarRangoPerdida
            ' An empty TblRangoPerdida makes this indexer throw before any SQL runs.
            Dim fila As DsRangoPerdida.TblRangoPerdidaRow = rango.TblRangoPerdida(0)
            Dim params As New List(Of CmdParameter)
            ' Values go through the untyped indexer, so null columns are sent as DBNull rather
            ' than raising the typed-property exception.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@idImpacto", fila("idImpacto")))
            params.Add(New CmdParameter("@idTipoImpacto", fila("idTipoImpacto")))
            params.Add(New CmdParameter("@descripcion", fila("descripcion")))
            params.Add(New CmdParameter("@valorInicial", fila("valorInicial")))
            params.Add(New CmdParameter("@valorFinal", fila("valorFinal")))
            ' AndAlso tests IsidRangoNull first, because reading the typed idRango of a null cell
            ' would throw. Zero or negative ids take the insert path.
            If Not fila.IsidRangoNull AndAlso fila.idRango > 0 Then
                params.Add(New CmdParameter("@idRango", fila.idRango))
                ' All six columns are overwritten, including idEmpresa and idTipoImpacto, so the
                ' row must carry them even when they are unchanged.
                db.ExecuteCommand("UPDATE RangoPerdidaEmpresa SET idEmpresa = @idEmpresa, idImpacto = @idImpacto, idTipoImpacto = @idTipoImpacto, " & _
                                  " descripcion = @descripcion, valorInicial = @valorInicial, valorFinal = @valorFinal WHERE idRango = @idRango", CommandType.Text, params.ToArray())
                Return fila.idRango
            Else
                ' SCOPE_IDENTITY() returns the identity created by this INSERT in the same batch,
                ' and CInt converts its numeric result to Integer.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO RangoPerdidaEmpresa (idEmpresa, idImpacto, idTipoImpacto, descripcion, valorInicial, valorFinal) " & _
                                  " VALUES (@idEmpresa, @idImpacto, @idTipoImpacto, @descripcion, @valorInicial, @valorFinal); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' Writing the new id into the row means a second save of the same DsRangoPerdida
                ' updates instead of inserting again.
                fila.idRango = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The study threats whose range is this one.
        ''' </summary>
        Public Function ContarRangoPerdidaEnEstudioAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida.ContarRangoPerdidaEnEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' Counts EstudioAmenaza rows referencing the range, on a connection of its own
                ' that is closed in Finally.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenaza WHERE idRango = @idRango", CommandType.Text, New CmdParameter("@idRango", id)))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarRangoPerdida(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRangoPerdida.EliminarRangoPerdida
            ' Deletes without checking references; ContarRangoPerdidaEnEstudioAmenaza gives how
            ' many study threats still point at the range. The caller's db is used and left open.
            db.ExecuteCommand("DELETE FROM RangoPerdidaEmpresa WHERE idRango = @idRango", CommandType.Text, New CmdParameter("@idRango", id))
        End Sub

    End Class
End Namespace
