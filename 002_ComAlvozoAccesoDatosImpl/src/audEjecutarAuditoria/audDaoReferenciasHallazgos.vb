' Reads and maintains the references, each a medio and a referencia text, attached to audit
' findings in ReferenciasHallazgosAuditoria. Lookups return DataSets either by study and stage,
' through a join with HallazgosAuditoria, or by finding with an optional reference id. Empty
' optional filters are sent as NULL, so isnull keeps the column's own value. Insert, update and
' delete each get their own IDataBase service, return ExecuteNonQuery's result or -1 on an
' exception, and close the service in Finally.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria

    Public Class audDaoReferenciasHallazgos

        ''' <summary>
        ''' Joins each reference to its finding so that references can be selected by the finding's
        ''' study and stage; SELECT * returns the columns of both tables.
        ''' </summary>
        Public Function ConsultarReferenciasHallazgosporEstudioyEtapa(idEtapa As Integer, idEstudio As Integer, Optional medio As String = "") As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = "  SELECT *" +
                  "  FROM ReferenciasHallazgosAuditoria R " +
                  " INNER JOIN HallazgosAuditoria H on R.idHallazgo=H.idHallazgo " +
                  " WHERE  idEstudio=@idEstudio " +
                  " AND idMenu = @idEtapa " +
                  " AND medio= isnull(@medio,medio) "

            ds = New DataSet

            ReDim arParams(2)

            'Declaracion de parametros
            arParams(0) = New CmdParameter("@idEstudio", idEstudio)
            arParams(1) = New CmdParameter("@idEtapa", idEtapa)
            ' The medio filter is dropped only when @medio reaches SQL as NULL. As in the other
            ' lookups, an empty string is sent as NULL.
            If medio = "" Then
                arParams(2) = New CmdParameter("@medio", System.DBNull.Value)
            Else
                arParams(2) = New CmdParameter("@medio", medio)
            End If

            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds
        End Function

        ''' <summary>
        ''' Returns the references of one finding. An empty idReferencia becomes NULL, which makes
        ''' isnull compare the column with itself, so all of the finding's references come back.
        ''' </summary>
        Public Function ConsultarReferenciasHallazgos(idHallazgo As Integer, Optional idReferencia As String = "") As DataSet

            Dim dbManager As IDataBase
            Dim ds As DataSet
            Dim arParams() As CmdParameter

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " SELECT idHallazgo, idReferencia, Medio, referencia" +
                  " FROM ReferenciasHallazgosAuditoria " + _
                  " WHERE " + _
                  " idReferencia= isnull(@idReferencia, idReferencia) and " +
                  "  idHallazgo = @idHallazgo "

            ds = New DataSet

            ReDim arParams(1)

            'Declaracion de parametros
            If idReferencia = "" Then
                arParams(0) = New CmdParameter("@idReferencia", System.DBNull.Value)
            Else
                arParams(0) = New CmdParameter("@idReferencia", idReferencia)
            End If

            arParams(1) = New CmdParameter("@idHallazgo", idHallazgo)

            dbManager.ExecuteQuery(ds, sql, CommandType.Text, arParams)

            Return ds
        End Function

        ''' <summary>
        ''' Always inserts a new row with no existence check, so saving the same medio and
        ''' referencia twice for one finding stores two rows. The reference id is not supplied here
        ''' and comes from the table.
        ''' </summary>
        Public Function GuardarReFerenciaHallazgoAuditoria(idHallazgo As Integer, medio As String, Referencia As String) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " INSERT INTO ReferenciasHallazgosAuditoria " + _
                  " (idHallazgo, Medio, referencia) " + _
                  " VALUES " + _
                  " (@idHallazgo, @medio, @referencia) "


            Try
                Dim arParams(2) As CmdParameter

                'Declaracion de parametros
                arParams(0) = New CmdParameter("@medio ", medio)
                arParams(1) = New CmdParameter("@idHallazgo", idHallazgo)
                arParams(2) = New CmdParameter("@referencia", Referencia)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

        ''' <summary>
        ''' Overwrites medio and referencia of the reference with this id and leaves the finding it
        ''' belongs to unchanged. An id with no row simply updates nothing.
        ''' </summary>
        Public Function ActualizarReFerenciaHallazgoAuditoria(idReferencia As Integer, medio As String, referencia As String) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " UPDATE ReferenciasHallazgosAuditoria " + _
                  " SET Medio = @medio , " + _
                  "  referencia = @referencia " + _
                  " WHERE idReferencia=@idreferencia "


            Try
                Dim arParams(2) As CmdParameter

                'Declaracion de parametros
                arParams(0) = New CmdParameter("@idReferencia ", idReferencia)
                arParams(1) = New CmdParameter("@medio ", medio)
                arParams(2) = New CmdParameter("@referencia ", referencia)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function
        ''' <summary>
        ''' Deletes the reference with this id and returns ExecuteNonQuery's value, or -1 if the
        ''' delete throws.
        ''' </summary>
        Public Function eliminarReFerenciaHallazgoAuditoria(idReferencia As Integer) As Integer

            Dim dbManager As IDataBase
            Dim execResult As Integer

            dbManager = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim sql As String
            sql = " DELETE FROM ReferenciasHallazgosAuditoria " + _
                  " WHERE idReferencia=@idreferencia "


            Try
                Dim arParams(0) As CmdParameter

                'Declaracion de parametros
                arParams(0) = New CmdParameter("@idReferencia ", idReferencia)

                execResult = dbManager.ExecuteNonQuery(sql, CommandType.Text, arParams)
                Return execResult

            Catch ex As Exception
                Return -1
            Finally
                dbManager.Close()
            End Try
        End Function

    End Class

End Namespace
