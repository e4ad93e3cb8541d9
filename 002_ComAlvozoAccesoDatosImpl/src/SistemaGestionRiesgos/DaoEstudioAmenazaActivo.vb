Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and their impacted assets (EstudioAmenazaActivo).
    ''' </summary>
    Public Class DaoEstudioAmenazaActivo
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo

        ''' <summary>
        ''' Any result above zero means the study threat still has linked assets. The count covers
        ''' only EstudioAmenazaActivo.
        ''' </summary>
        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaActivo(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.ContarIdEstudioAmenazaEnEstudioAmenazaActivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                ' The Return inside Try is evaluated first, and the Finally then closes the
                ' connection.
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        Private Const SelectActivo As String = "SELECT c.idActivo, c.descripcionActivo, c.valorActivo, @idEstudioAmenaza AS idEstudioAmenaza, " & _
            " ISNULL(r.idEstudioAmenazaActivo, 0) AS idEstudioAmenazaActivo, " & _
            " CAST(CASE WHEN r.idEstudioAmenazaActivo IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
            " FROM ActivoImpactado c LEFT JOIN EstudioAmenazaActivo r ON r.idActivo = c.idActivo AND r.idEstudioAmenaza = @idEstudioAmenaza " & _
            " WHERE c.idEmpresa = @idEmpresa "

        ''' <summary>
        ''' Takes its own connection and closes it in Finally before merging the first result table
        ''' into the typed asset table.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenazaActivo
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estudioAmenazaActivo As New DsEstudioAmenazaActivo
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            estudioAmenazaActivo.TblEstudioAmenazaActivo.Merge(ds.Tables(0))
            Return estudioAmenazaActivo
        End Function

        ''' <summary>
        ''' Uses the caller's connection and never closes it, so the caller decides when several
        ''' inserts and deletes end. IF NOT EXISTS stops a duplicate pair. The trailing SELECT
        ''' returns the id of the new or existing row, so inserting pair (5, 12) twice gives the
        ''' same id both times.
        ''' </summary>
        Public Function InsertarEstudioAmenazaActivo(ByVal fila As DsEstudioAmenazaActivo.TblEstudioAmenazaActivoRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.InsertarEstudioAmenazaActivo
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idActivo", fila.idActivo)
            Return CInt(db.ExecuteScalar("IF NOT EXISTS (SELECT 1 FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = @idEstudioAmenaza AND idActivo = @idActivo) INSERT INTO EstudioAmenazaActivo (idEstudioAmenaza, idActivo) VALUES (@idEstudioAmenaza, @idActivo); SELECT idEstudioAmenazaActivo FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = @idEstudioAmenaza AND idActivo = @idActivo", CommandType.Text, params))
        End Function

        Public Sub EliminarEstudioAmenazaActivo(ByVal idEstudioAmenazaActivo As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.EliminarEstudioAmenazaActivo
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaActivo", idEstudioAmenazaActivo)
            ' Runs on the caller's connection, which stays open. An id that no longer exists
            ' deletes zero rows without raising an error.
            db.ExecuteCommand("DELETE FROM EstudioAmenazaActivo WHERE idEstudioAmenazaActivo = @idEstudioAmenazaActivo", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Assets of the company; idEstudioAmenazaActivo is 0 and seleccionado false for those the threat does not impact yet.
        ''' </summary>
        Public Function ConsultarActivosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaActivo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.ConsultarActivosAmenaza
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            ' Lists the company's whole asset catalogue in idActivo order, linked or not.
            Return Consultar(SelectActivo & " ORDER BY c.idActivo", params)
        End Function

        Public Function ConsultarActivoAmenazaParaBusquedaPorIdActivo(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idActivo As Integer) As DsEstudioAmenazaActivo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.ConsultarActivoAmenazaParaBusquedaPorIdActivo
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idActivo", idActivo)
            ' The company filter from SelectActivo still applies, so an asset of another company
            ' returns an empty table.
            Return Consultar(SelectActivo & " AND c.idActivo = @idActivo", params)
        End Function

        Public Function ConsultarActivosAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsEstudioAmenazaActivo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaActivo.ConsultarActivosAmenazaParaBusquedaPorDescripcion
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@descripcionActivo", descripcionActivo)
            ' The text is bound as a parameter and wrapped in % on both sides, so it matches
            ' anywhere in the description. An empty string becomes '%%', which matches every
            ' non-null description of the company.
            Return Consultar(SelectActivo & " AND c.descripcionActivo LIKE '%' + @descripcionActivo + '%' ORDER BY c.idActivo", params)
        End Function

    End Class
End Namespace
