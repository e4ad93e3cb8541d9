Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Risk scenarios of the company (Escenario), by scenario type; those of type 4 belong to one
    ''' study (idEstudio).
    ''' </summary>
    Public Class DaoEscenario
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario

        ''' <summary>
        ''' Shared SELECT that each query extends with its own WHERE clause. descripcionlista joins
        ''' the id and the description into one text: idEscenario 12 with description "Incendio"
        ''' gives "12 - Incendio".
        ''' </summary>
        Private Const SelectEscenario As String = "SELECT idEscenario, idEmpresa, codigo, descripcionEscenario, detalleEscenario, idTipoEscenario, idModelo, idEstudio, " & _
            " (CONVERT(VARCHAR, idEscenario) + ' - ' + descripcionEscenario) AS descripcionlista FROM Escenario "

        ''' <summary>
        ''' Opens a connection for this call alone and closes it in Finally, so a failing query
        ''' still releases it. The rows of the first result table are merged into a new DsEscenario.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim escenario As New DsEscenario
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            escenario.TblEscenario.Merge(ds.Tables(0))
            Return escenario
        End Function

        Private Function Contar(ByVal sql As String, ByVal idEscenario As Integer) As Integer
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return CInt(db.ExecuteScalar(sql, CommandType.Text, New CmdParameter("@idEscenario", idEscenario)))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Matches on the key alone, with no company or type check.
        ''' ConsultarEscenarioPoridEscenarioAndidEmpresaAndidTipoEscenario adds those conditions.
        ''' </summary>
        Public Function ConsultarEscenarioPoridEscenario(ByVal idEscenario As Integer) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridEscenario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            Return Consultar(SelectEscenario & " WHERE idEscenario = @idEscenario", params)
        End Function

        Public Function ConsultarEscenarioPoridTipoEscenarioAndidEmpresa(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridTipoEscenarioAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' idEstudio is not filtered, so scenarios of every study, and those with no study, are
            ' returned together.
            Return Consultar(SelectEscenario & " WHERE idTipoEscenario = @idTipoEscenario AND idEmpresa = @idEmpresa ORDER BY idEscenario", params)
        End Function

        ''' <summary>
        ''' The scenarios of the type that belong to the study.
        ''' </summary>
        Public Function ConsultarEscenarioPoridTipoEscenarioAndidEmpresaAndidEstudio(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridTipoEscenarioAndidEmpresaAndidEstudio
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idEstudio", idEstudio)
            ' All three values must match. A scenario whose idEstudio is NULL never matches,
            ' because comparing NULL with = is never true in SQL.
            Return Consultar(SelectEscenario & " WHERE idTipoEscenario = @idTipoEscenario AND idEmpresa = @idEmpresa AND idEstudio = @idEstudio ORDER BY idEscenario", params)
        End Function

        ''' <summary>
        ''' Empty when the scenario belongs to another company or is of another type.
        ''' </summary>
        Public Function ConsultarEscenarioPoridEscenarioAndidEmpresaAndidTipoEscenario(ByVal idEscenario As Integer, ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridEscenarioAndidEmpresaAndidTipoEscenario
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            ' All three conditions must hold, so the result is either empty or holds only the
            ' scenario's own row.
            Return Consultar(SelectEscenario & " WHERE idEscenario = @idEscenario AND idEmpresa = @idEmpresa AND idTipoEscenario = @idTipoEscenario", params)
        End Function

        ''' <summary>
        ''' The company's scenarios of the type whose description contains the text.
        ''' </summary>
        Public Function ConsultarEscenarioPoridEmpresaAnddescripcionEscenarioAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal descripcionEscenario As String, ByVal idTipoEscenario As Integer) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridEmpresaAnddescripcionEscenarioAndidTipoEscenario
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@descripcionEscenario", descripcionEscenario)
            params(2) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            ' Substring search: the text may appear anywhere in descripcionEscenario. An empty
            ' text gives '%%' and matches every non-null description. Any % or _ typed in the text
            ' acts as a wildcard rather than a literal character.
            Return Consultar(SelectEscenario & " WHERE idEmpresa = @idEmpresa AND descripcionEscenario LIKE '%' + @descripcionEscenario + '%' " & _
                             " AND idTipoEscenario = @idTipoEscenario ORDER BY idEscenario", params)
        End Function

        Public Function ConsultarEscenarioPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsEscenario Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ConsultarEscenarioPoridEmpresaAndCodigo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@codigo", codigo)
            ' Exact equality on codigo within one company, with no ordering. Any returned row
            ' means that company already uses the code.
            Return Consultar(SelectEscenario & " WHERE idEmpresa = @idEmpresa AND codigo = @codigo", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idEscenario of 0 (or null) inserts, any other updates. Returns
        ''' the scenario's id, also written back into the row.
        ''' </summary>
        Public Function GuardarEscenario(ByVal escenario As DsEscenario, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.GuardarEscenario
            ' Reads row 0 only, and any other rows are ignored. An empty table makes this indexer
            ' throw before any SQL runs.
            Dim fila As DsEscenario.TblEscenarioRow = escenario.TblEscenario(0)
            Dim params As New List(Of CmdParameter)
            ' The untyped indexer lets null columns, such as a missing idModelo or idEstudio,
            ' reach the database as DBNull.Value instead of throwing.
            params.Add(New CmdParameter("@idEmpresa", fila("idEmpresa")))
            params.Add(New CmdParameter("@codigo", fila("codigo")))
            params.Add(New CmdParameter("@descripcionEscenario", fila("descripcionEscenario")))
            params.Add(New CmdParameter("@detalleEscenario", fila("detalleEscenario")))
            params.Add(New CmdParameter("@idTipoEscenario", fila("idTipoEscenario")))
            params.Add(New CmdParameter("@idModelo", fila("idModelo")))
            params.Add(New CmdParameter("@idEstudio", fila("idEstudio")))
            ' Insert-or-update test. A null, 0 or negative id all take the insert branch, while a
            ' positive id such as 7 updates row 7.
            If Not fila.IsidEscenarioNull AndAlso fila.idEscenario > 0 Then
                params.Add(New CmdParameter("@idEscenario", fila.idEscenario))
                db.ExecuteCommand("UPDATE Escenario SET idEmpresa = @idEmpresa, codigo = @codigo, descripcionEscenario = @descripcionEscenario, " & _
                                  " detalleEscenario = @detalleEscenario, idTipoEscenario = @idTipoEscenario, idModelo = @idModelo, idEstudio = @idEstudio " & _
                                  " WHERE idEscenario = @idEscenario", CommandType.Text, params.ToArray())
                ' Returns the row's own id even when the UPDATE matched no row in Escenario.
                Return fila.idEscenario
            Else
                ' SCOPE_IDENTITY returns the identity created by this INSERT in the same scope, so
                ' rows inserted by triggers do not affect it. It comes back as a decimal, which
                ' CInt converts.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO Escenario (idEmpresa, codigo, descripcionEscenario, detalleEscenario, idTipoEscenario, idModelo, idEstudio) " & _
                                  " VALUES (@idEmpresa, @codigo, @descripcionEscenario, @detalleEscenario, @idTipoEscenario, @idModelo, @idEstudio); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' Writing the new id back into the row means a second GuardarEscenario call with
                ' the same DataSet updates that scenario instead of inserting it again.
                fila.idEscenario = id
                Return id
            End If
        End Function

        Public Function ContarEscenarioEnEstudioEscenario(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ContarEscenarioEnEstudioEscenario
            ' Counts the EstudioEscenario rows that reference the scenario. The count runs on its
            ' own connection, separate from the one later passed to EliminarEscenario.
            Return Contar("SELECT COUNT(*) FROM EstudioEscenario WHERE idEscenario = @idEscenario", id)
        End Function

        Public Function ContarEscenarioEnEscenarioObjetivo(ByVal id As Integer) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.ContarEscenarioEnEscenarioObjetivo
            ' The same reference count, taken against EscenarioObjetivo.
            Return Contar("SELECT COUNT(*) FROM EscenarioObjetivo WHERE idEscenario = @idEscenario", id)
        End Function

        Public Sub EliminarEscenario(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenario.EliminarEscenario
            ' Deletes by key on the caller's connection without consulting either count. An id
            ' that does not exist deletes nothing.
            db.ExecuteCommand("DELETE FROM Escenario WHERE idEscenario = @idEscenario", CommandType.Text, New CmdParameter("@idEscenario", id))
        End Sub

    End Class
End Namespace
