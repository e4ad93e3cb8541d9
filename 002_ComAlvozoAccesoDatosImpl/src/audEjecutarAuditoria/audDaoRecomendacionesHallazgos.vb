' Reads and maintains the recommendations attached to audit findings in
' RecomendacionesHallazgosAuditoria, each joined to its priority description in
' PrioridadRecomendacionesHallazgos. Three queries return DataSets: by finding with an optional
' recommendation id, the same with a follow-up flag computed from PlanResponsablesSeguimiento, and
' by recommendation id alone. A save method inserts or updates by recommendation id, and a delete
' removes one row. Each method fetches its own IDataBase service from LocalizadorAccesoDatos and
' runs parameterized text SQL.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
    Public Class audDaoRecomendacionesHallazgos

        ''' <summary>
        ''' Returns the recommendations of a finding with their priority description and a
        ''' Respondido flag, optionally limited to one recommendation id.
        ''' </summary>
        Public Function ConsultarrecomendacionesHallazgosConEstadoSeguimiento(idHallazgo As String, Optional idRecomendacion As String = "") As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            ' Plan rows are left-joined keeping only responsibility types RI and AA, and COUNT
            ' skips the NULLs that a recommendation without plan rows produces. Exactly two such
            ' rows give the string 'True'. Example: one RI and one AA row count 2, giving 'True';
            ' only an RI row counts 1, giving 'False'; no plan rows count 0, giving 'False'. The
            ' GROUP BY folds the joined plan rows back into one row per recommendation.
            sql = "  SELECT DISTINCT R.idRecomendacion, R.idHallazgo, R.descripcion, detalle, idPrioridad  " + _
                  " ,PR.descripcion as descripcionprioridad, " + _
                  " CASE WHEN COUNT( P.TipoResponsabilidad) = 2 THEN 'True' ELSE 'False' END AS Respondido " + _
                  " FROM RecomendacionesHallazgosAuditoria R " + _
                  " INNER JOIN PrioridadRecomendacionesHallazgos  PR " + _
                  "        ON R.idPrioridad= PR.idPrioridadRecomendacion  " + _
                  " LEFT JOIN PlanResponsablesSeguimiento P ON P.idRecomendacion = R.idRecomendacion " + _
                  "       AND (P.TipoResponsabilidad='RI' OR P.TipoResponsabilidad='AA') " + _
                  " WHERE  R.idHallazgo=@idHallazgo and " + _
                  " R.idRecomendacion = isnull(@idrecomendacion, R.idRecomendacion) " + _
                  " GROUP BY  R.idRecomendacion, R.idHallazgo, R.descripcion, detalle, idPrioridad   " + _
                  " ,PR.descripcion "

            ds = New DataSet

            ReDim arParams(1)

            'Declaracion de parametros
            arParams(0) = New CmdParameter("@idHallazgo", idHallazgo)
            ' An empty idRecomendacion is bound as NULL, so isnull falls back to the row's own
            ' column and every recommendation of the finding is returned. Any other value narrows
            ' the result to that one id.
            If idRecomendacion = "" Then
                arParams(1) = New CmdParameter("@idRecomendacion", System.DBNull.Value)
            Else
                arParams(1) = New CmdParameter("@idRecomendacion", idRecomendacion)
            End If

            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds

        End Function

        ''' <summary>
        ''' Same lookup without the follow-up flag: the recommendations of a finding with their
        ''' priority description, optionally one id only.
        ''' </summary>
        Public Function ConsultarrecomendacionesHallazgos(idHallazgo As String, Optional idRecomendacion As String = "") As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " SELECT idRecomendacion, RecomendacionesHallazgosAuditoria.idHallazgo, RecomendacionesHallazgosAuditoria.descripcion, detalle, idPrioridad " + _
                  " ,PrioridadRecomendacionesHallazgos.descripcion as descripcionprioridad  " + _
                  " FROM RecomendacionesHallazgosAuditoria " + _
                  " INNER JOIN PrioridadRecomendacionesHallazgos  " + _
                  " ON RecomendacionesHallazgosAuditoria.idPrioridad= PrioridadRecomendacionesHallazgos.idPrioridadRecomendacion " + _
                  " WHERE " + _
                  " idHallazgo=@idHallazgo and " + _
                  " idRecomendacion = isnull(@idrecomendacion, idRecomendacion) "

            ds = New DataSet

            ReDim arParams(1)

            'Declaracion de parametros
            arParams(0) = New CmdParameter("@idHallazgo", idHallazgo)
            If idRecomendacion = "" Then
                arParams(1) = New CmdParameter("@idRecomendacion", System.DBNull.Value)
            Else
                arParams(1) = New CmdParameter("@idRecomendacion", idRecomendacion)
            End If
            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds

        End Function

        ''' <summary>
        ''' idRecomendacion is bound as given, with no empty-to-NULL mapping, and there is no
        ''' finding filter, so the result is the recommendation with that id whatever finding it
        ''' belongs to.
        ''' </summary>
        Public Function ConsultarrecomendacionporidRecomendacion(idRecomendacion As String) As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " SELECT idRecomendacion, RecomendacionesHallazgosAuditoria.idHallazgo, RecomendacionesHallazgosAuditoria.descripcion, detalle, idPrioridad " + _
                  " ,PrioridadRecomendacionesHallazgos.descripcion as descripcionprioridad  " + _
                  " FROM RecomendacionesHallazgosAuditoria " + _
                  " INNER JOIN PrioridadRecomendacionesHallazgos  " + _
                  " ON RecomendacionesHallazgosAuditoria.idPrioridad= PrioridadRecomendacionesHallazgos.idPrioridadRecomendacion " + _
                  " WHERE " + _
                  " idRecomendacion = isnull(@idrecomendacion, idRecomendacion) "

            ds = New DataSet

            ReDim arParams(0)

            'Declaracion de parametros

            arParams(0) = New CmdParameter("@idRecomendacion", idRecomendacion)

            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds

        End Function

        ''' <summary>
        ''' Upsert keyed on idRecomendacion. When no row has that id, a new row is inserted, and the
        ''' INSERT leaves idRecomendacion out, so its value comes from the table itself. Otherwise
        ''' that row's text, priority, user and company are overwritten. idHallazgo is written only
        ''' on insert, so an update never moves a recommendation to another finding. Returns
        ''' ExecuteNonQuery's result, or -1 if execution throws.
        ''' </summary>
        Public Function GuardarRecomendacionHallazgoAuditoria(idRecomendacion As Integer, idHallazgo As Integer, descripcion As String, detalle As String, idPrioridad As Integer, idUsuario As Integer, idEmpresa As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " IF NOT EXISTS ( " + _
                  " SELECT TOP 1 1 " + _
                  " FROM RecomendacionesHallazgosAuditoria " + _
                  " WHERE idRecomendacion = @idRecomendacion " + _
                  " ) " + _
                  " INSERT INTO RecomendacionesHallazgosAuditoria " + _
                        " (idHallazgo, descripcion, detalle, idPrioridad,idUsuario,idEmpresa) " + _
                        " VALUES (@idHallazgo, @descripcion, @detalle, @idPrioridad,@idUsuario,@idEmpresa) " + _
                  " ELSE " + _
                        " UPDATE RecomendacionesHallazgosAuditoria " + _
                        " SET descripcion= @descripcion, " + _
                        " detalle= @detalle, idUsuario=@idUsuario, idEmpresa=@idEmpresa, " + _
                        " idPrioridad=@idPrioridad " + _
                        " WHERE idRecomendacion = @idRecomendacion "

            Try
                Dim arParams(6) As CmdParameter

                'Declaracion de parametros
                arParams(0) = New CmdParameter("@idRecomendacion", idRecomendacion)
                arParams(1) = New CmdParameter("@idHallazgo", idHallazgo)
                arParams(2) = New CmdParameter("@descripcion", descripcion)
                arParams(3) = New CmdParameter("@detalle", detalle)
                arParams(4) = New CmdParameter("@idPrioridad", idPrioridad)
                arParams(5) = New CmdParameter("@idUsuario", idUsuario)
                arParams(6) = New CmdParameter("@idEmpresa", idEmpresa)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

        ''' <summary>
        ''' Deletes one recommendation by id. There is no Try here, so a database error reaches the
        ''' caller instead of becoming -1.
        ''' </summary>
        Public Sub EliminarRecomendacion(id As Integer)

            Dim dbManager As IDataBase
            Dim sql As String
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            sql = "DELETE FROM RecomendacionesHallazgosAuditoria WHERE idRecomendacion = @idRecomendacion"

            ReDim arParams(0)
            arParams(0) = New CmdParameter("@idRecomendacion", id)

            dbManager.ExecuteCommand(sql, CommandType.Text, arParams)

        End Sub

    End Class

End Namespace
