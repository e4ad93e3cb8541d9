Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Vulnerabilities of the company that a threat of a study exploits (EstudioAmenazaVulnerabilidad).
    ''' </summary>
    Public Class DaoEstudioAmenazaVulnerabilidad
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad

        Private Const SelectVulnerabilidad As String = "SELECT c.idVulnerabilidad, c.descripcionVulnerabilidad, @idEstudioAmenaza AS idEstudioAmenaza, " & _
            " ISNULL(r.idEstudioAmenazaVulnerabilidad, 0) AS idEstudioAmenazaVulnerabilidad, " & _
            " CAST(CASE WHEN r.idEstudioAmenazaVulnerabilidad IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
            " FROM Vulnerabilidad c LEFT JOIN EstudioAmenazaVulnerabilidad r ON r.idVulnerabilidad = c.idVulnerabilidad AND r.idEstudioAmenaza = @idEstudioAmenaza " & _
            " WHERE c.idEmpresa = @idEmpresa "

        ''' <summary>
        ''' The typed dataset is filled from the first table of the result. Merge matches its
        ''' columns by name, so the SELECT aliases must keep the typed column names. The connection
        ''' comes from the locator and is closed in Finally, even when the query throws; the
        ''' exception still reaches the caller, and nothing is merged. The merge runs after the
        ''' close because the DataSet already holds the rows.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenazaVulnerabilidad
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estudioAmenazaVulnerabilidad As New DsEstudioAmenazaVulnerabilidad
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            estudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidad.Merge(ds.Tables(0))
            Return estudioAmenazaVulnerabilidad
        End Function

        ''' <summary>
        ''' The statement inserts only when the pair is absent, and then always reads the pair's id.
        ''' Calling it twice for the same threat and vulnerability therefore adds one row and
        ''' returns the same id both times. It runs on the caller's db and leaves that connection
        ''' open, so any transaction stays under the caller's control.
        ''' </summary>
        Public Function InsertarEstudioAmenazaVulnerabilidad(ByVal fila As DsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidadRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad.InsertarEstudioAmenazaVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idVulnerabilidad", fila.idVulnerabilidad)
            Return CInt(db.ExecuteScalar("IF NOT EXISTS (SELECT 1 FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = @idEstudioAmenaza AND idVulnerabilidad = @idVulnerabilidad) INSERT INTO EstudioAmenazaVulnerabilidad (idEstudioAmenaza, idVulnerabilidad) VALUES (@idEstudioAmenaza, @idVulnerabilidad); SELECT idEstudioAmenazaVulnerabilidad FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = @idEstudioAmenaza AND idVulnerabilidad = @idVulnerabilidad", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The row is deleted on the caller's db, which stays open. An id that matches no row
        ''' deletes nothing and raises no error here.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaVulnerabilidad(ByVal idEstudioAmenazaVulnerabilidad As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad.EliminarEstudioAmenazaVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaVulnerabilidad", idEstudioAmenazaVulnerabilidad)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenazaVulnerabilidad = @idEstudioAmenazaVulnerabilidad", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Vulnerabilities of the company; idEstudioAmenazaVulnerabilidad is 0 and seleccionado false for those not related to the threat yet.
        ''' </summary>
        Public Function ConsultarVulnerabilidadesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaVulnerabilidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad.ConsultarVulnerabilidadesAmenaza
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' The result is ordered by vulnerability id, so a grid built from it keeps a stable
            ' order between loads.
            Return Consultar(SelectVulnerabilidad & " ORDER BY c.idVulnerabilidad", params)
        End Function

        ''' <summary>
        ''' This reuses the same LEFT JOIN, so the one vulnerability is returned with seleccionado
        ''' showing whether it is already related to the threat. An id from another company is cut
        ''' out by the idEmpresa filter and gives an empty table.
        ''' </summary>
        Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idVulnerabilidad As Integer) As DsEstudioAmenazaVulnerabilidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad.ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idVulnerabilidad", idVulnerabilidad)
            Return Consultar(SelectVulnerabilidad & " AND c.idVulnerabilidad = @idVulnerabilidad", params)
        End Function

        ''' <summary>
        ''' The LIKE pattern is built on the server from the parameter, so the text is never spliced
        ''' into the SQL. An empty string gives '%%', which matches every non-null description.
        ''' Characters such as % or _ typed by the user act as wildcards.
        ''' </summary>
        Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsEstudioAmenazaVulnerabilidad Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaVulnerabilidad.ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@descripcionVulnerabilidad", descripcionVulnerabilidad)
            Return Consultar(SelectVulnerabilidad & " AND c.descripcionVulnerabilidad LIKE '%' + @descripcionVulnerabilidad + '%' ORDER BY c.idVulnerabilidad", params)
        End Function

    End Class
End Namespace
