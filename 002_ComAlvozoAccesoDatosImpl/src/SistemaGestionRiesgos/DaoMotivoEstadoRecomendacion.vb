' Reads and writes rows of the MotivoEstadoRecomendacion table through parameterized SQL run by an
' IDataBase. Saving and deleting use the IDataBase passed in by the caller. Marking a reason as
' selected and both queries get their own IDataBase from LocalizadorAccesoDatos. Saving works only
' on the first row of the typed table and picks insert or update from that row's key. An insert
' writes the generated key back into the same row, so saving that dataset again takes the update
' path.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos

    Public Class DaoMotivoEstadoRecomendacion
        Implements IDaoMotivoEstadoRecomendacion

        '*****************************************************************************
        '  Método: GuardarSeleccionMotivoEstadoRecomendacion
        '  Descripcion: Actualiza el estado de selección de un motivo
        '****************************************************************************/
        Public Sub GuardarSeleccionMotivoEstadoRecomendacion(ByVal fila As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion.TbMotivoEstadoRecomendacionRow) Implements IDaoMotivoEstadoRecomendacion.GuardarSeleccionMotivoEstadoRecomendacion
            ' The connection comes from the locator, not from the caller, so this update runs
            ' apart from any IDataBase the caller may be using in GuardarMotivoEstadoRecomendacion
            ' or EliminarMotivoEstadoRecomendacion.
            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Only the row's key is used, and seleccionado is forced to 1 whatever value the row
            ' holds; this method never sets it back to 0. An id that matches no record changes
            ' nothing.
            Dim strSql As String = "UPDATE MotivoEstadoRecomendacion SET " + _
                                   "seleccionado = 1 " + _
                                   "WHERE idMotivoEstadoRecomendacion = @idMotivoEstadoRecomendacion"

            Dim idMotivo = New CmdParameter("@idMotivoEstadoRecomendacion", fila.idMotivoEstadoRecomendacion)

            db.ExecuteCommand(strSql, CommandType.Text, idMotivo)
        End Sub

        '*****************************************************************************
        '  Método: GuardarMotivoEstadoRecomendacion
        '  Descripcion: Guarda un motivo de estado de la recomendación
        '****************************************************************************/
        Public Function GuardarMotivoEstadoRecomendacion(ByVal motivoEstadoRecomendacion As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion, ByVal db As AccesoDatos.IDataBase) As Integer Implements IDaoMotivoEstadoRecomendacion.GuardarMotivoEstadoRecomendacion
            ' Row 0 decides the path, and the table must have at least one row or the index access
            ' fails. A null key or a key of 0 or less inserts, and a positive key updates. For
            ' example, a key of 0 inserts and a key of 17 updates record 17. Any rows after the
            ' first are ignored.
            If (Not motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).IsidMotivoEstadoRecomendacionNull) Then
                'Actualizamos o insertamos el registro según corresponda
                If (motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idMotivoEstadoRecomendacion > 0) Then
                    Return ActualizarMotivoEstadoRecomendacion(motivoEstadoRecomendacion, db)
                Else
                    'Se inserta un nuevo registro
                    Return InsertarMotivoEstadoRecomendacion(motivoEstadoRecomendacion, db)
                End If
            Else
                Return InsertarMotivoEstadoRecomendacion(motivoEstadoRecomendacion, db)
            End If
        End Function

        '***************************************************************************************
        '  Metodo Privado: InsertarMotivoEstadoRecomendacion
        '  Descripcion: Inserta un nuevo motivo de estado de la recomendación
        '***************************************************************************************/
        Private Function InsertarMotivoEstadoRecomendacion(ByVal motivoEstadoRecomendacion As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion, ByVal db As AccesoDatos.IDataBase) As Integer
            ' The key column is left out of the column list so the database assigns it.
            ' SCOPE_IDENTITY in the same batch returns the key created by this INSERT, and
            ' ExecuteScalar reads that single value.
            Dim strSql As String = "INSERT INTO MotivoEstadoRecomendacion (" + _
                                   "	motivo," + _
                                   "	idAccionTratamiento," + _
                                   "	seleccionado" + _
                                   ") " + _
                                   "VALUES(" + _
                                   "	@motivo," + _
                                   "	@idAccionTratamiento," + _
                                   "	@seleccionado" + _
                                   "); " + _
                                   "SELECT SCOPE_IDENTITY(); "
            Dim id As Integer

            ' All three values come from row 0 only, matching the row that
            ' GuardarMotivoEstadoRecomendacion checked.
            Dim pmotivo = New CmdParameter("@motivo", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).motivo)
            Dim pidAccionTratamiento = New CmdParameter("@idAccionTratamiento", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idAccionTratamiento)
            Dim pseleccionado = New CmdParameter("@seleccionado", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).seleccionado)


            ' SCOPE_IDENTITY yields a numeric value, so CInt turns it into the Integer the method
            ' returns.
            id = CInt(db.ExecuteScalar(strSql, CommandType.Text, pmotivo, pidAccionTratamiento, pseleccionado))

            'Actualizar id en el DataSet
            motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idMotivoEstadoRecomendacion = id

            ' The returned key is the same one just stored in row 0, so callers can use either.
            Return id
        End Function

        '***************************************************************************************
        '  Metodo Privado: ActualizarMotivoEstadoRecomendacion
        '  Descripcion: Actualiza un motivo del estado de la recomendación
        '***************************************************************************************/
        Private Function ActualizarMotivoEstadoRecomendacion(ByVal motivoEstadoRecomendacion As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion, ByVal db As AccesoDatos.IDataBase) As Integer
            ' Every data column is overwritten from row 0, matched by its existing key, and the
            ' key itself is never changed.
            Dim strSql As String = "UPDATE MotivoEstadoRecomendacion SET " + _
                                   "motivo = @motivo, " + _
                                   "idAccionTratamiento = @idAccionTratamiento, " + _
                                   "seleccionado = @seleccionado " + _
                                   "WHERE idMotivoEstadoRecomendacion = @idMotivoEstadoRecomendacion"

            ' The key is already known to be positive here, because
            ' GuardarMotivoEstadoRecomendacion only routes positive keys to this method.
            Dim pidMotivoEstadoRecomendacion = New CmdParameter("@idMotivoEstadoRecomendacion", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idMotivoEstadoRecomendacion)
            Dim pmotivo = New CmdParameter("@motivo", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).motivo)
            Dim pidAccionTratamiento = New CmdParameter("@idAccionTratamiento", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idAccionTratamiento)
            Dim pseleccionado = New CmdParameter("@seleccionado", motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).seleccionado)

            db.ExecuteCommand(strSql, CommandType.Text, pidMotivoEstadoRecomendacion, pmotivo, pidAccionTratamiento, pseleccionado)

            ' The result is the row's existing key, not a count of affected records. If no record
            ' matched, the statement changes nothing but the same key is still returned.
            Return motivoEstadoRecomendacion.TbMotivoEstadoRecomendacion(0).idMotivoEstadoRecomendacion
        End Function


        '*****************************************************************************
        '  Método: ConsultarMotivoEstadoRecomendacionPoridMotivoEstadoRecomendacion
        '  Descripcion: Obtiene una motivo del estado de la recomendación por idMotivoEstadoRecomendacion
        '****************************************************************************/
        Public Function ConsultarMotivoEstadoRecomendacionPoridMotivoEstadoRecomendacion(ByVal idMotivoEstadoRecomendacion As Integer) As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion Implements IDaoMotivoEstadoRecomendacion.ConsultarMotivoEstadoRecomendacionPoridMotivoEstadoRecomendacion
            ' Each query gets its own connection from the locator, so reads do not take part in
            ' the caller's IDataBase.
            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' The key is unique enough to filter on, so at most the matching record is expected.
            ' If the key is missing, the result is empty.
            Dim strSql As String = "SELECT * FROM MotivoEstadoRecomendacion " + _
                                   "WHERE idMotivoEstadoRecomendacion = @idMotivoEstadoRecomendacion "

            Dim r As New DsMotivoEstadoRecomendacion

            Dim dsConsulta As New DataSet    ' DataSet en el que se recibe la respuesta

            Dim pmotivoEstadoRecomendacion = New CmdParameter("@idMotivoEstadoRecomendacion", idMotivoEstadoRecomendacion)

            ' The untyped DataSet receives the raw result, and Tables(0) is the single result set
            ' of the SELECT.
            db.ExecuteQuery(dsConsulta, strSql, CommandType.Text, pmotivoEstadoRecomendacion)

            ' Merge copies the result rows into the typed table by column name. When nothing
            ' matches, the caller gets an empty typed table rather than Nothing, so callers should
            ' check the row count before reading row 0.
            r.TbMotivoEstadoRecomendacion.Merge(dsConsulta.Tables(0))

            Return r
        End Function

        '*****************************************************************************
        '  Método: ConsultarMotivoEstadoRecomendacionPormotivoAndidAccionTratamiento
        '  Descripcion: Obtiene una motivo del estado de la recomendación por motivo, idAccionTratamiento
        '****************************************************************************/
        Public Function ConsultarMotivoEstadoRecomendacionPormotivoAndidAccionTratamiento(ByVal motivo As String, ByVal idAccionTratamiento As Integer) As Com.Alvozo.LogicaNegocio.DsMotivoEstadoRecomendacion Implements IDaoMotivoEstadoRecomendacion.ConsultarMotivoEstadoRecomendacionPormotivoAndidAccionTratamiento
            Dim db As AccesoDatos.IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' Both conditions must hold. The text comparison on motivo follows the database
            ' collation, and every matching record is merged, so the result may hold more than one
            ' row.
            Dim strSql As String = "SELECT * FROM MotivoEstadoRecomendacion " + _
                                   "WHERE motivo = @motivo " + _
                                   " AND idAccionTratamiento = @idAccionTratamiento "

            Dim r As New DsMotivoEstadoRecomendacion

            Dim dsConsulta As New DataSet    ' DataSet en el que se recibe la respuesta

            Dim pmotivo = New CmdParameter("@motivo", motivo)
            Dim pidAccionTratamiento = New CmdParameter("@idAccionTratamiento", idAccionTratamiento)

            db.ExecuteQuery(dsConsulta, strSql, CommandType.Text, pmotivo, pidAccionTratamiento)

            ' As in the lookup by key, an empty result still returns a usable
            ' DsMotivoEstadoRecomendacion with zero rows.
            r.TbMotivoEstadoRecomendacion.Merge(dsConsulta.Tables(0))

            Return r
        End Function


        '***************************************************************************************
        '  Método: EliminarMotivoEstadoRecomendacion
        '  Descripcion: Elimina una motivo del estado de la recomendación
        '***************************************************************************************/
        Public Sub EliminarMotivoEstadoRecomendacion(ByVal id As Integer, ByVal db As AccesoDatos.IDataBase) Implements AccesoDatos.SistemaGestionRiesgos.IDaoMotivoEstadoRecomendacion.EliminarMotivoEstadoRecomendacion
            ' This runs on the caller's IDataBase, like saving. A key that does not exist deletes
            ' nothing and raises no error from the statement.
            Dim strSql As String = "DELETE FROM MotivoEstadoRecomendacion WHERE idMotivoEstadoRecomendacion = @idMotivoEstadoRecomendacion"
            Dim pid = New CmdParameter("@idMotivoEstadoRecomendacion", id)

            db.ExecuteCommand(strSql, CommandType.Text, pid)
        End Sub

    End Class
End Namespace
