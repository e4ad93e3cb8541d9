Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Control objectives of the company (ObjetivoControl).
    ''' </summary>
    Public Class DaoObjetivoControl
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl

        ''' <summary>
        ''' Shared by every query here: it runs the SQL on a database from the locator, closes it in
        ''' Finally even on failure, and merges the first result table into the typed table. A query
        ''' that matches nothing returns an empty table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsObjetivoControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim objetivo As New DsObjetivoControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            objetivo.TblObjetivoControl.Merge(ds.Tables(0))
            Return objetivo
        End Function

        ''' <summary>
        ''' Filters by objective id; an unknown id gives an empty table.
        ''' </summary>
        Public Function ConsultarObjetivoControlPoridObjetivo(ByVal idObjetivo As Integer) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridObjetivo
            Dim sql As String = "SELECT idObjetivo, idEmpresa, codigo, descripcionObjetivo, detalleObjetivo, idUsuario, idModelo FROM ObjetivoControl WHERE idObjetivo = @idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idObjetivo", idObjetivo)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The company's objectives whose description contains the text.
        ''' </summary>
        Public Function ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(ByVal idEmpresa As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo
            ' The wildcards are added inside SQL, so the search text is a parameter and matches
            ' anywhere in the description. For example, "riesgo" finds "Gestión de riesgo
            ' operativo". A % or _ inside the text still acts as a LIKE wildcard.
            Dim sql As String = "SELECT idObjetivo, idEmpresa, codigo, descripcionObjetivo, detalleObjetivo, idUsuario, idModelo FROM ObjetivoControl " & _
                                " WHERE idEmpresa = @idEmpresa AND descripcionObjetivo LIKE '%' + @descripcionObjetivo + '%' ORDER BY idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionObjetivo", descripcionObjetivo)
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarObjetivoControlPoridEmpresa(ByVal idEmpresa As Integer) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridEmpresa
            ' All the company's objectives, in id order.
            Dim sql As String = "SELECT idObjetivo, idEmpresa, codigo, descripcionObjetivo, detalleObjetivo, idUsuario, idModelo FROM ObjetivoControl " & _
                                " WHERE idEmpresa = @idEmpresa ORDER BY idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarObjetivoControlPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsObjetivoControl Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ConsultarObjetivoControlPoridEmpresaAndCodigo
            ' Exact match on code within one company.
            Dim sql As String = "SELECT idObjetivo, idEmpresa, codigo, descripcionObjetivo, detalleObjetivo, idUsuario, idModelo FROM ObjetivoControl " & _
                                " WHERE idEmpresa = @idEmpresa AND codigo = @codigo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idObjetivo of 0 (or null) inserts, any other updates. Returns
        ''' the objective's id, also written back into the row.
        ''' </summary>
        Public Function GuardarObjetivoControl(ByVal objetivo As DsObjetivoControl, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.GuardarObjetivoControl
            ' Only the first row is saved; an empty table makes this index fail before anything is
            ' written.
            Dim fila As DsObjetivoControl.TblObjetivoControlRow = objetivo.TblObjetivoControl(0)
            ' The six shared values are built once for both branches; @idObjetivo is appended only
            ' when updating.
            Dim params As New List(Of CmdParameter)
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@descripcionObjetivo", fila("descripcionObjetivo")))
            params.Add(New CmdParameter("@detalleObjetivo", fila("detalleObjetivo")))
            params.Add(New CmdParameter("@idUsuario", fila("idUsuario")))
            params.Add(New CmdParameter("@idModelo", fila("idModelo")))
            ' A null or non-positive id inserts; any positive id updates that row and overwrites
            ' every column, including idEmpresa and idUsuario.
            If Not fila.IsidObjetivoNull AndAlso fila.idObjetivo > 0 Then
                params.Add(New CmdParameter("@idObjetivo", fila.idObjetivo))
                db.ExecuteCommand("UPDATE ObjetivoControl SET idEmpresa = @idEmpresa, codigo = @codigo, descripcionObjetivo = @descripcionObjetivo, " & _
                                  " detalleObjetivo = @detalleObjetivo, idUsuario = @idUsuario, idModelo = @idModelo WHERE idObjetivo = @idObjetivo", CommandType.Text, params.ToArray())
                Return fila.idObjetivo
            Else
                ' SCOPE_IDENTITY in the same batch yields the new id, and CInt converts it from
                ' its numeric scalar. It is written back into the row so that saving the same
                ' dataset again updates the row.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO ObjetivoControl (idEmpresa, codigo, descripcionObjetivo, detalleObjetivo, idUsuario, idModelo) " & _
                                  " VALUES (@idEmpresa, @codigo, @descripcionObjetivo, @detalleObjetivo, @idUsuario, @idModelo); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                fila.idObjetivo = id
                Return id
            End If
        End Function

        ''' <summary>
        ''' Counts the EscenarioObjetivo rows that point to the objective. Finally closes the
        ''' database after the count is returned, or when the query throws.
        ''' </summary>
        Public Function ContarObjetivoControlEnEscenarioObjetivo(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ContarObjetivoControlEnEscenarioObjetivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EscenarioObjetivo WHERE idObjetivo = @idObjetivo", CommandType.Text, New CmdParameter("@idObjetivo", id)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Leaves the user who deletes the objective in its row, on its own connection.
        ''' </summary>
        Public Sub ActualizarUsuarioParaEliminacionDeObjetivo(ByVal id As Integer, ByVal idUsuario As Integer) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.ActualizarUsuarioParaEliminacionDeObjetivo
            ' Unlike EliminarObjetivoControl, this takes a database from the locator and closes it
            ' itself, instead of using one passed in by the caller.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idUsuario", idUsuario)
            params(1) = New CmdParameter("@idObjetivo", id)
            Try
                ' Only idUsuario changes; an id that matches no objective updates nothing and
                ' raises no error here.
                db.ExecuteCommand("UPDATE ObjetivoControl SET idUsuario = @idUsuario WHERE idObjetivo = @idObjetivo", CommandType.Text, params)
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Deletes on the caller's connection and leaves it open. No reference check is made here,
        ''' and ContarObjetivoControlEnEscenarioObjetivo gives that count separately.
        ''' </summary>
        Public Sub EliminarObjetivoControl(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoObjetivoControl.EliminarObjetivoControl
            db.ExecuteCommand("DELETE FROM ObjetivoControl WHERE idObjetivo = @idObjetivo", CommandType.Text, New CmdParameter("@idObjetivo", id))
        End Sub

    End Class
End Namespace
