Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Risk models of the company (ModRiesgo), which group the risk categories, and the control
    ''' frameworks (Modelo).
    ''' </summary>
    Public Class DaoModeloRiesgo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo

        ''' <summary>
        ''' Shared column list that callers extend with a WHERE clause, so it ends in a space.
        ''' </summary>
        Private Const SelectModRiesgo As String = "SELECT idModRiesgo, idEmpresa, nombreModalidad, descripcionModalidad, codigo FROM ModRiesgo "

        ''' <summary>
        ''' Runs the query on a database from the locator, closes it in Finally even on failure, and
        ''' merges the first result table into the typed ModRiesgo table. No match gives an empty
        ''' table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsModRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim modelo As New DsModRiesgo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            modelo.TblModRiesgo.Merge(ds.Tables(0))
            Return modelo
        End Function

        ''' <summary>
        ''' Filters by model id; an unknown id gives an empty table.
        ''' </summary>
        Public Function ConsultarModeloRiesgoPoridModRiesgo(ByVal idModRiesgo As Integer) As DsModRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.ConsultarModeloRiesgoPoridModRiesgo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idModRiesgo", idModRiesgo)
            Return Consultar(SelectModRiesgo & " WHERE idModRiesgo = @idModRiesgo", params)
        End Function

        ''' <summary>
        ''' Matches the name exactly, as the collation compares, within one company. It is how a
        ''' caller can look for a model of the same name in that company.
        ''' </summary>
        Public Function ConsultarModeloRiesgoPornombreModalidadAndidEmpresa(ByVal nombreModalidad As String, ByVal idEmpresa As Integer) As DsModRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.ConsultarModeloRiesgoPornombreModalidadAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@nombreModalidad", nombreModalidad)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(SelectModRiesgo & " WHERE nombreModalidad = @nombreModalidad AND idEmpresa = @idEmpresa", params)
        End Function

        ''' <summary>
        ''' Exact match on code within one company.
        ''' </summary>
        Public Function ConsultarModeloRiesgoPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsModRiesgo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.ConsultarModeloRiesgoPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            Return Consultar(SelectModRiesgo & " WHERE idEmpresa = @idEmpresa AND codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' Reads every control framework, with no company filter or parameters, in id order, into
        ''' the separate DsModelo dataset.
        ''' </summary>
        Public Function ConsultarModelos() As DsModelo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.ConsultarModelos
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim modelo As New DsModelo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, "SELECT idModelo, descripcionModelo FROM Modelo ORDER BY idModelo", CommandType.Text)
            Finally
                db.Close()
            End Try
            modelo.TblModelo.Merge(ds.Tables(0))
            Return modelo
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idModRiesgo of 0 (or null) inserts, any other updates. Returns
        ''' the model's id, also written back into the row.
        ''' </summary>
        Public Function GuardarModeloRiesgo(ByVal modeloRiesgo As DsModRiesgo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.GuardarModeloRiesgo
            ' Only the first row is saved; an empty table makes this index fail before anything is
            ' written.
            Dim fila As DsModRiesgo.TblModRiesgoRow = modeloRiesgo.TblModRiesgo(0)
            ' A list is used so that the four shared values serve both branches and @idModRiesgo
            ' is appended only for the update.
            Dim params As New List(Of CmdParameter)
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@nombreModalidad", fila("nombreModalidad")))
            params.Add(New CmdParameter("@descripcionModalidad", fila("descripcionModalidad")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            ' A null or non-positive id inserts; any positive id updates that row, overwriting all
            ' four columns including idEmpresa.
            If Not fila.IsidModRiesgoNull AndAlso fila.idModRiesgo > 0 Then
                params.Add(New CmdParameter("@idModRiesgo", fila.idModRiesgo))
                db.ExecuteCommand("UPDATE ModRiesgo SET idEmpresa = @idEmpresa, nombreModalidad = @nombreModalidad, descripcionModalidad = @descripcionModalidad, " & _
                                  " codigo = @codigo WHERE idModRiesgo = @idModRiesgo", CommandType.Text, params.ToArray())
                Return fila.idModRiesgo
            Else
                ' SCOPE_IDENTITY in the same batch returns the new identity, which CInt converts
                ' from its numeric scalar. It is written back so a second save of the same dataset
                ' updates instead of inserting again.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO ModRiesgo (idEmpresa, nombreModalidad, descripcionModalidad, codigo) " & _
                                  " VALUES (@idEmpresa, @nombreModalidad, @descripcionModalidad, @codigo); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                fila.idModRiesgo = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Counts the risk categories that point to the model. The Return inside Try still runs
        ''' Finally, so the database is closed after the count is read.
        ''' </summary>
        Public Function ContarModeloRiesgoEnCategoriaRiesgo(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.ContarModeloRiesgoEnCategoriaRiesgo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM CategoriaRiesgo WHERE idModRiesgo = @idModRiesgo", CommandType.Text, New CmdParameter("@idModRiesgo", id)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Deletes on the caller's connection and leaves it open. No reference check is made here,
        ''' and ContarModeloRiesgoEnCategoriaRiesgo gives that count separately.
        ''' </summary>
        Public Sub EliminarModeloRiesgo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoModeloRiesgo.EliminarModeloRiesgo
            db.ExecuteCommand("DELETE FROM ModRiesgo WHERE idModRiesgo = @idModRiesgo", CommandType.Text, New CmdParameter("@idModRiesgo", id))
        End Sub

    End Class
End Namespace
