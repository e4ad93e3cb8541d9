Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Relation between a risk category and a threat of the company (RiesgoAmenaza); a study
    ''' takes relations through its categories (RiesgoAmenazaEstudio).
    ''' </summary>
    Public Class DaoRiesgoAmenaza
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza

        ''' <summary>
        ''' Shared by every query here. It fetches with a fresh IDataBase closed in Finally, then
        ''' merges Tables(0) into TblRiesgoAmenaza by column name, so each query's column names must
        ''' match the typed table's.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsRiesgoAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim riesgoAmenaza As New DsRiesgoAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            riesgoAmenaza.TblRiesgoAmenaza.Merge(ds.Tables(0))
            Return riesgoAmenaza
        End Function

        Public Function ConsultarRiesgoAmenazaPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.ConsultarRiesgoAmenazaPoridCategoriaRiesgo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            ' Unlike the study query, this includes detalleAmenaza. Amenaza is inner-joined, so a
            ' relation whose threat row is absent is not listed.
            Return Consultar("SELECT ra.idRiesgoAmenaza, ra.idCategoriaRiesgo, ra.idAmenaza, a.descripcionAmenaza, a.detalleAmenaza FROM RiesgoAmenaza ra INNER JOIN Amenaza a ON a.idAmenaza = ra.idAmenaza WHERE ra.idCategoriaRiesgo = @idCategoriaRiesgo ORDER BY ra.idAmenaza", params)
        End Function

        ''' <summary>
        ''' The category's relations that no category of the study has taken yet, with the threat's
        ''' description and the study's idEstudioCategoria of that category, which the study page binds.
        ''' </summary>
        Public Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            ' The LEFT JOIN adds the study's idEstudioCategoria for this category, which is null
            ' when the study has not taken the category. NOT EXISTS checks every category of the
            ' study. For example, if the category has relations 7 and 8 and the study already took
            ' 7 under any category, only 8 is returned.
            Return Consultar("SELECT ra.idRiesgoAmenaza, ra.idCategoriaRiesgo, ra.idAmenaza, a.descripcionAmenaza, ec.idEstudioCategoria FROM RiesgoAmenaza ra INNER JOIN Amenaza a ON a.idAmenaza = ra.idAmenaza " & _
                             " LEFT JOIN EstudioCategoria ec ON ec.idCategoriaRiesgo = ra.idCategoriaRiesgo AND ec.idEstudio = @idEstudio WHERE ra.idCategoriaRiesgo = @idCategoriaRiesgo " & _
                             " AND NOT EXISTS (SELECT 1 FROM RiesgoAmenazaEstudio rae INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
                             " WHERE rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND ec.idEstudio = @idEstudio) ORDER BY ra.idAmenaza", params)
        End Function

        Public Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoAndidAmenaza(ByVal idCategoriaRiesgo As Integer, ByVal idAmenaza As Integer) As DsRiesgoAmenaza Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.ConsultarRiesgoAmenazaPoridCategoriaRiesgoAndidAmenaza
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)
            params(1) = New CmdParameter("@idAmenaza", idAmenaza)
            ' Exact pair lookup; an empty table means the category has no relation with that
            ' threat yet.
            Return Consultar("SELECT idRiesgoAmenaza, idCategoriaRiesgo, idAmenaza FROM RiesgoAmenaza WHERE idCategoriaRiesgo = @idCategoriaRiesgo AND idAmenaza = @idAmenaza", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idRiesgoAmenaza of 0 (or null) inserts, any other updates.
        ''' Returns the relation id, also written back into the row.
        ''' </summary>
        Public Function GuardarRiesgoAmenaza(ByVal riesgoAmenaza As DsRiesgoAmenaza, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.GuardarRiesgoAmenaza
            ' An empty TblRiesgoAmenaza makes this indexer throw before any SQL runs.
            Dim fila As DsRiesgoAmenaza.TblRiesgoAmenazaRow = riesgoAmenaza.TblRiesgoAmenaza(0)
            Dim params As New List(Of CmdParameter)
            params.Add(New CmdParameter("@idCategoriaRiesgo", fila.idCategoriaRiesgo))
            params.Add(New CmdParameter("@idAmenaza", fila.idAmenaza))
            ' IsidRiesgoAmenazaNull is tested first, because AndAlso then stops before the typed
            ' property would throw on a null cell. Zero or negative ids take the insert path.
            If Not fila.IsidRiesgoAmenazaNull AndAlso fila.idRiesgoAmenaza > 0 Then
                params.Add(New CmdParameter("@idRiesgoAmenaza", fila.idRiesgoAmenaza))
                db.ExecuteCommand("UPDATE RiesgoAmenaza SET idCategoriaRiesgo = @idCategoriaRiesgo, idAmenaza = @idAmenaza WHERE idRiesgoAmenaza = @idRiesgoAmenaza", CommandType.Text, params.ToArray())
                Return fila.idRiesgoAmenaza
            Else
                ' SCOPE_IDENTITY() returns the id created by this INSERT in the same batch.
                ' Writing it into the row makes a second save update instead of inserting again.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO RiesgoAmenaza (idCategoriaRiesgo, idAmenaza) VALUES (@idCategoriaRiesgo, @idAmenaza); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                fila.idRiesgoAmenaza = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' The study categories that took the relation.
        ''' </summary>
        Public Function ContarRiesgoAmenazaEnEstudio(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.ContarRiesgoAmenazaEnEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' Counts RiesgoAmenazaEstudio rows across all studies, on a connection of its own
                ' that is closed in Finally.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenaza = @idRiesgoAmenaza", CommandType.Text, New CmdParameter("@idRiesgoAmenaza", id)))
            Finally
                db.Close()
            End Try
        End Function

        Public Sub EliminarRiesgoAmenaza(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoRiesgoAmenaza.EliminarRiesgoAmenaza
            ' Deletes without checking use; ContarRiesgoAmenazaEnEstudio reports how many study
            ' categories still hold the relation. The caller's db is used and left open.
            db.ExecuteCommand("DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza = @idRiesgoAmenaza", CommandType.Text, New CmdParameter("@idRiesgoAmenaza", id))
        End Sub

    End Class
End Namespace
