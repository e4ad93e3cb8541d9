Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the threats of a study and its areas (EstudioAmenazaArea), and the offices
    ''' of those areas taken in the current monitoring.
    ''' </summary>
    Public Class DaoEstudioAmenazaArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea

        ''' <summary>
        ''' The count resolves its own database and closes it in Finally. COUNT(*) makes the result
        ''' 0 when the threat is linked to no area.
        ''' </summary>
        Public Function ContarIdEstudioAmenazaEnEstudioAmenazaArea(ByVal idEstudioAmenaza As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ContarIdEstudioAmenazaEnEstudioAmenazaArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            Try
                Return CInt(db.ExecuteScalar("SELECT COUNT(*) FROM EstudioAmenazaArea WHERE idEstudioAmenaza = @idEstudioAmenaza", CommandType.Text, params))
            Finally
                db.Close()
            End Try
        End Function

        ''' <summary>
        ''' The areas of the study and the offices chosen for its current monitoring.
        ''' </summary>
        Public Function ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual
            ' Joining Estudio on both idEstudio and idMonitoreoActual keeps only the
            ' EstudioOficina rows of the study's current monitoring, so offices from other
            ' monitorings drop out. The inner joins also drop any office whose study area, area or
            ' office row is missing. The result is a plain DataSet sorted by area name and then
            ' office name.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SELECT ao.idArea, ao.nombreArea, o.idOficina, o.nombreOficina, o.creadaPorUsuario " & _
                                " FROM EstudioOficina eo " & _
                                " INNER JOIN Estudio e ON e.idEstudio = eo.idEstudio AND e.idMonitoreoActual = eo.idMonitoreoActual " & _
                                " INNER JOIN EstudioArea ea ON ea.idEstudioArea = eo.idEstudioArea " & _
                                " INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                                " INNER JOIN Oficina o ON o.idOficina = eo.idOficina " & _
                                " WHERE eo.idEstudio = @idEstudio ORDER BY ao.nombreArea, o.nombreOficina"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            Return ds
        End Function

        ' Threats of the study related to its areas, with their inherent risk.
        Private Const FromAmenazaArea As String = " FROM EstudioAmenazaArea eaa " & _
            " INNER JOIN EstudioArea ar ON ar.idEstudioArea = eaa.idEstudioArea " & _
            " INNER JOIN AreaOrganizacional ao ON ao.idArea = ar.idArea " & _
            " INNER JOIN EstudioAmenaza ea ON ea.idEstudioAmenaza = eaa.idEstudioAmenaza " & _
            " INNER JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente "

        ''' <summary>
        ''' Callers append a WHERE clause and a GROUP BY over the five non-aggregated columns.
        ''' RiesgoInherente is the highest inherent risk value among the area's threats. COUNT
        ''' DISTINCT counts each study threat once even when the joins repeat it. For example,
        ''' threats valued 3, 5 and 5 give RiesgoInherente 5 and totalAmenazas 3.
        ''' </summary>
        Private Const SelectTotalesArea As String = "SELECT ar.idEstudioArea, ar.idArea, ao.nombreArea, ea.idEmpresa, ar.idEstudio, " & _
            " CAST(MAX(ri.valorRiesgoInherente) AS INT) AS RiesgoInherente, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS totalAmenazas " & DaoEstudioArea.SelectColorRiesgo & _
            FromAmenazaArea

        ''' <summary>
        ''' The method closes the database in Finally and then merges the first result table into
        ''' TblEstudioAmenazaArea by column name. Each query below fills only the columns it
        ''' selects.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenazaArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim amenazaArea As New DsEstudioAmenazaArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            amenazaArea.TblEstudioAmenazaArea.Merge(ds.Tables(0))
            Return amenazaArea
        End Function

        Private Function ParametrosEstudioArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As CmdParameter()
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idArea", idArea)
            Return params
        End Function

        ''' <summary>
        ''' The insert is repeatable on the caller's open database. An existing pair is not inserted
        ''' again, and its idEstudioAmenazaArea is returned either way.
        ''' </summary>
        Public Function InsertarEstudioAmenazaArea(ByVal fila As DsEstudioAmenazaArea.TblEstudioAmenazaAreaRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.InsertarEstudioAmenazaArea
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", fila.idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudioArea", fila.idEstudioArea)
            Return CInt(db.ExecuteScalar("IF NOT EXISTS (SELECT 1 FROM EstudioAmenazaArea WHERE idEstudioAmenaza = @idEstudioAmenaza AND idEstudioArea = @idEstudioArea) INSERT INTO EstudioAmenazaArea (idEstudioAmenaza, idEstudioArea) VALUES (@idEstudioAmenaza, @idEstudioArea); SELECT idEstudioAmenazaArea FROM EstudioAmenazaArea WHERE idEstudioAmenaza = @idEstudioAmenaza AND idEstudioArea = @idEstudioArea", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The delete removes one link by its own id and leaves the caller's database open.
        ''' </summary>
        Public Sub EliminarEstudioAmenazaArea(ByVal idEstudioAmenazaArea As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.EliminarEstudioAmenazaArea
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaArea", idEstudioAmenazaArea)
            db.ExecuteCommand("DELETE FROM EstudioAmenazaArea WHERE idEstudioAmenazaArea = @idEstudioAmenazaArea", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' Every area of the study; idEstudioAmenazaArea is 0 and seleccionado false for the areas
        ''' the threat is not related to yet.
        ''' </summary>
        Public Function ConsultarAreasAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarAreasAmenaza
            ' EstudioArea is inner-joined to AreaOrganizacional, so a study area without that row
            ' is dropped. The LEFT JOIN carries the threat filter in its ON clause, so every other
            ' study area stays, with link id 0 and a false seleccionado when unlinked. The company
            ' comes from ao.idEmpresa here, whereas the totals queries take it from the threat.
            Dim sql As String = "SELECT ar.idEstudioArea, ar.idArea, ao.nombreArea, ao.idEmpresa, ar.idEstudio, @idEstudioAmenaza AS idEstudioAmenaza, " & _
                " ISNULL(eaa.idEstudioAmenazaArea, 0) AS idEstudioAmenazaArea, " & _
                " CAST(CASE WHEN eaa.idEstudioAmenazaArea IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
                " FROM EstudioArea ar INNER JOIN AreaOrganizacional ao ON ao.idArea = ar.idArea " & _
                " LEFT JOIN EstudioAmenazaArea eaa ON eaa.idEstudioArea = ar.idEstudioArea AND eaa.idEstudioAmenaza = @idEstudioAmenaza " & _
                " WHERE ar.idEstudio = @idEstudio ORDER BY ao.nombreArea"
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudioAmenaza", idEstudioAmenaza)
            params(1) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' One row per area of the study with threats of a critical category: the highest inherent
        ''' risk value among its threats and how many they are. The meaning is filled in by the caller.
        ''' </summary>
        Public Function ConsultarRiesgoInherentePorAreaOrganizacional(ByVal idEstudio As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarRiesgoInherentePorAreaOrganizacional
            ' The DaoEstudioArea filter is appended after this WHERE condition and before the
            ' GROUP BY. An area whose threats are all filtered out has no joined rows, so it gets
            ' no row at all rather than a zero count.
            Dim sql As String = SelectTotalesArea & " WHERE ar.idEstudio = @idEstudio " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & _
                " GROUP BY ar.idEstudioArea, ar.idArea, ao.nombreArea, ea.idEmpresa, ar.idEstudio ORDER BY ao.nombreArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The same totals for one area, with the meaning its company gives to the risk value.
        ''' </summary>
        Public Function ConsultarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarDatosArea
            ' The grouped totals become the derived table t, and the expression from
            ' DaoEstudioArea.SelectSignificadoRiesgo is added as one more column beside t.*. An
            ' area with no matching threats gives an empty table.
            Dim sql As String = "SELECT t.*, " & DaoEstudioArea.SelectSignificadoRiesgo & " AS significadoRiesgo FROM (" & SelectTotalesArea & _
                " WHERE ar.idEstudio = @idEstudio AND ar.idArea = @idArea " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & _
                " GROUP BY ar.idEstudioArea, ar.idArea, ao.nombreArea, ea.idEmpresa, ar.idEstudio) t"
            Return Consultar(sql, ParametrosEstudioArea(idEstudio, idArea))
        End Function

        ''' <summary>
        ''' How many threats of the area fall in each inherent risk level (nivelRiesgo), with one
        ''' idEstudioAmenazaArea of the area to go on from.
        ''' </summary>
        Public Function ConsultarNivelRiesgoInherentePorArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarNivelRiesgoInherentePorArea
            ' Rows are grouped by risk level, and nivelRiesgo holds the number of distinct threats
            ' at that level, not a level. For example, two threats at level 1 and one at level 3
            ' give the rows (1, 2) and (3, 1). MIN picks the smallest link id in each group, so
            ' every row carries one id that CargarIdentificadoresDeEstudioAndAreaOrganizacional
            ' can resolve.
            Dim sql As String = "SELECT ri.idNivel, CAST(COUNT(DISTINCT ea.idEstudioAmenaza) AS INT) AS nivelRiesgo, MIN(eaa.idEstudioAmenazaArea) AS idEstudioAmenazaArea, " & _
                " ar.idArea, ar.idEstudio " & FromAmenazaArea & _
                " WHERE ar.idEstudio = @idEstudio AND ar.idArea = @idArea " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & _
                " GROUP BY ri.idNivel, ar.idArea, ar.idEstudio ORDER BY ri.idNivel"
            Return Consultar(sql, ParametrosEstudioArea(idEstudio, idArea))
        End Function

        ''' <summary>
        ''' The query maps a link id back to its threat, study area, study, area and company. The
        ''' inner joins return nothing when the study area or area row is missing, and an unknown id
        ''' gives an empty table.
        ''' </summary>
        Public Function CargarIdentificadoresDeEstudioAndAreaOrganizacional(ByVal idEstudioAmenazaArea As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.CargarIdentificadoresDeEstudioAndAreaOrganizacional
            Dim sql As String = "SELECT eaa.idEstudioAmenazaArea, eaa.idEstudioAmenaza, eaa.idEstudioArea, ar.idEstudio, ar.idArea, ao.nombreArea, ao.idEmpresa " & _
                " FROM EstudioAmenazaArea eaa INNER JOIN EstudioArea ar ON ar.idEstudioArea = eaa.idEstudioArea " & _
                " INNER JOIN AreaOrganizacional ao ON ao.idArea = ar.idArea WHERE eaa.idEstudioAmenazaArea = @idEstudioAmenazaArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioAmenazaArea", idEstudioAmenazaArea)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' Each loss range of the study's company with how many threats of the area at the risk level
        ''' fall in it.
        ''' </summary>
        Public Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea
            ' Only the subquery text is built here: the distinct study threats of the area at the
            ' given level, each with its loss range. DISTINCT stops a threat linked to the area
            ' more than once from counting twice. DaoEstudioRiesgoAmenaza.ConsultarDistribucion
            ' receives this text with the params, so @idEstudio, @idArea and @idNivel must keep
            ' these names.
            Dim amenazas As String = "SELECT DISTINCT ea.idEstudioAmenaza, ea.idRango " & FromAmenazaArea & _
                " WHERE ar.idEstudio = @idEstudio AND ar.idArea = @idArea AND ri.idNivel = @idNivel " & DaoEstudioArea.FiltroAmenazaEnCategoriaCritica
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idArea", idArea)
            params(2) = New CmdParameter("@idNivel", idNivel)
            Dim rangos As DsRangoPerdidaEstudio = DaoEstudioRiesgoAmenaza.ConsultarDistribucion(amenazas, params)
            ' Each returned range row gets idArea and idNivel set to the arguments. The rows are
            ' changed in place, and the same dataset is returned.
            For Each fila As DsRangoPerdidaEstudio.TblRangoPerdidaEstudioRow In rangos.TblRangoPerdidaEstudio
                fila.idArea = idArea
                fila.idNivel = idNivel
            Next
            Return rangos
        End Function

        Public Function ConsultarAmenazasPorRangoPerdidaAndArea(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaArea.ConsultarAmenazasPorRangoPerdidaAndArea
            ' The query lists the threats behind one cell of that distribution, using the same
            ' area, level and filter plus the loss range. DISTINCT removes repeats from the joins.
            ' A threat linked through two different link rows still appears twice because
            ' idEstudioAmenazaArea differs. The inner join to Amenaza drops a threat that has no
            ' Amenaza row.
            Dim sql As String = "SELECT DISTINCT eaa.idEstudioAmenazaArea, eaa.idEstudioAmenaza, eaa.idEstudioArea, ar.idArea, ao.nombreArea, ar.idEstudio, ea.idEmpresa, " & _
                " ri.idNivel, CAST(ri.valorRiesgoInherente AS INT) AS RiesgoInherente, a.idAmenaza, a.descripcionAmenaza " & FromAmenazaArea & _
                " INNER JOIN Amenaza a ON a.idAmenaza = ea.idAmenaza " & _
                " WHERE ar.idEstudio = @idEstudio AND ar.idArea = @idArea AND ri.idNivel = @idNivel AND ea.idRango = @idRango " & _
                DaoEstudioArea.FiltroAmenazaEnCategoriaCritica & " ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(3) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idArea", idArea)
            params(2) = New CmdParameter("@idNivel", idNivel)
            params(3) = New CmdParameter("@idRango", idRango)
            Return Consultar(sql, params)
        End Function

    End Class
End Namespace
