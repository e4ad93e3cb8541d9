Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the scenarios and the risk categories of a study (EscenarioCategoria).
    ''' </summary>
    Public Class DaoEscenarioCategoria
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria

        ''' <summary>
        ''' Each scenario of the study with each category it is related to and the occurrence given.
        ''' </summary>
        Public Function ReporteRelacionEscenariosCategoriasRiesgo(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.ReporteRelacionEscenariosCategoriasRiesgo
            ' Unlike the other reads, this one returns the plain DataSet filled by the query, so
            ' callers read the report from Tables(0) without a typed schema.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The study is chosen through EstudioCategoria.idEstudio, so only relations whose
            ' category belongs to the study appear. Rows come grouped by scenario, then by
            ' category, with ocurrencia as stored, which may be NULL.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, cr.idCategoriaRiesgo, cr.descripcionCategoria, ecat.ocurrencia " & _
                                " FROM EscenarioCategoria ecat " & _
                                " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = ecat.idEstudioCategoria " & _
                                " INNER JOIN CategoriaRiesgo cr ON cr.idCategoriaRiesgo = ec.idCategoriaRiesgo " & _
                                " INNER JOIN EstudioEscenario ee ON ee.idEstudioEscenario = ecat.idEstudioEscenario " & _
                                " INNER JOIN Escenario e ON e.idEscenario = ee.idEscenario " & _
                                " WHERE ec.idEstudio = @idEstudio ORDER BY e.idEscenario, cr.idCategoriaRiesgo"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                ' Closed in Finally so the connection is released even if the query throws.
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Shared by the typed reads: it uses its own connection from the locator, closes it in
        ''' Finally, and merges the first result table into a new DsEscenarioCategoria.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEscenarioCategoria
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim relacion As New DsEscenarioCategoria
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            relacion.TblEscenarioCategoria.Merge(ds.Tables(0))
            Return relacion
        End Function

        ''' <summary>
        ''' The two parameter names feed both reads and the insert, so they must match the
        ''' placeholders in each SQL text.
        ''' </summary>
        Private Function Parametros(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As CmdParameter()
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            params(1) = New CmdParameter("@idEstudioCategoria", idEstudioCategoria)
            Return params
        End Function

        ''' <summary>
        ''' The threats selected in the study that are related both to the scenario and to the risk category.
        ''' </summary>
        Public Function ConsultarAmenazasEnEscenarioAndCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.ConsultarAmenazasEnEscenarioAndCategoria
            ' The threat is tied to the category through RiesgoAmenaza and RiesgoAmenazaEstudio,
            ' whose idEstudioCategoria must equal the one asked for. It is tied to the scenario
            ' through EstudioAmenazaEscenario. Only selected threats join, because ea.seleccion =
            ' 1 is in the join condition. A threat linked through several RiesgoAmenaza rows would
            ' repeat, so DISTINCT keeps one row per threat, and ordering by idAmenaza gives a
            ' stable list.
            Dim sql As String = "SELECT DISTINCT eae.idEstudioEscenario, rae.idEstudioCategoria, a.idAmenaza, a.descripcionAmenaza " & _
                " FROM EstudioAmenazaEscenario eae " & _
                " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eae.idEstudioAmenaza AND ea.seleccion = 1 " & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN RiesgoAmenaza ra ON ra.idAmenaza = ea.idAmenaza " & _
                " INNER JOIN RiesgoAmenazaEstudio rae ON rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
                " WHERE eae.idEstudioEscenario = @idEstudioEscenario AND rae.idEstudioCategoria = @idEstudioCategoria ORDER BY a.idAmenaza"
            Return Consultar(sql, Parametros(idEstudioEscenario, idEstudioCategoria))
        End Function

        ''' <summary>
        ''' The stored relation, with its ocurrencia; empty if there is none yet.
        ''' </summary>
        Public Function ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria
            Dim sql As String = "SELECT idEscenarioCategoria, idEstudioEscenario, idEstudioCategoria, ocurrencia FROM EscenarioCategoria " & _
                " WHERE idEstudioEscenario = @idEstudioEscenario AND idEstudioCategoria = @idEstudioCategoria"
            ' An empty TblEscenarioCategoria is the answer when the pair has no stored relation.
            Return Consultar(sql, Parametros(idEstudioEscenario, idEstudioCategoria))
        End Function

        ''' <summary>
        ''' Only the first row is saved: an idEscenarioCategoria that is null or not positive inserts it, any other
        ''' updates it. Runs on the caller's db; returns the id.
        ''' </summary>
        Public Function GuardarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.GuardarEscenarioCategoria
            ' Needs at least one row in TblEscenarioCategoria. An id of 7 goes to
            ' ActualizarEscenarioCategoria, and a null id or 0 inserts. AndAlso checks for null
            ' first, so the typed accessor is never read on a null value.
            If Not escenarioCategoria.TblEscenarioCategoria(0).IsidEscenarioCategoriaNull AndAlso escenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria > 0 Then
                Return ActualizarEscenarioCategoria(escenarioCategoria, db)
            End If
            Dim params() As CmdParameter = Parametros(escenarioCategoria.TblEscenarioCategoria(0).idEstudioEscenario, escenarioCategoria.TblEscenarioCategoria(0).idEstudioCategoria)
            ' Only the two keys are inserted, leaving ocurrencia to the table default.
            ' SCOPE_IDENTITY, in the same batch, returns the identity this INSERT created as a
            ' decimal, and CInt converts it.
            Dim id As Integer = CInt(db.ExecuteScalar("INSERT INTO EscenarioCategoria (idEstudioEscenario, idEstudioCategoria) VALUES (@idEstudioEscenario, @idEstudioCategoria); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
            ' Storing the new id in the row lets a second save of the same dataset take the update
            ' path.
            escenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria = id
            Return id
        End Function

        ''' <summary>
        ''' Overwrites the keys and the ocurrencia of the first row's relation on the caller's db;
        ''' returns its id.
        ''' </summary>
        Public Function ActualizarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.ActualizarEscenarioCategoria
            Dim fila As DsEscenarioCategoria.TblEscenarioCategoriaRow = escenarioCategoria.TblEscenarioCategoria(0)
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudioEscenario", fila.idEstudioEscenario)
            params(1) = New CmdParameter("@idEstudioCategoria", fila.idEstudioCategoria)
            ' Read by column name so a null ocurrencia reaches the database as DBNull; the typed
            ' property would throw on it.
            params(2) = New CmdParameter("@ocurrencia", fila("ocurrencia"))
            params(3) = New CmdParameter("@idEscenarioCategoria", fila.idEscenarioCategoria)
            ' Both keys are overwritten along with ocurrencia, so editing them in the row
            ' re-points the relation. The caller's db is left open because the caller owns it.
            db.ExecuteCommand("UPDATE EscenarioCategoria SET idEstudioEscenario = @idEstudioEscenario, idEstudioCategoria = @idEstudioCategoria, ocurrencia = @ocurrencia " & _
                " WHERE idEscenarioCategoria = @idEscenarioCategoria", CommandType.Text, params)
            Return fila.idEscenarioCategoria
        End Function

        Public Sub EliminarEscenarioCategoria(ByVal idEscenarioCategoria As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria.EliminarEscenarioCategoria
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEscenarioCategoria", idEscenarioCategoria)
            ' Deleting an id that does not exist affects no row and raises no error.
            db.ExecuteCommand("DELETE FROM EscenarioCategoria WHERE idEscenarioCategoria = @idEscenarioCategoria", CommandType.Text, params)
        End Sub

    End Class
End Namespace
