Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao

' The database through the SQL Server stand-in: DAOs of 002 and 004 as the program joins them.
Public Class DatosPruebas

    <Fact>
    Public Sub UnDaoGuardaConScopeIdentityYLeeLaFilaEnSuDataSetTipado()
        Dim dao As New audDaoTipoEmpresa
        Dim ds As New DsTipoEmpresa
        Dim fila = ds.TblTipoEmpresa.NewTblTipoEmpresaRow()
        ' An id of 0 marks the row as new. GuardarTipoEmpresa must write the generated id back
        ' into this same row, which the check below requires to be above 0.
        fila.idTipoEmpresa = 0
        fila.nombreTipoEmpresa = "Cooperativa de prueba"
        ds.TblTipoEmpresa.AddTblTipoEmpresaRow(fila)
        Dim db = Bd.Nueva()
        ' The DAO runs on the caller's IDataBase, so closing it is left to the caller after the
        ' save.
        dao.GuardarTipoEmpresa(ds, db)
        db.Close()

        Assert.True(ds.TblTipoEmpresa(0).idTipoEmpresa > 0)
        Dim leido = dao.ConsultarTipoEmpresasPoridTipoEmpresa(ds.TblTipoEmpresa(0).idTipoEmpresa)
        Assert.Equal("Cooperativa de prueba", leido.TblTipoEmpresa(0).nombreTipoEmpresa)
        ' the column comes back in the case the DataSet names it, not as an extra column
        Assert.Equal(ds.TblTipoEmpresa.Columns.Count, leido.TblTipoEmpresa.Columns.Count)
    End Sub

    <Fact>
    Public Sub UnaTransaccionDeshechaNoDejaNadaYCerrarDosVecesNoFalla()
        Dim db = Bd.Nueva()
        db.BeginTran()
        ' The parameter is named "@nombre " with a trailing space, and the next query writes
        ' @NOMBRE. Both statements work only if the layer matches parameter names ignoring
        ' surrounding spaces and letter case.
        db.ExecuteNonQuery("INSERT INTO TipoEmpresa (nombreTipoEmpresa) VALUES (@nombre)", CommandType.Text, New CmdParameter("@nombre ", "Deshecha"))
        ' The same connection sees its own uncommitted row, so the count is 1 before the rollback.
        Assert.Equal(1, CInt(db.ExecuteScalar("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = @NOMBRE", CommandType.Text, New CmdParameter("@nombre", "Deshecha"))))
        db.RollbackTran()
        db.Close()
        ' A second Close on an already closed instance must not throw.
        db.Close()
        ' A new connection is used, so a count of 0 shows the rollback undid the insert and did
        ' not merely hide it.
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = @p0", "Deshecha")))
        ' a rollback with no transaction open does nothing
        Dim otra = Bd.Nueva()
        otra.RollbackTran()
        otra.Close()
    End Sub

    <Fact>
    Public Sub ElMenuYLaRutaSalenDeLosDatosIniciales()
        ' The menu under parent "04" comes from the seed data. Every id must extend the prefix, so
        ' only descendants are returned and never "04" itself, whose length is 2.
        Dim menu = SiteMapDao.ObtenerInstancia().ObtenerMenu("04", 1, 0, 1, 1)
        Dim ids = menu.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("idMenu"))).ToList()
        Assert.Contains("0401", ids)
        Assert.All(ids, Sub(id) Assert.True(id.StartsWith("04") AndAlso id.Length > 2))
        Dim fila = menu.Tables(0).Select("idMenu = '0401'")(0)
        ' The seed row for option 0401 must come back with estado "A".
        Assert.Equal("A", CStr(fila("estado")))

        ' The route for 0401 needs at least one row; its content is not checked.
        Dim ruta = SiteMapDao.ObtenerInstancia().GeneraRutasPagina("0401")
        Assert.True(ruta.Tables(0).Rows.Count >= 1)
    End Sub

    <Fact>
    Public Sub ElAvanceSeInsertaLaPrimeraVezYSeActualizaLaSegunda()
        ' The rows of study 9001 are cleared, so the first save below has to insert.
        Bd.Ejecutar("DELETE FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)
        Dim dao As New audDaoAvanceAuditoria
        Dim ds As New DsAvanceAuditoria
        Dim fila = ds.TblAvanceAuditoria.NewTblAvanceAuditoriaRow()
        fila.idEmpresa = 1 : fila.idEstudio = 9001 : fila.idEtapa = "E1" : fila.horasReales = 4
        ' Both calls report 1 affected row: the first inserts and the second, with the same row,
        ' updates. One row holding 7 hours is left, not two.
        Assert.Equal(1, dao.GuardarAvanceAuditoria(fila))
        fila.horasReales = 7
        Assert.Equal(1, dao.GuardarAvanceAuditoria(fila))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)))
        Assert.Equal(7, CInt(Bd.Valor("SELECT horasReales FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)))
    End Sub

    <Fact>
    Public Sub ElPivoteReparteLasRecomendacionesPorEstadoDeAtencion()
        ' Each string is a table plus its id column, and BETWEEN 9000 AND 9099 is appended to it.
        ' The deletions run from follow-up executions to plans, recommendations, findings and then
        ' catalogs, so child rows go before the rows they point to.
        For Each tabla In {"EjecucionSeguimiento WHERE idPlanResponsablesSeguimiento", "PlanResponsablesSeguimiento WHERE idPlanResponsableSeguimiento",
                           "RecomendacionesHallazgosAuditoria WHERE idRecomendacion", "HallazgosAuditoria WHERE idHallazgo", "Escenario WHERE idEscenario",
                           "AreaOrganizacional WHERE idArea", "Funcionario WHERE idFuncionario"}
            Bd.Ejecutar("DELETE FROM " & tabla & " BETWEEN 9000 AND 9099")
        Next
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario) VALUES (@p0, @p1)", 9002, "Escenario de prueba")
        Bd.Ejecutar("INSERT INTO HallazgosAuditoria (idHallazgo, idEstudio, idEscenario) VALUES (@p0, @p1, @p2)", 9002, 9002, 9002)
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", 9002, "Area de prueba")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario) VALUES (@p0)", 9002)
        ' Recommendations 9011 to 9014 each get one plan with the same id, all for study 9002,
        ' area and official 9002, follow-up type 'C' and responsibility 'I'.
        For i As Integer = 1 To 4
            Bd.Ejecutar("INSERT INTO RecomendacionesHallazgosAuditoria (idRecomendacion, idHallazgo) VALUES (@p0, @p1)", 9010 + i, 9002)
            Bd.Ejecutar("INSERT INTO PlanResponsablesSeguimiento (idPlanResponsableSeguimiento, idRecomendacion, idFuncionario, idArea, idEstudio, TipoSeguimiento, TipoResponsabilidad) VALUES (@p0, @p1, @p2, @p2, @p3, 'C', 'I')", 9010 + i, 9010 + i, 9002, 9002)
        Next
        ' one implanted, one in process, two without follow-up (they count as "por iniciar")
        Bd.Ejecutar("INSERT INTO EjecucionSeguimiento (idPlanResponsablesSeguimiento, EstadoAtencion) VALUES (@p0, 1)", 9011)
        ' Plan 9011 is in state 1 and 9012 in state 3, while 9013 and 9014 have no execution. Out
        ' of 4 that gives implantada 1/4 = 25, enproceso 1/4 = 25, por iniciar 2/4 = 50 and
        ' aplazada 0.
        Bd.Ejecutar("INSERT INTO EjecucionSeguimiento (idPlanResponsablesSeguimiento, EstadoAtencion) VALUES (@p0, 3)", 9012)

        ' The call passes the study and the two type letters the plans were inserted with. Any
        ' other values would select none of these plans.
        Dim ds = New audDaoEjecucionSeguimiento().ReporteGraficaEstadisticaEstadoRecomendaciones(9002, "I", "C")
        ' ToDictionary throws on a repeated state name, so each state must come back in exactly
        ' one row. Aplazada must be present with 0 even though no plan is in that state.
        Dim porcentaje = ds.Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("EstadoAtencion")), Function(r) CDec(r("porcentaje")))
        Assert.Equal(25D, porcentaje("implantada"))
        Assert.Equal(50D, porcentaje("poriniciar"))
        Assert.Equal(25D, porcentaje("enproceso"))
        Assert.Equal(0D, porcentaje("aplazada"))
    End Sub

    ' Every typed DataSet table named after a table of the schema (with or without "Tbl") reads its
    ' columns in the types the database gives them through the stand-in, so Merge and Fill keep them.
    ' DsHallazgosAuditoria is left out: no code fills it (its text columns are typed as numbers).
    <Fact>
    Public Sub LasColumnasDelEsquemaTienenElTipoDeLosDataSetsTipados()
        ' The dictionary ignores case because PostgreSQL folds unquoted table names to lower case,
        ' while the DataSets name tables in mixed case.
        Dim esquema As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
        Dim db = Bd.Nueva()
        Try
            Dim tablas As New DataSet
            db.ExecuteQuery(tablas, "SELECT table_name FROM information_schema.tables WHERE table_schema = 'public' AND table_type = 'BASE TABLE'", CommandType.Text)
            For Each fila As DataRow In tablas.Tables(0).Rows
                Dim vacia As New DataSet
                ' The WHERE 1 = 0 filter returns no rows but still fills a table carrying every
                ' column with the type the database reports.
                db.ExecuteQuery(vacia, "SELECT * FROM " & CStr(fila(0)) & " WHERE 1 = 0", CommandType.Text)
                esquema(CStr(fila(0))) = vacia.Tables(0)
            Next
        Finally
            db.Close()
        End Try
        Dim distintas As New List(Of String)
        ' Every DataSet subclass in the assembly of DsTiposAuditoria is checked, except
        ' DsHallazgosAuditoria.
        For Each tipo In GetType(DsTiposAuditoria).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(DataSet)) AndAlso t.Name <> "DsHallazgosAuditoria")
            For Each tabla As DataTable In CType(Activator.CreateInstance(tipo), DataSet).Tables
                ' Removing the "Tbl" prefix maps TblTipoEmpresa to the TipoEmpresa table. A table
                ' or column the schema lacks is skipped, so only type differences are reported.
                Dim nombre = If(tabla.TableName.StartsWith("Tbl", StringComparison.OrdinalIgnoreCase), tabla.TableName.Substring(3), tabla.TableName)
                If Not esquema.ContainsKey(nombre) Then Continue For
                For Each columna As DataColumn In tabla.Columns
                    Dim enBd = esquema(nombre).Columns(columna.ColumnName)
                    If enBd IsNot Nothing AndAlso enBd.DataType IsNot columna.DataType Then
                        distintas.Add(tipo.Name & "." & tabla.TableName & "." & columna.ColumnName & ": " & columna.DataType.Name & " / " & enBd.DataType.Name)
                    End If
                Next
            Next
        Next
        ' The message lists every mismatch as DataSet.Table.Column followed by the DataSet type
        ' and the database type.
        Assert.True(distintas.Count = 0, String.Join(vbLf, distintas))
    End Sub

    ' Each menu option opens the page whose code passes the option's id to RutaPagina/CargarMenu (or takes
    ' it from the request), standing where the option's link says, and has its text in Menu.resx.
    ' Pointing 04040305 at ListarActivosImpactados again (DocumentarAmenaza's catalog) fails it.
    <Fact>
    Public Sub CadaOpcionDelMenuAbreLaPaginaQuePasaSuIdYTieneSuTexto()
        Dim src = IO.Path.Combine(SitioPrueba.Raiz, "005_ZalsaNex", "src")
        Dim codigo As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each archivo In IO.Directory.GetFiles(src, "*.aspx.vb")
            Dim texto = IO.File.ReadAllText(archivo)
            ' The class name is taken from the first Class declaration in each code-behind, with
            ' Partial allowed before or after Public. The page code is stored under that name.
            Dim clase = Text.RegularExpressions.Regex.Match(texto, "^\s*(?:Partial\s+)?(?:Public\s+)?(?:Partial\s+)?Class\s+(\w+)", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
            codigo(clase.Groups(1).Value) = texto
        Next
        Dim textos = IO.File.ReadAllText(IO.Path.Combine(src, "App_GlobalResources", "Menu.resx"))
        Dim menu As New DataSet
        Dim db = Bd.Nueva()
        Try
            db.ExecuteQuery(menu, "SELECT idMenu, enlace FROM menu", CommandType.Text)
        Finally
            db.Close()
        End Try
        Dim fallas As New List(Of String)
        For Each fila As DataRow In menu.Tables(0).Rows
            Dim id = CStr(fila("idMenu"))
            ' An option's text is the resource named "m" followed by its id. A missing entry, or
            ' one still starting with "Opción", counts as having no text.
            Dim texto = Text.RegularExpressions.Regex.Match(textos, "<data name=""m" & id & """[^>]*>\s*<value>([^<]*)</value>")
            If Not texto.Success OrElse texto.Groups(1).Value.StartsWith("Opción") Then fallas.Add(id & ": sin texto")
            ' An option with no link only needs its text.
            If IsDBNull(fila("enlace")) Then Continue For
            ' Substring(2) drops the link's first two characters, so "~/Pagina.aspx" resolves to
            ' Pagina.aspx under src.
            Dim marcado = IO.Path.Combine(src, CStr(fila("enlace")).Substring(2))
            If Not IO.File.Exists(marcado) Then
                fallas.Add(id & ": " & CStr(fila("enlace")) & " no existe")
                Continue For
            End If
            ' The page class comes from the markup's Inherits="ZalsaNex.X". If no code-behind
            ' declares that class, the page code is "", which contains neither RutaPagina nor
            ' CargarMenu and so passes the next check.
            Dim clase = Text.RegularExpressions.Regex.Match(IO.File.ReadAllText(marcado), "Inherits=""ZalsaNex\.(\w+)""").Groups(1).Value
            Dim pagina = If(codigo.ContainsKey(clase), codigo(clase), "")
            ' a page may also show the option's own menu (CargarMenu of its parent), or have no menu at all
            Dim padre = id.Substring(0, id.Length - 2)
            ' Three forms are accepted: a RutaPagina or CargarMenu call whose line holds the
            ' quoted id, a read of Request("id"), or CargarMenu of the parent. For 04040305 the
            ' parent is 040403. The check fails only when the page calls RutaPagina or CargarMenu
            ' at all.
            If Not Text.RegularExpressions.Regex.IsMatch(pagina, "(RutaPagina|CargarMenu\w*)\([^\n]*""" & id & """|Request(\.Item)?\(""id""\)|CargarMenu\(""" & padre & """,", Text.RegularExpressions.RegexOptions.IgnoreCase) AndAlso
               (pagina.Contains("RutaPagina(") OrElse pagina.Contains("CargarMenu")) Then
                fallas.Add(id & ": " & clase & " no pasa el id")
            End If
            ' and it is where the option starts: no other page of the option leads to it (only back)
            For Each otra In codigo.Where(Function(c) c.Key <> clase AndAlso Text.RegularExpressions.Regex.IsMatch(c.Value, "RutaPagina\([^\n]*""" & id & """"))
                ' Another page that passes this id to RutaPagina and links to this page makes this
                ' page a later step, unless this page links back to it.
                If Enlaza(otra.Value, clase) AndAlso Not Enlaza(pagina, otra.Key) Then fallas.Add(id & ": " & clase & " se abre desde " & otra.Key)
            Next
        Next
        Assert.True(fallas.Count = 0, String.Join(vbLf, fallas))
    End Sub

    Private Shared Function Enlaza(ByVal codigo As String, ByVal clase As String) As Boolean
        ' Requiring "/" or a quote before the name keeps OtraPagina.aspx from counting as a link
        ' to Pagina.aspx.
        Return Text.RegularExpressions.Regex.IsMatch(codigo, "[/""]" & clase & "\.aspx", Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ' SP_SitioAmenaza places each critical figure of a stage-7 technique at the stage-7 sites of its
    ' threat's areas, marked with the stage the site comes from (5, or 6 for a weakness site), as the
    ' checklist and the questionnaire of stage 7 read them.
    <Fact>
    Public Sub LasCifrasDeLasTecnicasDeLaEtapaSieteLleganALosSitiosDeEtapaCincoYSeis()
        ' The call builds study 9101 whose selected site 9101 is at stage 040407. Technique 9101
        ' is then changed from type C to type S.
        Dim sitio = EtapasFinales.NuevaPruebaCumplimiento(9100, "040407")
        Const estudio As Integer = 9101
        Bd.Ejecutar("DELETE FROM SitioAmenaza WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(9100, "TecnicaAuditoriaCifraCritica", "idCifraAmenazaEstudio", "CifrasCriticasPorAmenaza", "idCifraCriticaAmenaza", "CifrasCriticas", "idCifra")
        Bd.Ejecutar("UPDATE TecnicaAuditoria SET tipo = 'S' WHERE id = 9101")
        For Each c In {9101, 9102}
            ' Figures 9101 and 9102 belong to the study, are tied to threat 9101 and are linked to
            ' selected technique 9101.
            Bd.Ejecutar("INSERT INTO CifrasCriticas (idCifra, descripcion, idEmpresa, idEstudio, tipoDato) VALUES (@p0, @p1, 1, @p2, 'N')", c, "Cifra " & c, estudio)
            Bd.Ejecutar("INSERT INTO CifrasCriticasPorAmenaza (idCifraCriticaAmenaza, idCifraCritica, idAmenaza) VALUES (@p0, @p0, 9101)", c)
            Bd.Ejecutar("INSERT INTO TecnicaAuditoriaCifraCritica (idCifraAmenazaEstudio, idTecnicaAuditoriaSeleccionada) VALUES (@p0, 9101)", c)
        Next
        ' a second stage-7 site of the same area, chosen from a stage-6 weakness
        Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa, idSitioDebilidad) VALUES (9102, 9101, @p0, 9101, '040407', 9101)", estudio)
        ' Site 9102 is in the same area and also at stage 040407, but idSitioDebilidad points it
        ' at 9101.
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (9102, 9102)")

        ' AgregaEstudioAmenaza fills SitioAmenaza for the whole study from the rows set up above.
        Call New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audCifra().AgregaEstudioAmenaza(estudio)

        Dim cuestionario As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoCuestionario
        For Each s In {sitio, 9102}
            ' Each of the two sites must receive both figures, so 2 rows per site.
            Assert.Equal(2, cuestionario.SitioTecnicaCifraSinMotivo(1, estudio, CStr(s)).Tables(0).Rows.Count)
        Next
        ' The stored stages are 040405 and 040406 and never 040407, even though both sites are at
        ' stage 040407.
        Assert.Equal({"040405", "040406"}, Bd.Valor("SELECT string_agg(DISTINCT idEtapa, ',') FROM SitioAmenaza WHERE idEstudio = @p0", estudio).ToString().Split(","c))
    End Sub

    ' The audit average of a scenario takes its controlled threats by their audit protection level: a threat
    ' audited at 40 that was never monitored counts.
    <Fact>
    Public Sub ElPromedioDeAuditoriaDeUnEscenarioCuentaLasAmenazasNoMonitoreadas()
        EtapasFinales.NuevaPruebaCumplimiento(9200, "040406")
        ' Threat 9201 is controlled and audited at 40, with no monitoring level set.
        Bd.Ejecutar("UPDATE EstudioAmenaza SET tieneControl = TRUE, proteccionExistenteAuditoria = 40, idProteccionEmpresaAuditoria = 1, idProteccionEmpresaMonitoreo = NULL WHERE idEstudioAmenaza = 9201")
        Dim dao = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioEscenario)
        Dim filas = dao.ConsultarPorcentajesProteccionExistenteAndRiesgoResidualAuditoriaCumplControlesPorEscenario(9201).tblEstudioEscenario
        Assert.Equal(1, filas.Count)
        ' The one controlled threat is the only term of the average, so porcentajePE must be
        ' exactly 40. Dropping the unmonitored threat would leave nothing to average.
        Assert.Equal(40D, CDec(filas(0)("porcentajePE")))
    End Sub

End Class
