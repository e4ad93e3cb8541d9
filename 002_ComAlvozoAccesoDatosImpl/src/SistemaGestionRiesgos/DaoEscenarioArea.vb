Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the scenarios and the areas of a study (EscenarioArea).
    ''' </summary>
    Public Class DaoEscenarioArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea

        ''' <summary>
        ''' Every read goes through here. It opens its own connection from the locator, closes it in
        ''' Finally whether or not the query fails, and copies the first result table into a new
        ''' DsEscenarioArea.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEscenarioArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim relacion As New DsEscenarioArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            relacion.TblEscenarioArea.Merge(ds.Tables(0))
            Return relacion
        End Function

        ''' <summary>
        ''' Builds the two parameters used by both reads and by the insert, so their names have to
        ''' match the placeholders in each SQL text.
        ''' </summary>
        Private Function Parametros(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As CmdParameter()
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            params(1) = New CmdParameter("@idEstudioArea", idEstudioArea)
            Return params
        End Function

        ''' <summary>
        ''' The threats selected in the study that are related both to the scenario and to the area.
        ''' </summary>
        Public Function ConsultarAmenazasEnEscenarioAndDependencia(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea.ConsultarAmenazasEnEscenarioAndDependencia
            ' ea.seleccion = 1 sits in the join condition, so unselected threats never join. A
            ' threat reaches the area through EstudioAmenazaArea and the scenario through
            ' EstudioAmenazaEscenario on the same idEstudioAmenaza. DISTINCT folds the repeated
            ' rows that several such links would produce into one per threat.
            Dim sql As String = "SELECT DISTINCT eae.idEstudioEscenario, eaa.idEstudioArea, a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND eaa.idEstudioArea = @idEstudioArea ORDER BY a.idAmenaza"
            Return Consultar(sql, Parametros(idEstudioEscenario, idEstudioArea))
        End Function

        ''' <summary>
        ''' The stored relation, with its ocurrencia; empty if there is none yet.
        ''' </summary>
        Public Function ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea
            Dim sql As String = "SELECT idEscenarioArea, idEstudioEscenario, idEstudioArea, ocurrencia FROM EscenarioArea " & _
                " WHERE idEstudioEscenario = @idEstudioEscenario AND idEstudioArea = @idEstudioArea"
            ' An empty table, not an exception, tells the caller that no relation is stored for
            ' the pair.
            Return Consultar(sql, Parametros(idEstudioEscenario, idEstudioArea))
        End Function

        ''' <summary>
        ''' Only the first row is saved: an idEscenarioArea that is null or not positive inserts it, any other
        ''' updates it. Runs on the caller's db; returns the id.
        ''' </summary>
        Public Function GuardarEscenarioArea(ByVal escenarioArea As DsEscenarioArea, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea.GuardarEscenarioArea
            ' TblEscenarioArea(0) requires at least one row. The null test runs first so that the
            ' typed accessor is never read on a null id. An id of 15 routes to
            ' ActualizarEscenarioArea, while 0 or a null id falls through to the insert.
            If Not escenarioArea.TblEscenarioArea(0).IsidEscenarioAreaNull AndAlso escenarioArea.TblEscenarioArea(0).idEscenarioArea > 0 Then
                Return ActualizarEscenarioArea(escenarioArea, db)
            End If
            Dim params() As CmdParameter = Parametros(escenarioArea.TblEscenarioArea(0).idEstudioEscenario, escenarioArea.TblEscenarioArea(0).idEstudioArea)
            ' The insert sets only the two keys, so ocurrencia is left to the table's default
            ' until a later update. SCOPE_IDENTITY, in the same batch, returns the identity this
            ' INSERT created as a decimal, and CInt turns it into the integer id.
            Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO EscenarioArea (idEstudioEscenario, idEstudioArea) VALUES (@idEstudioEscenario, @idEstudioArea); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
            ' Writing the id back into the row makes a second GuardarEscenarioArea call on the
            ' same dataset update the row instead of inserting again.
            escenarioArea.TblEscenarioArea(0).idEscenarioArea = id
            Return id
        End Function

        ''' <summary>
        ''' Overwrites the keys and the ocurrencia of the first row's relation on the caller's db;
        ''' returns its id.
        ''' </summary>
        Public Function ActualizarEscenarioArea(ByVal escenarioArea As DsEscenarioArea, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea.ActualizarEscenarioArea
            Dim fila As DsEscenarioArea.TblEscenarioAreaRow = escenarioArea.TblEscenarioArea(0)
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudioEscenario", fila.idEstudioEscenario)
            params(1) = New CmdParameter("@idEstudioArea", fila.idEstudioArea)
            ' The value is read by column name rather than through the typed property, so a null
            ' ocurrencia is sent as DBNull instead of the typed accessor throwing.
            params(2) = New CmdParameter("@ocurrencia", fila("ocurrencia"))
            params(3) = New CmdParameter("@idEscenarioArea", fila.idEscenarioArea)
            ' The keys are rewritten too, so changing idEstudioEscenario or idEstudioArea in the
            ' row moves the relation to another pair. The db is not closed here because the caller
            ' owns it.
            db.ExecuteCommand("UPDATE EscenarioArea SET idEstudioEscenario = @idEstudioEscenario, idEstudioArea = @idEstudioArea, ocurrencia = @ocurrencia " & _
                " WHERE idEscenarioArea = @idEscenarioArea", CommandType.Text, params)
            Return fila.idEscenarioArea
        End Function

        Public Sub EliminarEscenarioArea(ByVal idEscenarioArea As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea.EliminarEscenarioArea
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioArea", idEscenarioArea)
            ' An id that matches no row deletes nothing and raises no error.
            db.ExecuteCommand("DELETE FROM EscenarioArea WHERE idEscenarioArea = @idEscenarioArea", CommandType.Text, params)
        End Sub

    End Class
End Namespace
