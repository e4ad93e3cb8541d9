' Data access for the links between risk studies and scenarios (EstudioEscenario), plus their
' monitoring and control-compliance audit snapshots. It also reads the threats, findings and
' protection percentages attached to those links. Query methods run parameterized SQL and merge
' the first result table into a typed dataset. Methods that take an IDataBase argument work on the
' caller's connection object, so a caller can chain them on one IDataBase; the others fetch their
' own from LocalizadorAccesoDatos. Audit data reuses the monitoring-named columns of
' TblEstudioEscenarioRow, so callers fill those fields for both flows.
Imports System.Data
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Implements IDaoEstudioEscenario without instance state, so one instance can be shared; every
    ''' value a method needs arrives through its parameters or the row it is given.
    ''' </summary>
    Public Class DaoEstudioEscenario
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario

        ''' <summary>
        ''' Returns the study's scenarios that have at least one selected threat and also appear in
        ''' the audit findings of the same study.
        ''' </summary>
        Public Function ConsultarEscenariosPorIdEstudioquetienenHallazgos(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenariosPorIdEstudioquetienenHallazgos
            ' The connection object comes from the locator rather than from the caller, so this
            ' query runs outside any IDataBase a caller may be using.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The comma-separated FROM list is an inner join whose conditions all sit in the WHERE
            ' clause; dropping any one of them turns that pair of tables into a cross product.
            ' DISTINCT is needed because a scenario linked to, say, three selected threats yields
            ' three joined rows, which collapse to one. The IN subquery limits the result to
            ' scenarios with rows in HallazgosAuditoria for the same @idEstudio.
            sql = "SELECT DISTINCT e.idEscenario, e.descripcionEscenario, ee.idEstudioEscenario FROM Escenario e,EstudioEscenario ee, EstudioAmenazaEscenario eae, EstudioAmenaza ea " _
                      & "WHERE(ee.idEstudio = @idEstudio) " _
                      & "AND ee.idEscenario=e.idEscenario " _
                      & "AND ee.idEstudioEscenario = eae.idEstudioEscenario " _
                      & "AND eae.idEstudioAmenaza = ea.idEstudioAmenaza " _
                      & "AND ea.seleccion=1 " _
                      & "AND ea.idEstudio= ee.idEstudio  " _
                      & "AND ee.idEscenario in  " _
                      & " ( " _
                      & "  SELECT idEscenario  " _
                      & " FROM HallazgosAuditoria   WHERE idEstudio=@idEstudio " _
                      & " ) " _
                      & "ORDER BY e.idEscenario "
            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            ' @idEstudio appears twice in the SQL but is bound once, because the parameter is
            ' matched by name.
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' Merge copies the rows into the typed table, so the column names and aliases in the
            ' SELECT must match the typed column names for the values to land where callers read
            ' them.
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Looks up the link row for one scenario in one study; an empty table means the scenario
        ''' is not part of that study.
        ''' </summary>
        Public Function ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(ByVal idEscenario As Integer, ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEstudioEscenarioPoridEscenarioAndidEstudio
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' SELECT * returns every column of EstudioEscenario, so adding a column to the table
            ' also adds it to the result that is merged below.
            Dim sql As String = "SELECT * FROM EstudioEscenario WHERE idEscenario = @idEscenario " _
                    & " AND idEstudio = @idEstudio"

            Dim dsEstudioEscenario = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(1) As CmdParameter
            parms(0) = New CmdParameter("@idEscenario", idEscenario)
            parms(1) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEstudioEscenario.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenario
        End Function

        Public Sub EliminarRelacionEscenarioProceso(ByVal dsEscenarioEstudio As Com.Alvozo.LogicaNegocio.DsEstudioEscenario, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.EliminarRelacionEscenarioProceso

        End Sub

        ''' <summary>
        ''' Inserts a study-scenario link on the caller's connection, writes the new key back into
        ''' the given row and returns that key.
        ''' </summary>
        Public Function InsertarEstudioEscenario(ByVal estudioEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.InsertarEstudioEscenario

            ' Sentencia de insercion
            Dim sql As String = "INSERT INTO EstudioEscenario " _
                    & "(" _
                    & "	idEscenario," _
                    & "	idEstudio, idUsuario" _
                    & ") " _
                    & "VALUES(" _
                    & "	@idEscenario," _
                    & "	@idEstudio, @idUsuario); " _
                    & "SELECT SCOPE_IDENTITY(); "

            ' Parametros
            Dim parms(2) As CmdParameter
            ' Only idEscenario, idEstudio and idUsuario are read from the row; the other fields of
            ' the row are not stored by this insert.
            parms(0) = New CmdParameter("@idEscenario", estudioEscenario.idEscenario)
            parms(1) = New CmdParameter("@idEstudio", estudioEscenario.idEstudio)
            parms(2) = New CmdParameter("@idUsuario", estudioEscenario.idUsuario)

            ' Ejecutar el escalar
            Dim id As Integer = db.ExecuteScalar(sql, CommandType.Text, parms)
            ' The generated key is written back into the row, so the caller's row can be used
            ' right away for dependent inserts without another query. SCOPE_IDENTITY runs in the
            ' same batch as the INSERT, so it returns this insert's identity and not one produced
            ' elsewhere.
            estudioEscenario.idEstudioEscenario = id
            Return id

        End Function

        ''' <summary>
        ''' Deletes a single EstudioEscenario row by its key, on the caller's connection; only this
        ''' table is touched by the statement.
        ''' </summary>
        Public Sub EliminarEstudioEscenario(ByVal id As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.EliminarEstudioEscenario
            Dim sql As String = "DELETE FROM EstudioEscenario WHERE idEstudioEscenario = @idEstudioEscenario"
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", id)
            db.ExecuteCommand(sql, CommandType.Text, parms)
        End Sub

        ''' <summary>
        ''' Deletes a link through the SP_EliminarEstudioEscenario stored procedure on a connection
        ''' from the locator; what the procedure removes besides the link is defined in the
        ''' database.
        ''' </summary>
        Public Sub EliminarEstudioEscenarioCascada(ByVal idEstudioEscenario As Integer) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.EliminarEstudioEscenarioCascada
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "SP_EliminarEstudioEscenario"
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            ' CommandType.StoredProcedure makes the sql text the procedure name, and
            ' @idEstudioEscenario must match the procedure's parameter name.
            db.ExecuteNonQuery(sql, CommandType.StoredProcedure, parms)
        End Sub

        ''' <summary>
        ''' Lists a study's scenarios with description, detail and designer opinion; passing any
        ''' non-empty TieneHallazgos adds a filter to scenarios with audit findings.
        ''' </summary>
        Public Function ConsultarEscenariosPorIdEstudio(ByVal idEstudio As Integer, _
            Optional ByVal TieneHallazgos As String = "") As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenariosPorIdEstudio

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' ISNULL turns a missing designer opinion into a single space, so the opiniondisenador
            ' column is not DBNull for callers.
            sql = "SELECT e.idEscenario, e.descripcionEscenario, e.detalleEscenario  " _
                  & ", ee.idEstudioEscenario, ee.idEstudio, ISNULL(ee.opinionDisenador, ' ' ) AS opiniondisenador FROM Escenario e,EstudioEscenario ee WHERE ee.idEstudio = @idEstudio " _
                  & "AND ee.idEscenario=e.idEscenario "

            ' Only emptiness is tested, not the value: "No" or "0" still switches the filter on,
            ' and only the default empty string leaves it off.
            If TieneHallazgos <> "" Then

                ' The subquery reuses @idEstudio, so the findings counted belong to the same study
                ' as the scenarios.
                sql = sql _
                & " AND e.idEscenario IN " _
                & " (" _
                & "  SELECT DISTINCT idEscenario  " _
                & " FROM HallazgosAuditoria " _
                & " WHERE idEstudio=@idEstudio " _
                & " ) "


            End If

            ' ORDER BY is appended after the optional filter because SQL requires it to come last;
            ' moving it above the IN clause would break the statement.
            sql = sql _
                & " ORDER BY e.idEscenario "

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Returns the threats linked to one study scenario with their probability, impact,
        ''' inherent risk, level color, company, evaluation method and scenario description.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarAmenazasPorIdEstudioEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Probability comes from the threat's frequency through FrecuenciaOcurrenciaEmpresa,
            ' and impact from its loss range through RangoPerdidaEmpresa. Inherent risk comes from
            ' idRiesgoInherente, and the level color from RiesgoInherente.idNivel. Criticidad must
            ' hold the matching impact, probability and risk combination. The company tables are
            ' tied to one idEmpresa, and DescripcionModificada is joined three times (d, di, dr)
            ' for the three texts. A threat lacking any of these rows drops out. The IN subquery
            ' keeps only threats of categories selected in the study.
            Dim sql As String = "SELECT  a.idAmenaza ,a.descripcionAmenaza, d.texto as descripcionProbabilidad , p.valorProbabilidad" _
            & ",di.texto as descripcionImpacto, i.valorImpacto, dr.texto as descripcionRiesgoInherente, ri.valorRiesgoInherente, ea.idRiesgoInherente, nr.colorNivel" _
            & ", ea.idEstudioAmenaza, eae.idEstudioAmenazaEscenario, e.nombreEmpresa,m.nombreMetodo,es.descripcionEscenario,es.idEscenario " _
            & "FROM Amenaza a, EstudioAmenazaEscenario eae, EstudioAmenaza ea, DescripcionModificada d, Probabilidad p, " _
            & "FrecuenciaOcurrenciaEmpresa foe, ProbabilidadEmpresa pe, DescripcionModificada di, Impacto i, RangoPerdidaEmpresa rpe, ImpactoEmpresa ie, " _
            & "DescripcionModificada dr, RiesgoInherente ri, RiesgoInherenteEmpresa rie ,Criticidad c,NivelRiesgo nr, Empresa e, MetodoEvaluacion m, " _
            & "EstudioEscenario ee, Escenario es " _
            & "WHERE eae.idEstudioEscenario = @idEstudioEscenario " _
            & " AND eae.idEstudioAmenaza=ea.idEstudioAmenaza AND ea.idAmenaza=a.idAmenaza " _
            & "AND ea.idFrecuencia = foe.idFrecuencia AND foe.idProbabilidad = p.idProbabilidad " _
            & "AND p.idProbabilidad = pe.idProbabilidad AND pe.idDescripcion = d.idDescripcion " _
            & "AND foe.idEmpresa = pe.idEmpresa AND ea.idRango = rpe.idRango " _
            & "AND rpe.idImpacto=i.idImpacto AND i.idImpacto=ie.idImpacto AND ie.idDescripcion = di.idDescripcion " _
            & "AND rpe.idEmpresa = ie.idEmpresa AND ie.idEmpresa = pe.idEmpresa " _
            & "AND ea.idRiesgoInherente = ri.idRiesgo AND ri.idRiesgo = rie.idRiesgo " _
            & "AND rie.idDescripcion=dr.idDescripcion AND rie.idEmpresa = ie.idEmpresa " _
            & "AND c.idImpacto = i.idImpacto AND c.idProbabilidad = p.idProbabilidad " _
            & "AND c.idRiesgo=ri.idRiesgo AND ri.idNivel =nr.idNivel AND e.idEmpresa = ea.idEmpresa AND m.idMetodo = e.idMetodo " _
            & "AND ee.idEstudio = ea.idEstudio AND eae.idEstudioEscenario = ee.idEstudioEscenario " _
            & "AND es.idEscenario = ee.idEscenario AND es.idEscenario = ee.idEscenario " _
            & "AND a.idAmenaza IN (SELECT RiesgoAmenaza.idAmenaza FROM RiesgoAmenaza " _
            & "INNER JOIN RiesgoAmenazaEstudio ON RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza " _
            & "INNER JOIN  EstudioCategoria ON " _
            & "EstudioCategoria.idEstudioCategoria = RiesgoAmenazaEstudio.idEstudioCategoria " _
            & "WHERE EstudioCategoria.idEstudio = ea.idEstudio " _
            & "AND EstudioCategoria.seleccionCategoria = 1) ORDER BY a.idAmenaza "
            Dim dsAmenazasEstudioEscenario = New DsEstudioAmenaza()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            ' One parameter drives the whole query; the study is reached through the link row, so
            ' no study id is passed.
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' The result goes into DsEstudioAmenaza, not the scenario dataset, because its rows
            ' describe threats.
            dsAmenazasEstudioEscenario.tblEstudioAmenaza.Merge(ds.Tables(0))
            Return dsAmenazasEstudioEscenario
        End Function
        ''' <summary>
        ''' Returns the threats of one study scenario that fall into a single probability-impact
        ''' cell, chosen by the numeric values and not by ids.
        ''' </summary>
        Public Function ConsultarAmenazasPorIdEstudioEscenarioAndValorProbabilidadAndValorImpacto(ByVal idEstudioEscenario As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarAmenazasPorIdEstudioEscenarioAndValorProbabilidadAndValorImpacto
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The filters match Probabilidad.valorProbabilidad and Impacto.valorImpacto. For
            ' example, 3 and 2 return threats whose frequency maps to probability value 3 and
            ' whose loss range maps to impact value 2, for the threat's own company. dm1 and dm2
            ' give the two description texts. The same category-selection subquery applies, and
            ' with no ORDER BY the row order is not fixed.
            Dim sql As String = "SELECT " _
            & "a.idAmenaza, a.descripcionAmenaza, ee.idEstudioEscenario, dm1.texto as descripcionProbabilidad, p.valorProbabilidad, dm2.texto as descripcionImpacto, i.valorImpacto FROM Amenaza a, EstudioAmenaza ea, EstudioEscenario ee, EstudioAmenazaEscenario eae,Probabilidad p, Impacto i, ProbabilidadEmpresa pe, ImpactoEmpresa ie, FrecuenciaOcurrenciaEmpresa foe, RangoPerdidaEmpresa r, DescripcionModificada dm1, DescripcionModificada dm2 " _
            & "WHERE(ee.idEstudioEscenario = @idEstudioEscenario) AND ee.idEstudioEscenario = eae.idEstudioEscenario AND eae.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza AND p.valorProbabilidad = @valorProbabilidad AND p.idProbabilidad = foe.idProbabilidad AND foe.idFrecuencia = ea.idFrecuencia " _
            & "AND p.idProbabilidad = pe.idProbabilidad AND pe.idDescripcion = dm1.idDescripcion AND pe.idEmpresa = foe.idEmpresa AND i.valorImpacto = @valorImpacto AND i.idImpacto = r.idImpacto AND r.idRango = ea.idRango AND i.idImpacto = ie.idImpacto " _
            & "AND r.idEmpresa = ie.idEmpresa AND ie.idDescripcion = dm2.idDescripcion AND  pe.idEmpresa = ie.idEmpresa AND ie.idEmpresa = ea.idEmpresa " _
            & "AND a.idAmenaza IN (SELECT RiesgoAmenaza.idAmenaza FROM RiesgoAmenaza " _
            & "INNER JOIN RiesgoAmenazaEstudio ON RiesgoAmenazaEstudio.idRiesgoAmenaza = RiesgoAmenaza.idRiesgoAmenaza " _
            & "INNER JOIN  EstudioCategoria ON " _
            & "EstudioCategoria.idEstudioCategoria = RiesgoAmenazaEstudio.idEstudioCategoria " _
            & "WHERE EstudioCategoria.idEstudio = ea.idEstudio " _
            & "AND EstudioCategoria.seleccionCategoria = 1) "
            Dim dsAmenazasEstudioEscenario = New DsEstudioAmenaza()
            Dim ds As DataSet = New DataSet
            ' Three parameters are bound by name, so their order in the array need not follow
            ' their order in the SQL.
            Dim parms(2) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            parms(1) = New CmdParameter("@valorProbabilidad", valorProbabilidad)
            parms(2) = New CmdParameter("@valorImpacto", valorImpacto)

            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsAmenazasEstudioEscenario.tblEstudioAmenaza.Merge(ds.Tables(0))
            Return dsAmenazasEstudioEscenario
        End Function

        ''' <summary>
        ''' Returns the full link row for one key, plus the scenario's description and owning
        ''' company.
        ''' </summary>
        Public Function ConsultarEstudioEscenarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEstudioEscenarioPorIdEstudioEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' ee.* brings every EstudioEscenario column, while e.descripcionEscenario and
            ' e.idEmpresa are the only columns taken from Escenario.
            Dim sql As String = "SELECT e.descripcionEscenario, e.idEmpresa, ee.* FROM EstudioEscenario ee,Escenario e " _
                    & "WHERE ee.idEstudioEscenario = @idEstudioEscenario  " _
                    & "AND ee.idEscenario = e.idEscenario"


            Dim dsEstudioEscenario = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEstudioEscenario.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenario
        End Function

        ''' <summary>
        ''' Counts the threat links of one study scenario whose three criteria all have values; a
        ''' link missing any criterion is not counted, and no links gives 0.
        ''' </summary>
        Public Function ContarProteccionExistenteEnEstudioAmenazaEscenario(ByVal idEstudioEscenario As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ContarProteccionExistenteEnEstudioAmenazaEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            sql = "SELECT COUNT(*) FROM EstudioAmenazaEscenario WHERE  idEstudioEscenario = @idEstudioEscenario AND criterio1 IS NOT NULL AND criterio2 IS NOT NULL AND criterio3 IS NOT NULL"
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            ' COUNT(*) always yields one row, so ExecuteScalar returns a number here even when
            ' nothing matches.
            Return db.ExecuteScalar(sql, CommandType.Text, parms)
        End Function

        ''' <summary>
        ''' Saves the designer opinion of a study scenario on a connection from the locator.
        ''' </summary>
        Public Sub GuardarOpinionDiseñador(ByVal estudioEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.GuardarOpinionDiseñador
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "UPDATE EstudioEscenario " _
                                 & "SET opinionDisenador = @opinionDisenador " _
                                 & "WHERE idEstudioEscenario = @idEstudioEscenario"

            Dim parms(1) As CmdParameter
            ' Only row 0 of the table is read, so the dataset must hold at least one row; any
            ' further rows are ignored.
            parms(0) = New CmdParameter("@opinionDisenador", estudioEscenario.TblEstudioEscenario(0).opiniondisenador)
            parms(1) = New CmdParameter("@idEstudioEscenario", estudioEscenario.TblEstudioEscenario(0).idEstudioEscenario)

            db.ExecuteCommand(sql, CommandType.Text, parms)

        End Sub

        ''' <summary>
        ''' Copies a scenario's protection level and percentages into its monitoring columns, on the
        ''' caller's connection.
        ''' </summary>
        Public Sub ActualizarPerfilRiesgoMonitoreoPorEscenario(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ActualizarPerfilRiesgoMonitoreoPorEscenario
            Dim sql As String = "UPDATE EstudioEscenario SET idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo " _
            & ", proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo, riesgoResidualMonitoreo = @riesgoResidualMonitoreo " _
            & "WHERE idEstudioEscenario = @idEstudioEscenario"

            Dim parms(3) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            ' The row's idProteccionEmpresa, porcentajePE and porcentajeRR feed the monitoring
            ' columns; porcentajePE has the alias produced by
            ' ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorEscenario.
            parms(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosEscenario.idProteccionEmpresa)
            parms(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosEscenario.porcentajePE)
            parms(3) = New CmdParameter("@riesgoResidualMonitoreo", datosEscenario.porcentajeRR)
            db.ExecuteCommand(sql, CommandType.Text, parms)
        End Sub

        ''' <summary>
        ''' Computes the average monitoring protection percentage over a study scenario's controlled
        ''' threats.
        ''' </summary>
        Public Function ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' AVG covers threats with tieneControl = 1 linked to the scenario in the same study;
            ' SQL's AVG skips NULL values. ROUND keeps two decimals, so 33.333 becomes 33.33, and
            ' values 40, 55 and 70 give 55. The joins to pee, pe, ri and a only keep threats that
            ' have those references. The GROUP BY gives at most one row, and none when no threat
            ' qualifies.
            Dim innerJoin As String = "SELECT ee.idEstudioEscenario, ee.idEstudio, e.idEscenario" _
                & ", ROUND(AVG(ea.proteccionExistenteMonitoreo),2) AS porcentajePE" _
                & " FROM EstudioAmenazaEscenario eae,Escenario e, EstudioEscenario ee, EstudioAmenaza ea, ProtExistenteRiesgoResidualEmpresa pee, ProtExistenteRiesgoResidual pe, RiesgoInherente ri, Amenaza a" _
                & " WHERE ee.idEstudioEscenario = @idEstudioEscenario AND ea.idProteccionEmpresaMonitoreo = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND ea.idRiesgoInherente = ri.idRiesgo AND eae.idEstudioEscenario = ee.idEstudioEscenario AND eae.idEstudioAmenaza = ea.idEstudioAmenaza" _
                & " AND ee.idEscenario = e.idEscenario AND ea.idEstudio = ee.idEstudio AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1 GROUP BY ee.idEstudioEscenario, ee.idEstudio, e.idEscenario"

            Dim dsEstudioEscenario = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            ' The variable named innerJoin holds the SQL text and is passed as the command text.
            db.ExecuteQuery(ds, innerJoin, CommandType.Text, parms)
            dsEstudioEscenario.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenario
        End Function

        ''' <summary>
        ''' Returns up to five of the newest monitoring snapshots of one study scenario for the
        ''' given monitoring type, with the risk level color of each.
        ''' </summary>
        Public Function ConsultarHistoricoPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer, ByVal tipoMonitoreo As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoMonitoreo Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarHistoricoPorIdEstudioEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' TOP 5 with ORDER BY m.fechaMonitoreo DESC picks the five most recent monitorings.
            ' The color comes from the snapshot's protection level through
            ' ProtExistenteRiesgoResidual.idNivel, and snapshots without a protection level drop
            ' out of the join. m.idEstudio = ee.idEstudio keeps only monitorings of the scenario's
            ' own study.
            Dim sql As String = "SELECT TOP 5 eem.idEstudioEscenarioMonitoreo,eem.idEstudioEscenario,eem.idMonitoreo, " _
             & "eem.idProteccionEmpresaMonitoreo,eem.proteccionExistenteMonitoreo, eem.riesgoResidualMonitoreo, m.fechaMonitoreo, n.colorNivel" _
             & " FROM Monitoreo m, EstudioEscenarioMonitoreo eem,EstudioEscenario ee, ProtExistenteRiesgoResidualEmpresa pe,ProtExistenteRiesgoResidual p, NivelRiesgo n" _
             & " WHERE eem.idEstudioEscenario = @idEstudioEscenario AND eem.idMonitoreo= m.idMonitoreo " _
             & "AND m.tipoMonitoreo = @tipoMonitoreo AND eem.idEstudioEscenario  = ee.idEstudioEscenario" _
             & " AND  ee.idEstudio= m.idEstudio AND eem.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa " _
             & "AND pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel ORDER BY  m.fechaMonitoreo DESC"




            Dim dsHistoricoEstudioEscenario = New DsHistoricoMonitoreo()
            Dim ds As DataSet = New DataSet
            Dim parms(1) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            parms(1) = New CmdParameter("@tipoMonitoreo", tipoMonitoreo)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' The rows go into DsHistoricoMonitoreo, whose table is filled from the aliases chosen
            ' in the SELECT.
            dsHistoricoEstudioEscenario.tblHistoricoMonitoreo.Merge(ds.Tables(0))
            Return dsHistoricoEstudioEscenario
        End Function

        ''' <summary>
        ''' Looks up the monitoring snapshot of one scenario for one monitoring, on the caller's
        ''' connection. An empty result means no row exists for that pair, which is what
        ''' InsertarDatosDePeYRrPorMonitoreo creates; otherwise ActualizarDatosDePeYRrPorMonitoreo
        ''' rewrites the existing row.
        ''' </summary>
        Public Function ConsultarEscenarioEnEstudioEscenarioMonitoreo(ByVal idEstudioEscenario As Integer, ByVal idMonitoreo As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenarioEnEstudioEscenarioMonitoreo
            Dim sql As String = "SELECT * FROM EstudioEscenarioMonitoreo" _
                    & " WHERE  idEstudioEscenario = @idEstudioEscenario AND idMonitoreo = @idMonitoreo"

            Dim dsEstudioEscenarioMonitoreo = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(1) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            parms(1) = New CmdParameter("@idMonitoreo", idMonitoreo)

            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' EstudioEscenarioMonitoreo rows are merged into the scenario table, so its matching
            ' column names carry the snapshot values.
            dsEstudioEscenarioMonitoreo.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenarioMonitoreo
        End Function

        ''' <summary>
        ''' Rewrites an existing monitoring snapshot matched by scenario and monitoring, on the
        ''' caller's connection.
        ''' </summary>
        Public Function ActualizarDatosDePeYRrPorMonitoreo(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ActualizarDatosDePeYRrPorMonitoreo
            ' idMonitoreo is set to the same value it is matched on, so the row keeps its
            ' monitoring and only the protection id and two percentages change.
            Dim sql As String = "UPDATE EstudioEscenarioMonitoreo SET idProteccionEmpresaMonitoreo = @idProteccionEmpresaMonitoreo " _
            & ", proteccionExistenteMonitoreo = @proteccionExistenteMonitoreo, riesgoResidualMonitoreo = @riesgoResidualMonitoreo, idMonitoreo = @idMonitoreo " _
            & "WHERE idEstudioEscenario = @idEstudioEscenario AND idMonitoreo = @idMonitoreo"

            Dim parms(4) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            ' The monitoring-named fields of the row are used here, unlike
            ' ActualizarPerfilRiesgoMonitoreoPorEscenario, which reads idProteccionEmpresa,
            ' porcentajePE and porcentajeRR.
            parms(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosEscenario.idProteccionEmpresaMonitoreo)
            parms(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosEscenario.proteccionExistenteMonitoreo)
            parms(3) = New CmdParameter("@riesgoResidualMonitoreo", datosEscenario.riesgoResidualMonitoreo)
            parms(4) = New CmdParameter("@idMonitoreo", datosEscenario.idMonitoreo)
            db.ExecuteCommand(sql, CommandType.Text, parms)
            ' The same row object passed in is returned, with no values changed by this method.
            Return datosEscenario

        End Function

        ''' <summary>
        ''' Creates a monitoring snapshot for a scenario and returns its new identity boxed as
        ''' Object.
        ''' </summary>
        Public Function InsertarDatosDePeYRrPorMonitoreo(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Object Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.InsertarDatosDePeYRrPorMonitoreo
            ' Insert
            Dim sql As String = "INSERT INTO EstudioEscenarioMonitoreo " _
                    & "(" _
                    & "	idEstudioEscenario," _
                    & " idProteccionEmpresaMonitoreo," _
                    & "	proteccionExistenteMonitoreo," _
                    & " riesgoResidualMonitoreo, idMonitoreo" _
                    & ") " _
                    & "VALUES(" _
                    & "	@idEstudioEscenario," _
                    & " @idProteccionEmpresaMonitoreo," _
                    & "	@proteccionExistenteMonitoreo," _
                    & " @riesgoResidualMonitoreo," _
                    & "	@idMonitoreo); " _
                    & "SELECT SCOPE_IDENTITY(); "

            ' Parametros
            Dim parms(4) As CmdParameter
            ' The five values come from the row's monitoring fields, with idMonitoreo naming the
            ' monitoring the snapshot belongs to.
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            parms(1) = New CmdParameter("@idProteccionEmpresaMonitoreo", datosEscenario.idProteccionEmpresaMonitoreo)
            parms(2) = New CmdParameter("@proteccionExistenteMonitoreo", datosEscenario.proteccionExistenteMonitoreo)
            parms(3) = New CmdParameter("@riesgoResidualMonitoreo", datosEscenario.riesgoResidualMonitoreo)
            parms(4) = New CmdParameter("@idMonitoreo", datosEscenario.idMonitoreo)

            ' Ejecutar el escalar
            Dim id As Integer = db.ExecuteScalar(sql, CommandType.Text, parms)
            ' Unlike InsertarEstudioEscenario, the new key is only returned and not written back
            ' into the row.
            Return id
        End Function

        ''' <summary>
        ''' Lists a study's scenarios reached through their areas and offices that carry a current
        ''' monitoring, labeled as id and description.
        ''' </summary>
        Public Function ConsultarEscenariosAsociadosAreasDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenariosAsociadosAreasDeMonitoreoActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The label joins the id and the text, so scenario 12 with text "Robo" reads "12 -
            ' Robo". DISTINCT collapses the repeats that arise when a scenario is tied to several
            ' areas or offices. Offices are matched to Estudio through idMonitoreoActual.
            sql = "SELECT DISTINCT e.idEscenario, (CONVERT(VARCHAR,e.idEscenario)+ ' - ' + e.descripcionEscenario) as descripcionEscenario, ee.idEstudioEscenario, ee.idEstudio FROM Escenario e,EstudioEscenario ee, EscenarioArea ea, " _
                    & "EstudioOficina eo, Estudio es WHERE ee.idEstudio = @idEstudio AND ee.idEscenario=e.idEscenario AND ee.idEstudioEscenario = ea.idEstudioEscenario AND ea.idEstudioArea = eo.idEstudioArea AND eo.idMonitoreoActual = es.idMonitoreoActual ORDER BY e.idEscenario"

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Returns the current monitoring values of a study's scenarios that have at least one
        ''' controlled threat with a recorded monitoring protection.
        ''' </summary>
        Public Function ConsultarDatosDeEscenariosDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarDatosDeEscenariosDeMonitoreoActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' ISNULL gives 0 for a missing protection id. The path area → EstudioAmenazaArea →
            ' EstudioAmenaza → EstudioAmenazaEscenario keeps a scenario only when one of its
            ' controlled threats in that area has proteccionExistenteMonitoreo filled in. DISTINCT
            ' removes the repeats from several threats or areas.
            sql = "SELECT DISTINCT ee.idEstudioEscenario, (CONVERT(VARCHAR, e.idEscenario) + ' - ' + e.descripcionEscenario) as descripcionEscenario, ISNULL(ee.idProteccionEmpresaMonitoreo, 0) as idProteccionEmpresaMonitoreo, ee.proteccionExistenteMonitoreo, ee.riesgoResidualMonitoreo " _
                    & "FROM Escenario e,EstudioEscenario ee, EscenarioArea ea, " _
                    & "EstudioOficina eo, Estudio es, EstudioAmenazaArea eaa, EstudioAmenaza eam, EstudioAmenazaEscenario eae " _
                    & "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario=e.idEscenario AND ee.idEstudioEscenario = ea.idEstudioEscenario AND ea.idEstudioArea = eo.idEstudioArea AND eo.idMonitoreoActual = es.idMonitoreoActual AND " _
                    & "eo.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = eam.idEstudioAmenaza AND eam.tieneControl = 1 AND eam.idEstudioAmenaza = eae.idEstudioAmenaza AND " _
                    & "eae.idEstudioEscenario = ee.idEstudioEscenario AND eam.proteccionExistenteMonitoreo IS NOT NULL"

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Builds the report rows of current monitoring for a study: per scenario, the protection
        ''' and residual risk percentages with their texts and level color.
        ''' </summary>
        Public Function ReporteProteccionExistenteRiesgoResidualEscenariosDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ReporteProteccionExistenteRiesgoResidualEscenariosDeMonitoreoActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Percentages default to 0 through ISNULL, while the texts come from
            ' DescripcionModificada joined twice, dpe for protection and drr for residual risk.
            ' Because ee.idProteccionEmpresaMonitoreo is inner-joined to pe, scenarios without a
            ' monitoring protection level are left out of the report. Color comes from
            ' ProtExistenteRiesgoResidual.idNivel.
            sql = "SELECT DISTINCT ee.idEstudioEscenario, (CONVERT(VARCHAR, e.idEscenario) + ' - ' + e.descripcionEscenario) as descripcionEscenario, ISNULL(ee.idProteccionEmpresaMonitoreo, 0) as idProteccionEmpresaMonitoreo, ISNULL(ee.proteccionExistenteMonitoreo,0) as porcentajePE, dpe.texto as proteccionExistente, ISNULL(ee.riesgoResidualMonitoreo,0) as porcentajeRR, drr.texto as riesgoResidual, n.colorNivel" _
                    & " FROM Escenario e,EstudioEscenario ee, EscenarioArea ea, " _
                    & "EstudioOficina eo, Estudio es, EstudioAmenazaArea eaa, EstudioAmenaza eam, EstudioAmenazaEscenario eae, ProtExistenteRiesgoResidualEmpresa pe, DescripcionModificada dpe, DescripcionModificada drr, ProtExistenteRiesgoResidual p, NivelRiesgo n " _
                    & "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario=e.idEscenario AND ee.idEstudioEscenario = ea.idEstudioEscenario " _
                    & "AND ea.idEstudioArea = eo.idEstudioArea AND eo.idMonitoreoActual = es.idMonitoreoActual AND " _
                    & "eo.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = eam.idEstudioAmenaza AND eam.tieneControl = 1 AND eam.idEstudioAmenaza = eae.idEstudioAmenaza AND " _
                    & "eae.idEstudioEscenario = ee.idEstudioEscenario AND ee.idProteccionEmpresaMonitoreo = pe.idProteccionEmpresa AND pe.idDescripcionPe = dpe.idDescripcion AND " _
                    & "pe.idDescripcionRR = drr.idDescripcion AND " _
                    & "pe.idProteccion = p.idProteccion AND p.idNivel = n.idNivel"

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Sets the user recorded on a study scenario link, on a connection from the locator.
        ''' </summary>
        Public Sub ActualizarUsuarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer, ByVal idUsuario As Integer) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ActualizarUsuarioPorIdEstudioEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String = "UPDATE EstudioEscenario SET idUsuario = @idUsuario WHERE idEstudioEscenario = @idEstudioEscenario"
            Dim parms(1) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            parms(1) = New CmdParameter("@idUsuario", idUsuario)

            db.ExecuteCommand(sql, CommandType.Text, parms)
        End Sub

        ''' <summary>
        ''' Returns a study's scenarios that have at least one selected threat (seleccion = 1), with
        ''' their designer opinion.
        ''' </summary>
        Public Function ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The joins match the first query of this class without its findings subquery.
            ' DISTINCT collapses one row per selected threat into one per scenario, and ISNULL
            ' returns a space for an empty opinion.
            sql = "SELECT DISTINCT e.idEscenario, e.descripcionEscenario, ee.idEstudioEscenario, ISNULL(ee.opinionDisenador, ' ' ) AS opiniondisenador FROM Escenario e,EstudioEscenario ee, EstudioAmenazaEscenario eae, EstudioAmenaza ea " _
          & "WHERE(ee.idEstudio = @idEstudio) " _
          & "AND ee.idEscenario=e.idEscenario " _
          & "AND ee.idEstudioEscenario = eae.idEstudioEscenario " _
          & "AND eae.idEstudioAmenaza = ea.idEstudioAmenaza " _
          & "AND ea.seleccion=1 " _
          & "AND ea.idEstudio= ee.idEstudio " _
          & "ORDER BY e.idEscenario "

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Returns the current control-compliance audit values of a study's scenarios, in the same
        ''' column shape as the monitoring query.
        ''' </summary>
        Public Function ConsultarDatosDeEscenariosDeAuditoriaCumplControlesActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarDatosDeEscenariosDeAuditoriaCumplControlesActual
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Audit columns are aliased to the monitoring names so one typed table serves both
            ' flows. Offices come from EstudioOficinaAuditoria and must belong to a PlanAuditoria.
            ' A scenario is kept only when one of its controlled threats in that area has
            ' proteccionExistenteAuditoria filled in.
            sql = "SELECT DISTINCT ee.idEstudioEscenario, (CONVERT(VARCHAR, e.idEscenario) + ' - ' + e.descripcionEscenario) as descripcionEscenario, ISNULL(ee.idProteccionEmpresaAuditoria, 0) as idProteccionEmpresaMonitoreo, ee.proteccionExistenteAuditoria as proteccionExistenteMonitoreo, ee.riesgoResidualAuditoria as riesgoResidualMonitoreo " _
                    & "FROM Escenario e,EstudioEscenario ee, EscenarioArea ea, " _
                    & "EstudioOficinaAuditoria eo, PlanAuditoria p, EstudioAmenazaArea eaa, EstudioAmenaza eam, EstudioAmenazaEscenario eae " _
                    & "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudioEscenario = ea.idEstudioEscenario AND ea.idEstudioArea = eo.idEstudioArea AND eo.idPlanAuditoria = p.idPlanAuditoria AND " _
                    & "eo.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = eam.idEstudioAmenaza AND eam.tieneControl = 1 AND eam.idEstudioAmenaza = eae.idEstudioAmenaza AND " _
                    & "eae.idEstudioEscenario = ee.idEstudioEscenario AND eam.proteccionExistenteAuditoria IS NOT NULL"

            Dim dsEscenariosEstudios = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudio", idEstudio)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEscenariosEstudios.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEscenariosEstudios
        End Function

        ''' <summary>
        ''' Computes the average audit protection percentage over a study scenario's controlled
        ''' threats, in the same way as the monitoring version.
        ''' </summary>
        Public Function ConsultarPorcentajesProteccionExistenteAndRiesgoResidualAuditoriaCumplControlesPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarPorcentajesProteccionExistenteAndRiesgoResidualAuditoriaCumplControlesPorEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            ' AVG over proteccionExistenteAuditoria of threats with tieneControl = 1 is rounded to
            ' two decimals, so 50, 60 and 65 give 58.33. Threats whose
            ' idProteccionEmpresaAuditoria has no ProtExistenteRiesgoResidualEmpresa row drop out.
            ' With no qualifying threat the grouped query returns no row.
            Dim innerJoin As String = "SELECT ee.idEstudioEscenario, ee.idEstudio, e.idEscenario" _
                & ", ROUND(AVG(ea.proteccionExistenteAuditoria),2) AS porcentajePE FROM EstudioAmenazaEscenario eae,Escenario e, EstudioEscenario ee, EstudioAmenaza ea, ProtExistenteRiesgoResidualEmpresa pee, ProtExistenteRiesgoResidual pe, RiesgoInherente ri, Amenaza a" _
                & " WHERE ee.idEstudioEscenario = @idEstudioEscenario AND ea.idProteccionEmpresaAuditoria = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND ea.idRiesgoInherente = ri.idRiesgo AND eae.idEstudioEscenario = ee.idEstudioEscenario AND eae.idEstudioAmenaza = ea.idEstudioAmenaza" _
                & " AND ee.idEscenario = e.idEscenario AND ea.idEstudio = ee.idEstudio AND ea.idAmenaza = a.idAmenaza AND ea.tieneControl = 1 GROUP BY ee.idEstudioEscenario, ee.idEstudio, e.idEscenario"

            Dim dsEstudioEscenario = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(ds, innerJoin, CommandType.Text, parms)
            dsEstudioEscenario.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenario
        End Function

        ''' <summary>
        ''' Copies a scenario's protection level and percentages into its audit columns, on the
        ''' caller's connection.
        ''' </summary>
        Public Sub ActualizarPerfilRiesgoAuditoriaCumplControlesPorEscenario(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ActualizarPerfilRiesgoAuditoriaCumplControlesPorEscenario
            Dim sql As String = "UPDATE EstudioEscenario SET idProteccionEmpresaAuditoria = @idProteccionEmpresaAuditoria " _
            & ", proteccionExistenteAuditoria = @proteccionExistenteAuditoria, riesgoResidualAuditoria = @riesgoResidualAuditoria " _
            & "WHERE idEstudioEscenario = @idEstudioEscenario"

            Dim parms(3) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            ' The row's idProteccionEmpresa, porcentajePE and porcentajeRR feed the audit columns,
            ' the same fields used for the monitoring update.
            parms(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosEscenario.idProteccionEmpresa)
            parms(2) = New CmdParameter("@proteccionExistenteAuditoria", datosEscenario.porcentajePE)
            parms(3) = New CmdParameter("@riesgoResidualAuditoria", datosEscenario.porcentajeRR)
            db.ExecuteCommand(sql, CommandType.Text, parms)

        End Sub

        ''' <summary>
        ''' Looks up the audit snapshot of one scenario for one audit plan, on the caller's
        ''' connection; an empty result means none exists for that pair yet.
        ''' </summary>
        Public Function ConsultarEscenarioEnEstudioEscenarioAuditoria(ByVal idEstudioEscenario As Integer, ByVal idPlanAuditoria As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenarioEnEstudioEscenarioAuditoria
            Dim sql As String = "SELECT * FROM EstudioEscenarioAuditoria " _
                    & "WHERE  idEstudioEscenario = @idEstudioEscenario AND idPlanAuditoria = @idPlanAuditoria"

            Dim dsEstudioEscenarioMonitoreo = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(1) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            parms(1) = New CmdParameter("@idPlanAuditoria", idPlanAuditoria)

            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' EstudioEscenarioAuditoria rows go into the scenario table under their own column
            ' names, such as the audit percentage columns.
            dsEstudioEscenarioMonitoreo.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenarioMonitoreo
        End Function

        ''' <summary>
        ''' Creates the audit snapshot of a scenario for an audit plan, on the caller's connection.
        ''' </summary>
        Public Sub InsertarDatosDePeYRrDeEscenarioParaHistoricoCumplControles(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.InsertarDatosDePeYRrDeEscenarioParaHistoricoCumplControles
            ' Insert
            Dim sqlInsert As String = "INSERT INTO EstudioEscenarioAuditoria " _
                    & "(" _
                    & "	idEstudioEscenario," _
                    & " idProteccionEmpresaAuditoria," _
                    & "	proteccionExistenteAuditoria," _
                    & " riesgoResidualAuditoria, idPlanAuditoria" _
                    & ") " _
                    & "VALUES(" _
                    & "	@idEstudioEscenario," _
                    & " @idProteccionEmpresaAuditoria," _
                    & "	@proteccionExistenteAuditoria," _
                    & " @riesgoResidualAuditoria," _
                    & "	@idPlanAuditoria); " _
                    & "SELECT SCOPE_IDENTITY(); "

            ' Parametros
            Dim parms(4) As CmdParameter
            ' The audit columns are filled from the row's monitoring-named fields, and idMonitoreo
            ' carries the audit plan id, so callers must load the plan id into idMonitoreo.
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            parms(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosEscenario.idProteccionEmpresaMonitoreo)
            parms(2) = New CmdParameter("@proteccionExistenteAuditoria", datosEscenario.proteccionExistenteMonitoreo)
            parms(3) = New CmdParameter("@riesgoResidualAuditoria", datosEscenario.riesgoResidualMonitoreo)
            parms(4) = New CmdParameter("@idPlanAuditoria", datosEscenario.idMonitoreo)

            ' Ejecutar el escalar
            db.ExecuteScalar(sqlInsert, CommandType.Text, parms)
        End Sub

        ''' <summary>
        ''' Rewrites the audit snapshot matched by scenario and plan, with the same field mapping as
        ''' the insert above.
        ''' </summary>
        Public Sub ActualizarDatosDePeYRrDeEscenarioParaHistoricoCumplControles(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ActualizarDatosDePeYRrDeEscenarioParaHistoricoCumplControles
            Dim sql As String = "UPDATE EstudioEscenarioAuditoria SET idProteccionEmpresaAuditoria = @idProteccionEmpresaAuditoria " _
            & ", proteccionExistenteAuditoria = @proteccionExistenteAuditoria, riesgoResidualAuditoria = @riesgoResidualAuditoria " _
            & "WHERE idEstudioEscenario = @idEstudioEscenario AND idPlanAuditoria = @idPlanAuditoria"

            Dim parms(4) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", datosEscenario.idEstudioEscenario)
            parms(1) = New CmdParameter("@idProteccionEmpresaAuditoria", datosEscenario.idProteccionEmpresaMonitoreo)
            parms(2) = New CmdParameter("@proteccionExistenteAuditoria", datosEscenario.proteccionExistenteMonitoreo)
            parms(3) = New CmdParameter("@riesgoResidualAuditoria", datosEscenario.riesgoResidualMonitoreo)
            ' idMonitoreo supplies the plan used in the WHERE clause, so a wrong value updates
            ' nothing rather than another plan's row.
            parms(4) = New CmdParameter("@idPlanAuditoria", datosEscenario.idMonitoreo)
            db.ExecuteCommand(sql, CommandType.Text, parms)
        End Sub

        ''' <summary>
        ''' Returns the audit snapshots of one plan with each scenario's percentages and labeled
        ''' protection and residual risk levels, ordered by scenario id.
        ''' </summary>
        Public Function ConsultarPorcentajeCumplimientoControlesPorEscenarios(ByVal idPlanAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarPorcentajeCumplimientoControlesPorEscenarios
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' Audit columns are aliased to the monitoring names for the shared typed table. Each
            ' label joins the protection value and a text, so value 3 with text "Medio" reads
            ' "3-Medio"; both labels use p.valorProteccion but different texts, dp and dr.
            ' Snapshots without a matching protection row drop out.
            sql = "SELECT ee.idEstudioEscenario, e.idEscenario, e.descripcionEscenario, eea.proteccionExistenteAuditoria as proteccionExistenteMonitoreo, eea.riesgoResidualAuditoria as riesgoResidualMonitoreo, (CONVERT(Varchar, p.valorProteccion) + '-' + CONVERT(varchar,dp.texto)) as proteccionExistente, (CONVERT(Varchar, p.valorProteccion) + '-' + CONVERT(varchar,dr.texto)) as riesgoResidual " _
                    & "FROM Escenario e, EstudioEscenarioAuditoria eea, EstudioEscenario ee, ProtExistenteRiesgoResidualEmpresa pe, ProtExistenteRiesgoResidual p, " _
                    & "DescripcionModificada dr, DescripcionModificada dp " _
                    & "WHERE eea.idPlanAuditoria = @idPlanAuditoria AND " _
                    & "eea.idProteccionEmpresaAuditoria = pe.idProteccionEmpresa AND pe.idProteccion = p.idProteccion AND pe.idDescripcionRR = dr.idDescripcion " _
                    & "AND pe.idDescripcionPE = dp.idDescripcion AND eea.idEstudioEscenario = ee.idEstudioEscenario " _
                    & "AND ee.idEscenario = e.idEscenario ORDER BY e.idEscenario"

            Dim dsEstudioEscenario = New DsEstudioEscenario()
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idPlanAuditoria", idPlanAuditoria)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            dsEstudioEscenario.tblEstudioEscenario.Merge(ds.Tables(0))
            Return dsEstudioEscenario
        End Function
        ''' <summary>
        ''' Returns the control-compliance findings of one study scenario across the audit plans
        ''' recorded for it.
        ''' </summary>
        Public Function ConsultarHallazgosCumplControlesPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsHallazgoCumplimientoControl Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarHallazgosCumplControlesPorEscenario
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sql As String
            ' The path runs from the scenario's audit snapshots to their plan's offices (eoa), the
            ' office threats (eao) and their findings. The last two conditions keep only threats
            ' linked to this same scenario, so findings on other scenarios' threats are excluded.
            sql = "SELECT h.idHallazgoCumplimientoControl, h.descripcionHallazgo FROM HallazgoCumplimientoControl h, EstudioOficinaAuditoria eoa, EstudioAmenazaOficinaAuditoria eao, EstudioEscenarioAuditoria eea, EstudioAmenazaEscenario ea " _
                    & "WHERE eea.idEstudioEscenario = @idEstudioEscenario AND eea.idPlanAuditoria = eoa.idPlanAuditoria AND eao.idEstudioOficinaAuditoria = eoa.idEstudioOficinaAuditoria AND " _
                    & "h.idEstudioAmenazaAuditoria = eao.idEstudioAmenazaAuditoria AND ea.idEstudioAmenaza = eao.idEstudioAmenaza AND ea.idEstudioEscenario = eea.idEstudioEscenario"

            Dim dsHallazgoCumplControles = New DsHallazgoCumplimientoControl
            Dim ds As DataSet = New DataSet
            Dim parms(0) As CmdParameter
            parms(0) = New CmdParameter("@idEstudioEscenario", idEstudioEscenario)
            db.ExecuteQuery(ds, sql, CommandType.Text, parms)
            ' The rows go into DsHallazgoCumplimientoControl, with only the finding id and
            ' description selected.
            dsHallazgoCumplControles.TblHallazgoCumplimientoControl.Merge(ds.Tables(0))
            Return dsHallazgoCumplControles
        End Function

        ''' <summary>
        ''' The company's scenarios of the type, with seleccionado true and their idEstudioEscenario
        ''' for those already in the study (0 for the rest). A non-empty perteneceproceso keeps only
        ''' the scenarios of the study's own process (Escenario.idEstudio), as type 4 has.
        ''' </summary>
        Public Function ConsultarEscenariosEstudios(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal perteneceproceso As String) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario.ConsultarEscenariosEstudios
            ' This method closes the connection object it takes from the locator once the query
            ' ends, which the other locator-based methods here do not do.
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The LEFT JOIN keeps every company scenario of the type, and its extra condition on
            ' ee.idEstudio means only links to this study count. For example, a scenario linked
            ' only to another study gets idEstudioEscenario 0 and seleccionado 0. @idEstudio is
            ' also projected, so unlinked rows still carry the study id.
            Dim sql As String = "SELECT e.idEscenario, e.descripcionEscenario, e.detalleEscenario, e.idEmpresa, @idEstudio AS idEstudio, " & _
                " ISNULL(ee.idEstudioEscenario, 0) AS idEstudioEscenario, " & _
                " CAST(CASE WHEN ee.idEstudioEscenario IS NULL THEN 0 ELSE 1 END AS BIT) AS seleccionado " & _
                " FROM Escenario e LEFT JOIN EstudioEscenario ee ON ee.idEscenario = e.idEscenario AND ee.idEstudio = @idEstudio " & _
                " WHERE e.idEmpresa = @idEmpresa AND e.idTipoEscenario = @idTipoEscenario "
            ' Only emptiness is tested, so any non-empty perteneceproceso adds the filter, and the
            ' same @idEstudio parameter serves it.
            If perteneceproceso <> "" Then
                sql = sql & " AND e.idEstudio = @idEstudio "
            End If
            sql = sql & " ORDER BY e.idEscenario"
            ' The array has three slots, index 0 to 2, one for each distinct parameter name, even
            ' though @idEstudio is used up to three times in the SQL.
            Dim params() As CmdParameter = New CmdParameter(2) {}
            params(0) = New CmdParameter("@idEstudio", idEstudio)
            params(1) = New CmdParameter("@idEmpresa", idEmpresa)
            params(2) = New CmdParameter("@idTipoEscenario", idTipoEscenario)
            Dim escenarios As New DsEstudioEscenario
            Dim ds As New DataSet
            ' Finally closes the connection whether or not the query throws; an exception still
            ' propagates after the close, so the merge below does not run.
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            ' The merge happens after the close because the DataSet already holds the rows in
            ' memory.
            escenarios.TblEstudioEscenario.Merge(ds.Tables(0))
            Return escenarios
        End Function

    End Class
End Namespace
