Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Organizational areas taking part in a study (EstudioArea).
    ''' </summary>
    Public Class DaoEstudioArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea

        ''' <summary>
        ''' The text ends after the joins, so callers add their own WHERE. The INNER JOIN drops any
        ''' study area whose AreaOrganizacional row is missing.
        ''' </summary>
        Private Const SelectEstudioArea As String = "SELECT ea.idEstudioArea, ea.idEstudio, ea.idArea, ao.nombreArea, ao.idEmpresa, ea.seleccionImprimir " & _
            " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea "

        ''' <summary>
        ''' Same fill-close-merge sequence as in the other data access classes: the connection is
        ''' closed in Finally, and the first result table is merged into TblEstudioArea by column
        ''' name.
        ''' </summary>
        Private Function Consultar(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioArea
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim estudioArea As New DsEstudioArea
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            estudioArea.TblEstudioArea.Merge(ds.Tables(0))
            Return estudioArea
        End Function

        ''' <summary>
        ''' The areas of the study. An empty idArea gives all of them; otherwise only that area.
        ''' </summary>
        Public Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer, ByVal idArea As String) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarAreasPorIdEstudio
            ' The study filter is fixed. The area filter is added only when an area id is given.
            Dim sql As String = SelectEstudioArea & " WHERE ea.idEstudio = @idEstudio "
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            ' An empty string means all areas of the study. A value such as "7" adds the area
            ' condition. A non-numeric value makes CInt throw before any query runs.
            If idArea = "" Then
                params(1) = New CmdParameter("@idArea", DBNull.Value)
            Else
                sql = sql & " AND ea.idArea = @idArea "
                params(1) = New CmdParameter("@idArea", CInt(idArea))
            End If
            ' The ORDER BY is appended last because both branches may add to the WHERE clause
            ' first.
            sql = sql & " ORDER BY ao.nombreArea"
            Return Consultar(sql, params)
        End Function

        Public Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarEstudioAreaPorIdEstudioArea
            Dim sql As String = SelectEstudioArea & " WHERE ea.idEstudioArea = @idEstudioArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            Return Consultar(sql, params)
        End Function

        ''' <summary>
        ''' The areas of the study that have at least one threat selected in the study, so they go
        ''' on past step three.
        ''' </summary>
        Public Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante
            ' A study area is joined to each of its threat links whose threat has seleccion = 1.
            ' DISTINCT folds these back to one row per area. Example: an area linked to three
            ' selected threats gives three join rows, which collapse into one. An area with no
            ' selected threat drops out of the result.
            Dim sql As String = "SELECT DISTINCT ea.idEstudioArea, ea.idEstudio, ea.idArea, ao.nombreArea, ao.idEmpresa, ea.seleccionImprimir " & _
                " FROM EstudioArea ea INNER JOIN AreaOrganizacional ao ON ao.idArea = ea.idArea " & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioArea = ea.idEstudioArea " & _
                " INNER JOIN EstudioAmenaza am ON am.idEstudioAmenaza = eaa.idEstudioAmenaza AND am.seleccion = 1 " & _
                " WHERE ea.idEstudio = @idEstudio ORDER BY ao.nombreArea"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            Return Consultar(sql, params)
        End Function

        ' Threats of the study assigned to a critical (selected) risk category of the study.
        Friend Const FiltroAmenazaEnCategoriaCritica As String = " AND ea.idAmenaza IN (SELECT ra.idAmenaza FROM RiesgoAmenaza ra " & _
            " INNER JOIN RiesgoAmenazaEstudio rae ON rae.idRiesgoAmenaza = ra.idRiesgoAmenaza " & _
            " INNER JOIN EstudioCategoria ec ON ec.idEstudioCategoria = rae.idEstudioCategoria " & _
            " WHERE ec.idEstudio = ea.idEstudio AND ec.seleccionCategoria = 1) "

        ' Probability, impact and inherent risk of each threat, with the texts of its company.
        Friend Const SelectAmenazaRiesgoInherente As String = "SELECT DISTINCT ea.idEstudioAmenaza, ea.idEstudio, ea.idEmpresa, a.idAmenaza, a.descripcionAmenaza, " & _
            " d.texto AS descripcionProbabilidad, CAST(p.valorProbabilidad AS INT) AS valorProbabilidad, di.texto AS descripcionImpacto, " & _
            " CAST(i.valorImpacto AS INT) AS valorImpacto, ea.idRiesgoInherente, CAST(ri.valorRiesgoInherente AS INT) AS riesgoInherente, " & _
            " dr.texto AS descripcionRiesgoInherente, nr.colorNivel " & _
            DaoEstudioAgente.FromAmenazaProbabilidadImpacto & _
            " LEFT JOIN RiesgoInherente ri ON ri.idRiesgo = ea.idRiesgoInherente " & _
            " LEFT JOIN NivelRiesgo nr ON nr.idNivel = ri.idNivel " & _
            " LEFT JOIN RiesgoInherenteEmpresa rie ON rie.idRiesgo = ri.idRiesgo AND rie.idEmpresa = ea.idEmpresa " & _
            " LEFT JOIN DescripcionModificada dr ON dr.idDescripcion = rie.idDescripcion "

        ' Meaning the company gives to an inherent risk value (t.RiesgoInherente of company t.idEmpresa).
        Friend Const SelectSignificadoRiesgo As String = "(SELECT MAX(dm.texto) FROM Empresa em " & _
            " INNER JOIN RiesgoInherente rim ON rim.idMetodo = em.idMetodo " & _
            " INNER JOIN RiesgoInherenteEmpresa riem ON riem.idRiesgo = rim.idRiesgo AND riem.idEmpresa = em.idEmpresa " & _
            " INNER JOIN DescripcionModificada dm ON dm.idDescripcion = riem.idDescripcion " & _
            " WHERE em.idEmpresa = t.idEmpresa AND rim.valorRiesgoInherente = t.RiesgoInherente) "

        ' The colour of the level of the highest inherent risk of a group of threats (the profile grids colour it).
        Friend Const SelectColorRiesgo As String = ", (SELECT MAX(nr.colorNivel) FROM Empresa em " & _
            " INNER JOIN RiesgoInherente rim ON rim.idMetodo = em.idMetodo " & _
            " INNER JOIN NivelRiesgo nr ON nr.idNivel = rim.idNivel " & _
            " WHERE em.idEmpresa = ea.idEmpresa AND rim.valorRiesgoInherente = MAX(ri.valorRiesgoInherente)) AS colorNivel "

        ''' <summary>
        ''' Same fill-close-merge sequence, but the result goes into TblEstudioAmenaza. It is shared
        ''' by the threat queries of this class.
        ''' </summary>
        Private Function ConsultarAmenazas(ByVal sql As String, ByVal params() As CmdParameter) As DsEstudioAmenaza
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim amenazas As New DsEstudioAmenaza
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            amenazas.TblEstudioAmenaza.Merge(ds.Tables(0))
            Return amenazas
        End Function

        ''' <summary>
        ''' Adds the area to the study on the caller's db and returns the new idEstudioArea.
        ''' </summary>
        Public Function InsertarEstudioArea(ByVal estudioArea As DsEstudioArea.TblEstudioAreaRow, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.InsertarEstudioArea
            ' SCOPE_IDENTITY returns the identity made by this INSERT in the same batch, as a
            ' decimal, and CInt turns it into the new idEstudioArea. The caller's db is not closed
            ' here.
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idArea", estudioArea.idArea)
            params(1) = New CmdParameter("@idEstudio", estudioArea.idEstudio)
            Return CInt(db.ExecuteScalar("INSERT INTO EstudioArea (idArea, idEstudio) VALUES (@idArea, @idEstudio); SELECT SCOPE_IDENTITY(); ", CommandType.Text, params))
        End Function

        ''' <summary>
        ''' The row is deleted on the caller's db, which stays open. Any rows in other tables that
        ''' still point to this idEstudioArea are not touched by this statement.
        ''' </summary>
        Public Sub EliminarEstudioArea(ByVal idEstudioArea As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.EliminarEstudioArea
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            db.ExecuteCommand("DELETE FROM EstudioArea WHERE idEstudioArea = @idEstudioArea", CommandType.Text, params)
        End Sub

        ''' <summary>
        ''' The threats of the area that belong to a critical category of the study, with their
        ''' probability, impact and inherent risk.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarAmenazasPorIdEstudioArea
            ' SelectAmenazaRiesgoInherente names EstudioAmenaza as ea, and the category filter
            ' relies on that alias for ea.idAmenaza and ea.idEstudio. The filter starts with AND,
            ' so it must follow the WHERE and come before the ORDER BY. A threat of the area that
            ' is in no selected category of its study is left out.
            Dim sql As String = SelectAmenazaRiesgoInherente & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                " WHERE eaa.idEstudioArea = @idEstudioArea " & FiltroAmenazaEnCategoriaCritica & " ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(0) {}
            params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            Return ConsultarAmenazas(sql, params)
        End Function

        ''' <summary>
        ''' The same threats, only those in one cell of the probability and impact matrix.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioAreaAndValorProbabilidadAndValorImpacto(ByVal idEstudioArea As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioArea.ConsultarAmenazasPorIdEstudioAreaAndValorProbabilidadAndValorImpacto
            ' The p and i aliases come from the shared FROM fragment. The raw probability and
            ' impact values are compared with the integer parameters, which picks out one cell,
            ' such as probability 3 with impact 4. The category filter and the ordering are the
            ' same as in the method above.
            Dim sql As String = SelectAmenazaRiesgoInherente & _
                " INNER JOIN EstudioAmenazaArea eaa ON eaa.idEstudioAmenaza = ea.idEstudioAmenaza " & _
                " WHERE eaa.idEstudioArea = @idEstudioArea AND p.valorProbabilidad = @valorProbabilidad AND i.valorImpacto = @valorImpacto " & _
                FiltroAmenazaEnCategoriaCritica & " ORDER BY a.idAmenaza"
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudioArea", idEstudioArea)
            params(1) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            params(2) = New CmdParameter("@valorImpacto", valorImpacto)
            Return ConsultarAmenazas(sql, params)
        End Function

    End Class
End Namespace
