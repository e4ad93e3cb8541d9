Namespace ConfiguracionElementoSGR

    ''' <summary>
    ''' Control objectives related to the scenarios of the company (EscenarioObjetivo).
    ''' </summary>
    Public Class DaoEscenarioObjetivo
        Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo

        ''' <summary>
        ''' The relations of the company's scenarios of one scenario type.
        ''' </summary>
        Public Function ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenarioObjetivo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario
            ' Follows the same pattern as Consultar below, written inline: the connection is its
            ' own and is closed in Finally, even when the query fails.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The inner joins return a relation only when both its scenario row and its objective
            ' row exist. Company and type are taken from the scenario, and rows are grouped by
            ' scenario, then objective.
            Dim sql As String = "SELECT eo.idEscenarioObjetivo, eo.idEscenario, eo.idObjetivo, e.descripcionEscenario, oc.descripcionObjetivo " & _
                                " FROM EscenarioObjetivo eo INNER JOIN Escenario e ON e.idEscenario = eo.idEscenario " & _
                                " INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo " & _
                                " WHERE e.idEmpresa = @idEmpresa AND e.idTipoEscenario = @idTipoEscenario " & _
                                " ORDER BY eo.idEscenario, eo.idObjetivo"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            Dim escenarioObjetivo As New DsEscenarioObjetivo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            escenarioObjetivo.TblEscenarioObjetivo.Merge(ds.Tables(0))
            Return escenarioObjetivo
        End Function

        ''' <summary>
        ''' Helper for the two lookups below. It opens its own connection, closes it in Finally even
        ''' on failure, and merges the first result table into a new DsEscenarioObjetivo.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEscenarioObjetivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim escenarioObjetivo As New DsEscenarioObjetivo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            escenarioObjetivo.TblEscenarioObjetivo.Merge(ds.Tables(0))
            Return escenarioObjetivo
        End Function

        Public Function ConsultarEscenarioObjetivoPoridEscenario(ByVal idEscenario As Integer) As DsEscenarioObjetivo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.ConsultarEscenarioObjetivoPoridEscenario
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            ' This query does not select descripcionEscenario, so that column stays empty in the
            ' rows it returns. Results are ordered by objective.
            Return Consultar("SELECT eo.idEscenarioObjetivo, eo.idEscenario, eo.idObjetivo, oc.descripcionObjetivo FROM EscenarioObjetivo eo INNER JOIN ObjetivoControl oc ON oc.idObjetivo = eo.idObjetivo WHERE eo.idEscenario = @idEscenario ORDER BY eo.idObjetivo", params)
        End Function

        Public Function ConsultarEscenarioObjetivoPoridEscenarioAndidObjetivo(ByVal idEscenario As Integer, ByVal idObjetivo As Integer) As DsEscenarioObjetivo Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.ConsultarEscenarioObjetivoPoridEscenarioAndidObjetivo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEscenario", idEscenario)
            params(1) = New CmdParameter("@idObjetivo", idObjetivo)
            ' There is no join, so the rows carry ids only. An empty result means the scenario and
            ' the objective are not related yet.
            Return Consultar("SELECT idEscenarioObjetivo, idEscenario, idObjetivo FROM EscenarioObjetivo WHERE idEscenario = @idEscenario AND idObjetivo = @idObjetivo", params)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idEscenarioObjetivo of 0 (or null) inserts, any other updates.
        ''' Returns the relation id, also written back into the row.
        ''' </summary>
        Public Function GuardarEscenarioObjetivo(ByVal escenarioObjetivo As DsEscenarioObjetivo, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.GuardarEscenarioObjetivo
            ' Reads row 0 only. An empty table throws here, before any SQL runs.
            Dim fila As DsEscenarioObjetivo.TblEscenarioObjetivoRow = escenarioObjetivo.TblEscenarioObjetivo(0)
            Dim params As New List(Of CmdParameter)
            ' Both ids are read through typed properties, which throw when the column is DBNull,
            ' so idEscenario and idObjetivo must be set before saving.
            params.Add(New CmdParameter("@idEscenario", fila.idEscenario))
            params.Add(New CmdParameter("@idObjetivo", fila.idObjetivo))
            ' A null, 0 or negative id inserts a new relation. A positive id updates that
            ' relation, which can point it at a different scenario or objective.
            If Not fila.IsidEscenarioObjetivoNull AndAlso fila.idEscenarioObjetivo > 0 Then
                params.Add(New CmdParameter("@idEscenarioObjetivo", fila.idEscenarioObjetivo))
                db.ExecuteCommand("UPDATE EscenarioObjetivo SET idEscenario = @idEscenario, idObjetivo = @idObjetivo WHERE idEscenarioObjetivo = @idEscenarioObjetivo", CommandType.Text, params.ToArray())
                Return fila.idEscenarioObjetivo
            Else
                ' SCOPE_IDENTITY yields the identity of this INSERT as a decimal, and CInt
                ' converts it for the return value.
                Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO EscenarioObjetivo (idEscenario, idObjetivo) VALUES (@idEscenario, @idObjetivo); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params.ToArray()))
                ' The id is written back into the row so that saving the same DataSet again
                ' updates the relation rather than inserting a duplicate.
                fila.idEscenarioObjetivo = id
                Return id
            End If
        End Function

        Public Sub EliminarEscenarioObjetivo(ByVal id As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoEscenarioObjetivo.EliminarEscenarioObjetivo
            ' Removes only the relation row, matched by its own key, on the caller's connection.
            ' The scenario and objective rows are left untouched.
            db.ExecuteCommand("DELETE FROM EscenarioObjetivo WHERE idEscenarioObjetivo = @idEscenarioObjetivo", CommandType.Text, New CmdParameter("@idEscenarioObjetivo", id))
        End Sub

    End Class
End Namespace
