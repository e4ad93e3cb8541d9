Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Risk types of the company, given to the threats of a study (EstudioAmenaza.idTipoRiesgo).
    ''' </summary>
    Public Class DaoTipoRiesgo
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo

        ''' <summary>
        ''' Shared column list for every read in this class; each caller appends its own WHERE (and
        ''' ORDER BY) clause, so the leading space and trailing space keep the concatenation valid
        ''' SQL.
        ''' </summary>
        Private Const SelectTipoRiesgo As String = "SELECT tr.idTipoRiesgo, tr.idEmpresa, tr.descripcionTipo FROM TipoRiesgo tr "

        ''' <summary>
        ''' Only row 0 is saved: an idTipoRiesgo of 0 (or null) inserts, any other updates. Runs on
        ''' the caller's db. Returns the risk type id.
        ''' </summary>
        Public Function GuardarTipoRiesgo(ByVal tipoRiesgo As DsTipoRiesgo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.GuardarTipoRiesgo
            ' Only the first row is read, so any other rows in the dataset are ignored, and an
            ' empty table makes this indexer fail before any SQL runs.
            Dim fila As DsTipoRiesgo.TblTipoRiesgoRow = tipoRiesgo.TblTipoRiesgo(0)
            ' Three slots (upper bound 2); the third is filled on both branches below.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            ' Read through the untyped indexer, so a null idEmpresa is passed on as DBNull instead
            ' of failing in the typed property.
            params(0) = New CmdParameter("@idEmpresa", fila("idEmpresa"))
            params(1) = New CmdParameter("@descripcionTipo", fila.descripcionTipo)
            ' Zero, null and negative ids all take the insert branch; for example, a new row with
            ' idTipoRiesgo -1 is inserted, while 7 updates row 7.
            If Not fila.IsidTipoRiesgoNull AndAlso fila.idTipoRiesgo > 0 Then
                params(2) = New CmdParameter("@idTipoRiesgo", fila.idTipoRiesgo)
                db.ExecuteCommand("UPDATE TipoRiesgo SET idEmpresa = @idEmpresa, descripcionTipo = @descripcionTipo " & _
                    " WHERE idTipoRiesgo = @idTipoRiesgo", CommandType.Text, params)
                ' The update path returns the id it already had, without checking that any row
                ' matched.
                Return fila.idTipoRiesgo
            Else
                params(2) = New CmdParameter("@idTipoRiesgo", DBNull.Value)
                ' SCOPE_IDENTITY in the same batch yields the identity generated by this INSERT,
                ' so a single round trip both inserts and returns the new key.
                Dim sql As String = "INSERT INTO TipoRiesgo (idEmpresa, descripcionTipo) VALUES (@idEmpresa, @descripcionTipo); SELECT SCOPE_IDENTITY(); "
                ' CInt converts the numeric value that SCOPE_IDENTITY returns into Int32.
                Dim id As Integer = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
                ' Writes the new key back into the caller's row, so the dataset reflects the saved
                ' state after the call.
                fila.idTipoRiesgo = id
                Return id
            End If
        End Function

        Public Function ConsultarTipoRiesgoPoridTipoRiesgo(ByVal idTipoRiesgo As Integer) As DsTipoRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.ConsultarTipoRiesgoPoridTipoRiesgo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoRiesgo", idTipoRiesgo)
            Return Consultar(SelectTipoRiesgo & " WHERE tr.idTipoRiesgo = @idTipoRiesgo", params)
        End Function

        Public Function ConsultarTipoRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsTipoRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.ConsultarTipoRiesgoPoridEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Results come back sorted by description; an empty dataset is returned when the
            ' company has none.
            Return Consultar(SelectTipoRiesgo & " WHERE tr.idEmpresa = @idEmpresa ORDER BY tr.descripcionTipo", params)
        End Function

        Public Function ConsultarTipoRiesgoPoridEmpresaAnddescripcionTipo(ByVal idEmpresa As Integer, ByVal descripcionTipo As String) As DsTipoRiesgo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.ConsultarTipoRiesgoPoridEmpresaAnddescripcionTipo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionTipo", descripcionTipo)
            ' Exact match on company and description; no rows means that pair does not exist yet.
            Return Consultar(SelectTipoRiesgo & " WHERE tr.idEmpresa = @idEmpresa AND tr.descripcionTipo = @descripcionTipo", params)
        End Function

        ''' <summary>
        ''' Runs on the caller's db and does not close it, so the caller controls the connection and
        ''' any surrounding transaction.
        ''' </summary>
        Public Sub EliminarTipoRiesgo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.EliminarTipoRiesgo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoRiesgo", id)
            db.ExecuteCommand("DELETE FROM TipoRiesgo WHERE idTipoRiesgo = @idTipoRiesgo", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' How many threats of studies have the risk type.
        ''' </summary>
        Public Function ContarTipoRiesgoEnEstudioAmenaza(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoTipoRiesgo.ContarTipoRiesgoEnEstudioAmenaza
            ' Unlike the save and delete methods, this one obtains its own connection and always
            ' closes it in Finally.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idTipoRiesgo", id)
            Try
                ' COUNT is cast to INT so the scalar converts directly; zero threats using the
                ' type gives 0.
                Return CInt(db.ExecuteScalar("SELECT CAST(COUNT(*) AS INT) FROM EstudioAmenaza WHERE idTipoRiesgo = @idTipoRiesgo", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Common read path: opens its own connection, runs the query into an untyped DataSet,
        ''' closes the connection, then copies the rows into a new typed dataset.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsTipoRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim tipos As New DsTipoRiesgo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Merge happens after the connection is closed; the first result table is copied into
            ' the typed table by column name.
            tipos.TblTipoRiesgo.Merge(ds.Tables(0))
            Return tipos
        End Function

    End Class
End Namespace
