Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Frequencies with which the company applies its controls, chosen for each control of a
    ''' threat in a scenario (EstudioEscenarioAmenazaControl).
    ''' </summary>
    Public Class DaoFrecuenciaAplicacionControl
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl

        ''' <summary>
        ''' Shared column list for the company lookups. The alias turns nombrefrecuencia into
        ''' nombreFrecuencia so the column has the name of the typed TblFrecuenciaAplicacionControl
        ''' column when Consultar merges the result into it. Callers append their own WHERE and
        ''' ORDER BY.
        ''' </summary>
        Private Const SelectFrecuencia As String = "SELECT f.idFrecuenciaAplicacion, f.idEmpresa, f.nombrefrecuencia AS nombreFrecuencia " & _
            " FROM FrecuenciaAplicacionControl f "

        Public Function ConsultarFrecuenciaAplicacionControlPorEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarFrecuenciaAplicacionControlPorEmpresa
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            ' A company with no frequencies still gets an empty typed table, never Nothing,
            ' because Consultar always creates the DsFrecuenciaAplicacionControl before merging.
            Return Consultar(SelectFrecuencia & " WHERE f.idEmpresa = @idEmpresa ORDER BY f.idFrecuenciaAplicacion", params)
        End Function

        ''' <summary>
        ''' The same list as ConsultarFrecuenciaAplicacionControlPorEmpresa: the configuration page
        ''' loads it with this one and pages it with the other.
        ''' </summary>
        Public Function ConsultarFrecuenciaAplicacionControlPorEmpresaConfiguracion(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarFrecuenciaAplicacionControlPorEmpresaConfiguracion
            ' Both methods return the same list because this one delegates. Any change to the
            ' query of ConsultarFrecuenciaAplicacionControlPorEmpresa changes both results.
            Return ConsultarFrecuenciaAplicacionControlPorEmpresa(idEmpresa)
        End Function

        ''' <summary>
        ''' Only row 0 is saved: an idFrecuenciaAplicacion of 0 (or null) inserts, any other renames
        ''' the frequency. Runs on the caller's db; the new id is written into the row.
        ''' </summary>
        Public Sub GuardarFrecuenciaAplicacionControl(ByVal frecuenciaAplicacion As DsFrecuenciaAplicacionControl, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.GuardarFrecuenciaAplicacionControl
            ' Indexing row 0 throws when the table is empty. Any rows after the first are ignored,
            ' so a caller saving several frequencies must call this once per single-row dataset.
            Dim fila As DsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControlRow = frecuenciaAplicacion.TblFrecuenciaAplicacionControl(0)
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@nombreFrecuencia", fila.nombreFrecuencia)
            ' idEmpresa is read through the row indexer rather than the typed property. A null
            ' company therefore reaches the command as DBNull instead of making the typed accessor
            ' throw.
            params(1) = New CmdParameter("@idEmpresa", fila("idEmpresa"))
            ' The null test must run first, because AndAlso then skips the typed property, which
            ' would throw on a null id. Example: an id of 4 updates frequency 4, while an id of 0,
            ' a negative id or a null id inserts.
            If Not fila.IsidFrecuenciaAplicacionNull AndAlso fila.idFrecuenciaAplicacion > 0 Then
                params(2) = New CmdParameter("@idFrecuenciaAplicacion", fila.idFrecuenciaAplicacion)
                ' Only the name changes. An existing frequency keeps the company it was stored
                ' with, whatever idEmpresa the row carries.
                db.ExecuteCommand("UPDATE FrecuenciaAplicacionControl SET nombrefrecuencia = @nombreFrecuencia " & _
                    " WHERE idFrecuenciaAplicacion = @idFrecuenciaAplicacion", CommandType.Text, params)
            Else
                params(2) = New CmdParameter("@idFrecuenciaAplicacion", DBNull.Value)
                ' The INSERT and the SELECT SCOPE_IDENTITY() run as one batch, so the scalar
                ' returned is the identity generated by this INSERT and not one from another table
                ' or scope.
                Dim sql As String = "INSERT INTO FrecuenciaAplicacionControl (nombrefrecuencia, idEmpresa) " & _
                    " VALUES (@nombreFrecuencia, @idEmpresa); SELECT SCOPE_IDENTITY(); "
                ' SCOPE_IDENTITY comes back as a numeric value, which CInt converts. Writing it
                ' into the row lets the caller refer to the new frequency afterwards through the
                ' same dataset.
                fila.idFrecuenciaAplicacion = CInt(db.ExecuteScalar(sql, CommandType.Text, params))
            End If
        End Sub

        ''' <summary>
        ''' Returns an untyped DataSet whose first table has the columns of SelectFrecuencia. That
        ''' table has no rows when the id does not exist.
        ''' </summary>
        Public Function ConsultarFrecuenciaAplicacionControlPorIdFrecuencia(ByVal idFrecuenciaAplicacion As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarFrecuenciaAplicacionControlPorIdFrecuencia
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFrecuenciaAplicacion", idFrecuenciaAplicacion)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, SelectFrecuencia & " WHERE f.idFrecuenciaAplicacion = @idFrecuenciaAplicacion", CommandType.Text, params)
            Finally
                ' Closing in Finally releases the connection even if the query throws. The caller
                ' still gets the filled DataSet, because it is disconnected.
                db.Close()
            End Try
            Return ds
        End Function

        ''' <summary>
        ''' Runs on the caller's db and leaves it open, so the delete can be grouped with other
        ''' commands the caller issues on the same connection.
        ''' </summary>
        Public Sub EliminarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.EliminarFrecuenciaAplicacion
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFrecuenciaAplicacion", idFrecuenciaAplicacion)
            db.ExecuteCommand("DELETE FROM FrecuenciaAplicacionControl WHERE idFrecuenciaAplicacion = @idFrecuenciaAplicacion", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' How many controls of threats in scenarios are applied with the frequency.
        ''' </summary>
        Public Function ContarFrecuenciaOcurrenciaControlEnEstudioAmenazaControl(ByVal idFrecuenciaAplicacion As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ContarFrecuenciaOcurrenciaControlEnEstudioAmenazaControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idFrecuenciaAplicacion", idFrecuenciaAplicacion)
            Try
                ' COUNT always yields exactly one row, 0 when no control uses the frequency, so
                ' CInt never receives Nothing. The Return inside Try reads the value before
                ' Finally closes the connection.
                Return CInt(db.ExecuteScalar("SELECT CAST(COUNT(*) AS INT) FROM EstudioEscenarioAmenazaControl " & _
                    " WHERE idFrecuenciaAplicacion = @idFrecuenciaAplicacion", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Public Function ConsultarFrecuenciaAplicacionPorNombreFrecuenciaAndidEmpresa(ByVal idEmpresa As Integer, ByVal nombreFrecuencia As String) As DsFrecuenciaAplicacionControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarFrecuenciaAplicacionPorNombreFrecuenciaAndidEmpresa
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@nombreFrecuencia", nombreFrecuencia)
            ' This is an exact name match within one company. A company that stored the same name
            ' twice gets one row for each.
            Return Consultar(SelectFrecuencia & " WHERE f.idEmpresa = @idEmpresa AND f.nombrefrecuencia = @nombreFrecuencia", params)
        End Function

        ''' <summary>
        ''' The frequency chosen for the control in the scenarios of the study threat.
        ''' </summary>
        Public Function ConsultarFrecuenciaAplicacionControlPorAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsFrecuenciaAplicacionControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarFrecuenciaAplicacionControlPorAmenaza
            ' DISTINCT collapses the same frequency chosen for the control in several scenarios of
            ' the threat into one row. Example: control 9 with frequency 2 in two scenarios and
            ' frequency 5 in a third returns two rows, for 2 and 5.
            Dim sql As String = "SELECT DISTINCT f.idFrecuenciaAplicacion, f.idEmpresa, f.nombrefrecuencia AS nombreFrecuencia " & _
                " FROM EstudioEscenarioAmenazaControl eeac " & _
                " INNER JOIN EstudioAmenazaEscenario eae ON eae.idEstudioAmenazaEscenario = eeac.idEstudioAmenazaEscenario " & _
                " INNER JOIN FrecuenciaAplicacionControl f ON f.idFrecuenciaAplicacion = eeac.idFrecuenciaAplicacion " & _
                " WHERE eae.idEstudioAmenaza = @idEstudioAmenaza AND eeac.idControl = @idControl"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idControl", idControl)
            Dim frecuencias As New DsFrecuenciaAplicacionControl
            Dim ds As New DataSet
            ' Uses the caller's db and does not close it, unlike the other queries of this class
            ' that fetch their own connection.
            db.ExecuteQuery(ds, sql, CommandType.Text, params)
            frecuencias.TblFrecuenciaAplicacionControl.Merge(ds.Tables(0))
            Return frecuencias
        End Function

        Public Function ConsultarDatosFrecuenciaAplicacionControlPorIdEmpresaAndValorFrecuencia(ByVal idEmpresa As Integer, ByVal valorFrecuencia As Integer) As DsFrecuenciaAplicacionControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarDatosFrecuenciaAplicacionControlPorIdEmpresaAndValorFrecuencia
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            params(1) = New CmdParameter("@valorFrecuencia", valorFrecuencia)
            ' valorFrecuencia is compared with idFrecuenciaAplicacion. The extra idEmpresa filter
            ' makes an id that belongs to another company return an empty table.
            Return Consultar(SelectFrecuencia & " WHERE f.idEmpresa = @idEmpresa AND f.idFrecuenciaAplicacion = @valorFrecuencia", params)
        End Function

        ''' <summary>
        ''' The highest frequency id stored for the company, 0 when it has none.
        ''' </summary>
        Public Function ConsultarUltimoValorDeFrecuenciaAlmacenadoEnBD(ByVal idEmpresa As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoFrecuenciaAplicacionControl.ConsultarUltimoValorDeFrecuenciaAlmacenadoEnBD
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEmpresa", idEmpresa)
            Try
                ' MAX over no rows gives a single NULL, and ISNULL turns it into 0. Example: a
                ' company with ids 3 and 7 gets 7, and a company with none gets 0.
                Return CInt(db.ExecuteScalar("SELECT CAST(ISNULL(MAX(idFrecuenciaAplicacion), 0) AS INT) FROM FrecuenciaAplicacionControl " & _
                    " WHERE idEmpresa = @idEmpresa", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' Shared query path: it takes its own connection, closes it before merging, and returns a
        ''' typed dataset that stays usable without the connection.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsFrecuenciaAplicacionControl
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim frecuencias As New DsFrecuenciaAplicacionControl
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' Merge copies the fetched rows into the typed table by column name, which is why the
            ' column aliases in the queries must match the typed column names.
            frecuencias.TblFrecuenciaAplicacionControl.Merge(ds.Tables(0))
            Return frecuencias
        End Function

    End Class
End Namespace
