Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

' J25 Config: control/threat frequencies, loss ranges, impact types, impacted factors
<Collection("TrabajosJ14_J31")>
Public Class J25_FrecuenciasRangosEImpactos

    ''' <summary>
    ''' Saves one valid loss range and one whose start equals its end, then edits a threat frequency
    ''' and adds an impacted factor twice. After each refusal, the stored rows must be as they were
    ''' before the call.
    ''' </summary>
    <Fact>
    Public Sub ElRangoExigeInicialMenorQueFinalYLaFrecuenciaYElFactorNoSeRepiten()
        ' Leftovers from earlier runs go first. Frequency rows are cleared before the
        ' DescripcionModificada rows they point to through idDescripcion. The band 125000–125999
        ' keeps this test's ids apart from every other test's.
        J14J31.Borrar("DELETE FROM RangoPerdidaEmpresa WHERE descripcion LIKE 'J25 %'",
               "DELETE FROM FrecuenciaOcurrenciaEmpresa WHERE idFrecuencia BETWEEN 125000 AND 125999",
               "DELETE FROM DescripcionModificada WHERE idDescripcion BETWEEN 125000 AND 125999",
               "DELETE FROM FactorImpactado WHERE descripcionFactor LIKE 'J25 %'")
        For i As Integer = 1 To 2
            ' Two frequencies are seeded. With i = 1 the row gets id 125001 and "J25 Mensual";
            ' with i = 2 it gets id 125002 and "J25 Anual".
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'FRECUENCIA', 1, @p1)", 125000 + i, If(i = 1, "J25 Mensual", "J25 Anual"))
            ' Each frequency reuses its own id as idDescripcion, so 125001 points to description
            ' 125001. numeroVecesAno is 12 for the monthly row and 1 for the yearly one, and
            ' idProbabilidad takes the loop counter.
            Bd.Ejecutar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idFrecuencia, idDescripcion, idEmpresa, idProbabilidad, numeroVecesAno) VALUES (@p0, @p0, 1, @p1, @p2)", 125000 + i, i, If(i = 1, 12, 1))
        Next
        ' One business object serves every save and query below.
        Dim sgr = J14J31.ElementoSGR()
        ' A range from 0 to 1000 for impact type 1 and impact 1 is the valid case, passed with id
        ' 0.
        sgr.GuardarRango(J14J31.ConFila(New DsRangoPerdida, "idRango", 0, "idEmpresa", 1, "idTipoImpacto", 1, "idImpacto", 1, "descripcion", "J25 Menor", "valorInicial", 0, "valorFinal", 1000))
        ' A range from 5000 to 5000 is refused, so the start must lie strictly below the end and
        ' equal bounds count as invalid. The exception carries exactly one error in its list.
        Dim ex = Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarRango(J14J31.ConFila(New DsRangoPerdida, "idRango", 0, "idEmpresa", 1, "idTipoImpacto", 1, "idImpacto", 2, "descripcion", "J25 Mal", "valorInicial", 5000, "valorFinal", 5000)))
        Assert.Single(ex.getListaErrores())
        ' ConsultarRangos is filtered to this test's "J25 " descriptions, so ranges from other
        ' tests do not disturb the count.
        Dim rangos = sgr.ConsultarRangos(1, 1).Tables(0).Select("descripcion LIKE 'J25 %'")
        ' Only the 0–1000 range was stored; the refused one left no row.
        Assert.Equal(1, rangos.Length)

        ' EditarFrecuenciaAmenaza: the text of another frequency is refused, a new text is saved
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarFrecuenciaAmenaza(J14J31.ConFila(New DsFrecuenciaOcurrencia, "idFrecuencia", 125002, "idEmpresa", 1, "idDescripcion", 125002, "numeroVecesAno", 1, "Frecuencia", "J25 Mensual")))
        ' The row before this one gives frequency 125002 the text already held by 125001 and is
        ' refused. The same row with an unused text and numeroVecesAno 2 is then accepted, and it
        ' updates 125002 in place.
        sgr.GuardarFrecuenciaAmenaza(J14J31.ConFila(New DsFrecuenciaOcurrencia, "idFrecuencia", 125002, "idEmpresa", 1, "idDescripcion", 125002, "numeroVecesAno", 2, "Frecuencia", "J25 Semestral"))
        ' Integer division keeps this test's band: 125002 \ 1000 = 125, while an id such as 124999
        ' gives 124 and drops out.
        Dim frecuencias = sgr.ConsultarFrecuenciaAmenaza(1).Tables(0).Rows.Cast(Of DataRow)().Where(Function(f) CInt(f("idFrecuencia")) \ 1000 = 125).ToArray()
        ' The expected order puts the edited row ahead of the monthly one, so the query's ordering
        ' is checked along with the texts. The monthly row keeps its seeded text after the refused
        ' save.
        Assert.Equal({"J25 Semestral", "J25 Mensual"}, frecuencias.Select(Function(f) CStr(f("Frecuencia"))).ToArray())
        ' The edited row reports valorProbabilidad 2, which equals both the idProbabilidad seeded
        ' for it and the new numeroVecesAno.
        Assert.Equal(2, CInt(frecuencias(0)("valorProbabilidad")))

        ' Both saves of "J25 Reputacion" pass id 0. The refusal of the second therefore comes from
        ' the repeated description within company 1, not from a clash of ids.
        sgr.GuardarFactorI(J14J31.ConFila(New DsFactorImpactado, "idFactorImpactado", 0, "idEmpresa", 1, "descripcionFactor", "J25 Reputacion"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarFactorI(J14J31.ConFila(New DsFactorImpactado, "idFactorImpactado", 0, "idEmpresa", 1, "descripcionFactor", "J25 Reputacion")))
        ' A single row holds that description, so the refused save wrote nothing.
        Assert.Equal(1, sgr.ConsultarFactorI(1).Tables(0).Select("descripcionFactor = 'J25 Reputacion'").Length)
    End Sub

End Class

' J27 Config: change trails (rastros de cambios)
<Collection("TrabajosJ14_J31")>
Public Class J27_RastrosCambios

    ''' <summary>
    ''' Seeds an insert and two updates of one record in a made-up table. The report is then
    ''' narrowed first by operation and then by a date window.
    ''' </summary>
    <Fact>
    Public Sub ElReporteMuestraLosCambiosDeLaTablaPorOperacionYFechas()
        ' Only rows of this made-up table name are cleared, so the counts below see just the rows
        ' inserted here.
        Bd.Ejecutar("DELETE FROM RastroCambios WHERE nombreTabla = 'J27Zona'")
        ' Each array holds the operation, change date, old values and new values, in the order of
        ' @p0 to @p3. The insert has an empty old value.
        Dim cambios = {New Object() {"I", New DateTime(2026, 1, 10), "", "Norte"}, New Object() {"U", New DateTime(2026, 2, 15), "Norte", "Norte J27 febrero"},
                       New Object() {"U", New DateTime(2026, 3, 20), "Norte J27 febrero", "Norte J27 marzo"}}
        For Each c In cambios
            ' All three rows share user 1, company 1 and record 7, so they differ only in
            ' operation, date and values.
            Bd.Ejecutar("INSERT INTO RastroCambios (nombreTabla, tipoOperacion, fechaCambio, idUsuario, idEmpresa, idRegistro, valoresAnteriores, valoresNuevos) VALUES ('J27Zona', @p0, @p1, 1, 1, 7, @p2, @p3)", c)
        Next
        Dim reporte As New Com.Alvozo.Reportes.ReporteRastrosCambios()
        ' tipoOperacion "U" keeps the two updates and drops the insert. IdEstudio 0 is set
        ' explicitly for the report.
        reporte.IdEmpresa = 1 : reporte.tabla = "J27Zona" : reporte.tipoOperacion = "U" : reporte.IdEstudio = 0
        ' The rendered markup is turned into rows. Two rows are expected, one for each update.
        Dim filas = J14J31.FilasReporte(EtapasFinales.Renderizar(reporte))
        Assert.Equal(2, filas.Count)

        reporte = New Com.Alvozo.Reportes.ReporteRastrosCambios()
        reporte.IdEmpresa = 1 : reporte.tabla = "J27Zona" : reporte.tipoOperacion = "U" : reporte.IdEstudio = 0
        ' With opcionFecha on, only changes between fechaDe and fechaHasta are reported. The
        ' window covers the second change but neither the first nor the third, which leaves the
        ' single February update.
        reporte.opcionFecha = True : reporte.fechaDe = New DateTime(2026, 2, 1) : reporte.fechaHasta = New DateTime(2026, 2, 28)
        filas = J14J31.FilasReporte(EtapasFinales.Renderizar(reporte))
        Assert.Single(filas)
        Assert.Contains("Norte J27 febrero", filas(0))
    End Sub

    ' El mismo reporte generado otra vez (un postback del visor) no repite sus columnas.
    <Fact>
    Public Sub ElReporteGeneradoDosVecesNoRepiteSusColumnas()
        Dim reporte As New Com.Alvozo.Reportes.ReporteRastrosCambios()
        reporte.IdEmpresa = 1 : reporte.tabla = "J27Zona" : reporte.tipoOperacion = "U" : reporte.IdEstudio = 0
        ' Each call renders the same report object again and counts the rows with class "texto" in
        ' the output. If a rendering left extra columns behind in the object, the second count
        ' would be larger than the first.
        Dim textos = Function() Text.RegularExpressions.Regex.Matches(EtapasFinales.Renderizar(reporte), "<tr class=""texto"">").Count
        Assert.Equal(textos(), textos())
    End Sub

End Class

' J29 Config: evaluation parameters (control params, probability/impact, answers, audit evaluation, control costs)
<Collection("TrabajosJ14_J31")>
Public Class J29_ParametrosEvaluacion

    ''' <summary>
    ''' Seeds three probability and three impact texts for company 129000. A repeated text must
    ''' block the whole save of both tables, and the same rule is checked for control classes and
    ''' effectiveness levels.
    ''' </summary>
    <Fact>
    Public Sub LosTextosDeProbabilidadEImpactoSeCambianYUnoRepetidoNoCambiaNada()
        ' The test uses its own company id, so deleting by idEmpresa touches only its rows.
        J14J31.Borrar("DELETE FROM ProbabilidadEmpresa WHERE idEmpresa = 129000", "DELETE FROM ImpactoEmpresa WHERE idEmpresa = 129000",
               "DELETE FROM DescripcionModificada WHERE idDescripcion BETWEEN 129000 AND 129999")
        ' With i = 2, description 129002 ("Probabilidad 2") maps to probability level 2 and
        ' description 129102 ("Impacto 2") to impact level 2. The 129000 and 129100 offsets keep
        ' the two kinds from sharing ids.
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'PROBABILIDAD', 129000, @p1)", 129000 + i, "Probabilidad " & i)
            Bd.Ejecutar("INSERT INTO ProbabilidadEmpresa (idDescripcion, idEmpresa, idProbabilidad) VALUES (@p0, 129000, @p1)", 129000 + i, i)
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'IMPACTO', 129000, @p1)", 129100 + i, "Impacto " & i)
            Bd.Ejecutar("INSERT INTO ImpactoEmpresa (idDescripcion, idEmpresa, idImpacto) VALUES (@p0, 129000, @p1)", 129100 + i, i)
        Next
        Dim sgr = J14J31.ElementoSGR()
        Dim probabilidad = sgr.ConsultarProbabilidad(129000)
        Dim impacto = sgr.ConsultarImpactoDescendiente(129000)
        ' ConsultarImpactoDescendiente lists impacts highest level first, so row 0 is level 3.
        Assert.Equal({3, 2, 1}, impacto.TblImpacto.Rows.Cast(Of DataRow)().Select(Function(f) CInt(f("valorImpacto"))).ToArray())
        ' The texts "Rara" and "rara " differ only in case and a trailing space.
        probabilidad.tblProbabilidad(0).texto = "Rara"
        ' This text is treated as the same one as row 0's, so the save below is refused.
        probabilidad.tblProbabilidad(1).texto = "rara "
        ' This impact edit travels in the same call as the clashing probabilities, so the refusal
        ' must keep it from being written too.
        impacto.TblImpacto(0).texto = "Mayor"
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionProbImpacto(probabilidad, impacto))
        ' Impact row 0 still reads "Impacto 3". This shows the duplicate check runs before either
        ' table is written.
        Assert.Equal("Impacto 3", sgr.ConsultarImpactoDescendiente(129000).TblImpacto(0).texto)

        ' With the clash removed, both tables are saved in one call. Probability row 2 keeps
        ' "Probabilidad 3" because it was not edited.
        probabilidad.tblProbabilidad(1).texto = "Posible"
        sgr.GuardarParametrizacionProbImpacto(probabilidad, impacto)
        Assert.Equal({"Rara", "Posible", "Probabilidad 3"}, sgr.ConsultarProbabilidad(129000).tblProbabilidad.Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("texto"))).ToArray())
        Assert.Equal("Mayor", sgr.ConsultarImpactoDescendiente(129000).TblImpacto(0).texto)

        ' EditarParametrosControles: two classes with one value, or two effectiveness levels with one text, are refused before saving
        Dim clases = sgr.ConsultarClaseControl(129000)
        ' Class and effectiveness sets come from the same company, and both are passed together to
        ' one save.
        Dim efectividad = sgr.ConsultarEfectividad(129000)
        ' At least two rows are needed in each set, because rows 0 and 1 are made to collide.
        Assert.True(clases.TblClaseControl.Count > 1 AndAlso efectividad.TblEfectividadControl.Count > 1)
        Dim valorOriginal = clases.TblClaseControl(1).valorClase
        ' Copying row 0's value into row 1 gives two classes one value.
        clases.TblClaseControl(1).valorClase = clases.TblClaseControl(0).valorClase
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionControles(clases, efectividad))
        ' The class value is restored first, so the second refusal can only come from the
        ' effectiveness texts.
        clases.TblClaseControl(1).valorClase = valorOriginal
        ' Lowercasing the text and adding a trailing space still collides with row 0's text.
        efectividad.TblEfectividadControl(1).texto = efectividad.TblEfectividadControl(0).texto.ToLower() & " "
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionControles(clases, efectividad))
        ' Reading back shows the original value, so neither refused call stored anything.
        Assert.Equal(valorOriginal, sgr.ConsultarClaseControl(129000).TblClaseControl(1).valorClase)
    End Sub

    ' EditarCostoControles: a stored range moves up to just past the one below it, but not into it
    <Fact>
    Public Sub UnRangoDeCostoSeEditaHastaElVecinoSinMontarseEnEl()
        ' Company 129700 gets two cost ranges: "Bajo" from 0 to 100 and "Alto" from 200 to 300.
        Bd.Ejecutar("DELETE FROM CostoControl WHERE idEmpresa = 129700")
        Bd.Ejecutar("INSERT INTO CostoControl (idFactorCostoControl, idEmpresa, significadoCosto, valorInicial, valorFinal) VALUES (129701, 129700, 'Bajo', 0, 100), (129702, 129700, 'Alto', 200, 300)")
        ' Each call builds a fresh one-row set for range 129702. Only the start varies, and the
        ' end stays fixed at 300.
        Dim rango = Function(inicial As Decimal)
                        Dim ds As New DsCostoControl
                        ds.TblCostoControl.AddTblCostoControlRow(ds.TblCostoControl.NewTblCostoControlRow())
                        ds.TblCostoControl(0).idFactorCostoControl = 129702 : ds.TblCostoControl(0).idEmpresa = 129700
                        ds.TblCostoControl(0).valorInicial = inicial : ds.TblCostoControl(0).valorFinal = 300
                        Return ds
                    End Function
        Dim sgr = J14J31.ElementoSGR()
        ' A start of 101 sits just above Bajo's end of 100. The edited range 101–300 overlaps no
        ' neighbour and is stored.
        sgr.GuardarCostoControl(rango(101))
        ' A start of 50 would make the range 50–300, which covers 50–100 of Bajo, so it is
        ' refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarCostoControl(rango(50)))
        ' The stored start is still 101 after the refusal.
        Assert.Equal(101D, CDec(Bd.Valor("SELECT valorInicial FROM CostoControl WHERE idFactorCostoControl = 129702")))
    End Sub

End Class

' J32 Lista de auditorías y herramientas por auditoría
<Collection("Sitio")>
Public Class J32_ListaAuditorias

    ' Two audits entered in the audit list (a repeated name is not saved); a row's link selects the audit,
    ' whose stage menu then carries its id, and its edit link opens it; a code with letters is refused.
    <Fact>
    Public Sub LasAuditoriasNuevasSeListanYSuFilaAbreElMenuDeSusEtapas()
        ' The link rows go first, because their subquery finds studies by name and would find none
        ' once the Estudio rows are gone.
        Bd.Ejecutar("DELETE FROM INT_AuditoriaEstudio WHERE idEstudio IN (SELECT idEstudio FROM Estudio WHERE nombreEstudio LIKE 'J32 %')")
        Bd.Ejecutar("DELETE FROM Estudio WHERE nombreEstudio LIKE 'J32 %'")
        ' A process of the test's own is recreated so the process dropdown can be set to 132000.
        Bd.Ejecutar("DELETE FROM ProcesoEmpresa WHERE idProcesoEmpresa = 132000")
        Bd.Ejecutar("INSERT INTO ProcesoEmpresa (idProcesoEmpresa, descripcionProceso, idEmpresa, idTipoMacroproceso) VALUES (132000, 'J32 Tesoreria', 1, 1)")
        Dim lista = "/audEjecutarAuditoria/ListarAuditoriasE1.aspx?idEmpresa=1&idUsuario=1&id=0404"
        ' Opens the audit list and presses its add button to reach the entry form.
        Dim b = New Navegador().Entrar().Abrir(lista).SinFalla().Enviar(boton:="btnAgregarEstudio").SinFalla()
        ' Each pair is an audit name and its type value: "1" for the cash audit and "2" for the
        ' portfolio audit.
        For Each a In {({"J32 Auditoria de caja", "1"}), ({"J32 Auditoria de cartera", "2"})}
            b.Enviar(V("rbtnTipoEstudio", a(1), "txtEstudio", a(0), "drpTipoProceso", "132000"), "btnGuardar").SinFalla()
            ' The "add another" button only renders after a successful save. Pressing it returns
            ' an empty form for the next audit.
            Assert.True(Visible(b, "btnAdicionarOtro"))
            b.Enviar(boton:="btnAdicionarOtro").SinFalla()
        Next
        ' the same name again is not saved: the save button stays
        b.Enviar(V("rbtnTipoEstudio", "2", "txtEstudio", "J32 Auditoria de caja", "drpTipoProceso", "132000"), "btnGuardar").SinFalla()
        ' The repeated name is refused even though its type differs. The form still shows its save
        ' button and no "add another", and one row with that name remains.
        Assert.True(Visible(b, "btnGuardar"))
        Assert.False(Visible(b, "btnAdicionarOtro"))
        Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM Estudio WHERE nombreEstudio = 'J32 Auditoria de caja'")))

        ' Skip(1) drops the grid's header. A row's position in this list is then the index that
        ' the grid's Select$ command and row links take.
        Dim filas = b.Abrir(lista).SinFalla().Filas("gvListaEstudios").Skip(1).ToList()
        ' Column 2 of the audit grid holds the name and column 1 holds the id.
        Dim caja = filas.FindIndex(Function(f) f(2) = "J32 Auditoria de caja")
        Assert.True(filas.Exists(Function(f) f(2) = "J32 Auditoria de cartera"))
        Dim id = CInt(filas(caja)(1))
        ' Posting Select$ with the row index selects that audit, as a click on its row would.
        b.Enviar(objetivo:="gvListaEstudios", argumento:="Select$" & caja).SinFalla()
        ' The stage menu links are written with &amp; in the markup, and they now carry the
        ' selected audit's id.
        Assert.Contains("?idEmpresa=1&amp;idUsuario=1&amp;idEstudio=" & id & "&amp;id=0404010101", b.Html)
        ' The edit link of the same row index opens the form filled with the stored name and type.
        b.Pulsar("lnkEditar", "", caja).SinFalla()
        Assert.Equal("J32 Auditoria de caja", Campo(b, "txtEstudio"))
        Assert.Equal("1", Campo(b, "rbtnTipoEstudio"))

        ' A code search with letters shows the invalid-code label.
        b.Abrir(lista).Enviar(V("rblCriterio", "codigo", "txtCriterio", "abc"), "btnBuscar").SinFalla()
        Assert.True(Visible(b, "lblCodigoNoValido"))
    End Sub

    ' The admin copies an audit from a list whose address carries a consultant's user id: the copy is
    ' assigned to the admin, who made it, and not to the consultant.
    <Fact>
    Public Sub LaAuditoriaCopiadaQuedaAsignadaAQuienLaCopioAunqueLaDireccionTraigaOtroUsuario()
        ' Clears leftovers in order: assignments of studies named J32c before those studies, then
        ' the extra user's assignments before the user itself.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idEstudio IN (SELECT idEstudio FROM Estudio WHERE nombreEstudio LIKE 'J32c %')")
        Bd.Ejecutar("DELETE FROM Estudio WHERE nombreEstudio LIKE 'J32c %'")
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 132901", "DELETE FROM Usuario WHERE idUsuario = 132901", "DELETE FROM ProcesoEmpresa WHERE idProcesoEmpresa = 132100")
        ' A second user with profile 19 and an assignment row. Its id is the one placed in the
        ' list's address.
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (132901, 'j32sara', 'Sara', 'Luna', true, 1, 19)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (132901, 132901, 1, 19)")
        Bd.Ejecutar("INSERT INTO ProcesoEmpresa (idProcesoEmpresa, descripcionProceso, idEmpresa, idTipoMacroproceso) VALUES (132100, 'J32c Bancos', 1, 1)")
        ' An existing audit to copy from, tied to the test's own process.
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio, idTipoEstudio, idProcesoEmpresa) VALUES (132101, 1, 'J32c Auditoria de bancos', 1, 132100)")
        ' The address names user 132901, while the session is the one opened by Entrar.
        Dim b = New Navegador().Entrar().Abrir("/audEjecutarAuditoria/ListarAuditoriasE1.aspx?idEmpresa=1&idUsuario=132901&id=0404").SinFalla()
        ' Pressing copy instead of save, then Select$0, picks the first row of the copy grid. The
        ' new name is then posted with the copy button.
        b.Enviar(boton:="btnAgregarEstudio").Enviar(V("rbtnTipoEstudio", "1", "txtEstudio", "J32c Auditoria de bancos 2026", "drpTipoProceso", "132100"), "btnCopiar").SinFalla()
        b.Enviar(objetivo:="gvCopia", argumento:="Select$0").SinFalla()
        b.Enviar(V("txtNuevoNombre", "J32c Auditoria de bancos 2026"), "btnCopia").SinFalla()
        Dim copia = CInt(Bd.Valor("SELECT idEstudio FROM Estudio WHERE nombreEstudio = 'J32c Auditoria de bancos 2026'"))
        ' string_agg joins the ids of every user assigned to the copy. A result of "1" means a
        ' single assignment, to user 1, and none to 132901.
        Assert.Equal("1", Bd.Valor("SELECT string_agg(idUsuario::text, ',') FROM UsuarioEstudio WHERE idEstudio = @p0", copia).ToString())
    End Sub

    ''' <summary>
    ''' Two notes from supervisor 1 in one step go to different auditors, and each auditor sees only
    ''' his own. An auditor's comment then closes the note.
    ''' </summary>
    <Fact>
    Public Sub LaNotaDelSupervisorLaVeSoloSuAuditorYAlComentarlaQuedaCerrada()
        ' Only notes of study 132000 are cleared, so the counts below see just the two inserted
        ' here.
        Bd.Ejecutar("DELETE FROM NotasAuditor WHERE idEstudio = 132000")
        Dim dao As New audDaoNotasauditor
        ' el supervisor (usuario 1) deja una nota a cada auditor en el mismo paso
        dao.InsertarNotasSupervisor("0404010101", "Falta el objetivo general", "P", Date.Today, 1, 132000, 1, 132001)
        ' Both notes belong to step 0404010101 of study 132000. The first is for auditor 132001
        ' and this one is for 132002.
        dao.InsertarNotasSupervisor("0404010101", "Revisar el alcance", "P", Date.Today, 1, 132000, 1, 132002)
        ' The supervisor's query returns both notes.
        Assert.Equal(2, dao.ConsultarnotasSupervisor(132000, 1, "0404010101", 0).Tables(0).Rows.Count)
        ' The query for auditor 132001 returns only the note addressed to him.
        Dim delAuditor = dao.ConsultarnotasAuditor(132000, 1, "0404010101", 0, 132001).Tables(0).Rows
        Assert.Equal(1, delAuditor.Count)
        Assert.Equal("Falta el objetivo general", CStr(delAuditor(0)("observacion")))
        ' The same auditor gets nothing for another step of the same study.
        Assert.Equal(0, dao.ConsultarnotasAuditor(132000, 1, "0404010102", 0, 132001).Tables(0).Rows.Count)

        ' The comment takes the note id as a string, along with the commenting auditor and the
        ' text.
        dao.InsertarComentariosAuditor(CStr(delAuditor(0)("idNotaAuditor")), 132001, "Ya se incluyó", Date.Today)
        ' The note is looked up here by its id, with 0 in the auditor argument. It is expected in
        ' state "C" with the comment stored on it.
        Dim nota = dao.ConsultarnotasAuditor(132000, 1, "0404010101", CStr(delAuditor(0)("idNotaAuditor")), 0).Tables(0).Rows(0)
        Assert.Equal("C", CStr(nota("estado")))
        Assert.Equal("Ya se incluyó", CStr(nota("comentario")))
    End Sub

End Class

' J33 Avance de la auditoría y motivos de sobretiempo
<Collection("Sitio")>
Public Class J33_AvanceYMotivosSobretiempo

    ' Two overtime reasons entered from the progress page; hours above the stage's estimate without a
    ' reason are saved with a warning, which goes once a reason is chosen; an auditor's own hours.
    <Fact>
    Public Sub LasHorasDeMasPidenUnMotivoYElegidoUnoElAvisoSeVa()
        ' The study number of this test, which every query below filters by.
        Const estudio As Integer = 133001
        EstudiosPrueba.Crear(estudio, 1, "Etapa", "DuracionEstimadaAuditoria", "AvanceAuditoria", "MotivosAuditoria", "asignarresponsabilidad", "AvanceAuditor")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', EstadoFinalAuditoria = 'IA' WHERE idEstudio = @p0", estudio)
        ' One planning stage estimated at 10 hours, inside an audit estimated at 50.
        Bd.Ejecutar("INSERT INTO Etapa (horas, idEmpresa, idEstudio, idEtapa, nombreEtapa, porcentaje) VALUES (10, 1, @p0, '040401', 'Planeacion', 20)", estudio)
        Bd.Ejecutar("INSERT INTO DuracionEstimadaAuditoria (horasestimadas, idEmpresa, idEstudio) VALUES (50, 1, @p0)", estudio)
        Bd.Ejecutar("DELETE FROM MotivosSobretiempo WHERE descripcion LIKE 'J33 %'")
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, estudio, "T", "0404", "0404010101")
        Dim pagina = "/AvanceAuditoria.aspx?idEmpresa=1&idEstudio=" & estudio & "&id=0404010401&idUsuario=1"
        ' From the progress page, the overtime reasons' maintenance is opened.
        Dim b = New Navegador().Entrar().Abrir(pagina).SinFalla().Enviar(boton:="btnMantMotivosSobretiempo").SinFalla()
        For Each m In {({"J33 Falta de informacion", "El area no entrego a tiempo"}), ({"J33 Cambio de alcance", "Nuevos procesos"})}
            ' Each reason needs the add button first, then its description and detail posted with
            ' save.
            b.Enviar(boton:="btnAgregarOtrosRecursos").Enviar(V("txtDescripcion", m(0), "txtDetalle", m(1)), "btnGuardar").SinFalla()
        Next
        ' Both reasons are listed. The J33 prefix filters out reasons from other tests.
        Assert.Equal(2, b.Filas("gvListaMotivosSobretiempo").Where(Function(f) f(0).StartsWith("J33 ")).Count())

        ' ctl02 is the first data row, stage 040401. 15 hours exceeds its 10 estimated hours, and
        ' no reason is chosen yet.
        b.Abrir(pagina).Enviar(V("gvListaAvanceAuditoria$ctl02$txtHorasReales", "15"), "btnGuardar").SinFalla()
        ' The warning shows, yet the next check finds the 15 hours stored anyway.
        Assert.True(Visible(b, "lblNoMotivosSobretiempo"))
        Assert.Equal(15, CInt(Bd.Valor("SELECT horasreales FROM AvanceAuditoria WHERE idEstudio = @p0", estudio)))
        ' Skip(1) drops the header, so index 0 is the first reason row.
        Dim motivo = b.Filas("gvMotivosSobretiempo").Skip(1).ToList().FindIndex(Function(f) f(2) = "J33 Falta de informacion")
        ' Data rows are named from ctl02 on, so index 0 maps to ctl02 and index 9 to ctl11, with
        ' "00" keeping two digits. The hours are posted again so the save keeps 15 while the
        ' checkbox picks the reason.
        b.Enviar(V("gvListaAvanceAuditoria$ctl02$txtHorasReales", "15", "gvMotivosSobretiempo$ctl" & (motivo + 2).ToString("00") & "$chkSeleccionaMotivo", "on"), "btnGuardar").SinFalla()
        Assert.False(Visible(b, "lblNoMotivosSobretiempo"))
        ' The chosen reason is now stored for the study.
        Assert.Equal("J33 Falta de informacion", CStr(Bd.Valor("SELECT m.descripcion FROM MotivosAuditoria a JOIN MotivosSobretiempo m ON m.idMotivo = a.idMotivo WHERE a.idEstudio = @p0", estudio)))

        ' AvanceAuditores opens on its first auditor: the hours typed for him are saved and shown back
        Bd.Ejecutar("INSERT INTO asignarresponsabilidad (idEmpresa, idEstudio, idUsuario, porcentaje, costohora) VALUES (1, @p0, 1, 100, 1000)", estudio)
        ' ctl02 is the first stage's row for that auditor.
        b.Abrir("/AvanceAuditores.aspx?idEmpresa=1&idEstudio=" & estudio & "&id=0404010402&idUsuario=1").Enviar(V("gvListaEtapas$ctl02$txtHorasReales", "8"), "btnGuardar").SinFalla()
        Assert.Equal(8, CInt(Bd.Valor("SELECT horasReales FROM AvanceAuditor WHERE idEstudio = @p0 AND idAuditor = 1", estudio)))
        ' After the save, the value comes back in the same box.
        Assert.Equal("8", Campo(b, "gvListaEtapas$ctl02$txtHorasReales"))
    End Sub

    ' On a later stage's page (the stage before has its row too) the hours typed for it are saved with
    ' their decimals, the auditor's and the audit's.
    <Fact>
    Public Sub LasHorasDeUnaEtapaPosteriorSeGuardanConSusDecimales()
        ' A second study with two stages, so that the row written is the later one.
        Const estudio As Integer = 133002
        EstudiosPrueba.Crear(estudio, 1, "Etapa", "DuracionEstimadaAuditoria", "AvanceAuditoria", "MotivosAuditoria", "asignarresponsabilidad", "AvanceAuditor")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', EstadoFinalAuditoria = 'IA' WHERE idEstudio = @p0", estudio)
        ' Two stages of 10 hours each, 040401 and 040402.
        Bd.Ejecutar("INSERT INTO Etapa (horas, idEmpresa, idEstudio, idEtapa, nombreEtapa, porcentaje) VALUES (10, 1, @p0, '040401', 'Planeacion', 20), (10, 1, @p0, '040402', 'Conocimiento', 20)", estudio)
        Bd.Ejecutar("INSERT INTO DuracionEstimadaAuditoria (horasestimadas, idEmpresa, idEstudio) VALUES (50, 1, @p0)", estudio)
        Bd.Ejecutar("INSERT INTO asignarresponsabilidad (idEmpresa, idEstudio, idUsuario, porcentaje, costohora) VALUES (1, @p0, 1, 100, 1000)", estudio)
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, estudio, "T", "0404", "0404020101")
        Dim b = New Navegador().Entrar()
        ' ctl03 is the second data row, stage 040402. "2,5" uses a comma as decimal separator and
        ' must be stored as 2.5.
        b.Abrir("/AvanceAuditores.aspx?idEmpresa=1&idEstudio=" & estudio & "&id=0404020402&idUsuario=1").Enviar(V("gvListaEtapas$ctl03$txtHorasReales", "2,5"), "btnGuardar").SinFalla()
        Assert.Equal(2.5D, CDec(Bd.Valor("SELECT horasReales FROM AvanceAuditor WHERE idEstudio = @p0 AND idEtapa = '040402' AND idAuditor = 1", estudio)))
        ' The audit-wide row of the same stage keeps its decimals too: "1,5" becomes 1.5.
        b.Abrir("/AvanceAuditoria.aspx?idEmpresa=1&idEstudio=" & estudio & "&id=0404020401&idUsuario=1").Enviar(V("gvListaAvanceAuditoria$ctl03$txtHorasReales", "1,5"), "btnGuardar").SinFalla()
        Assert.Equal(1.5D, CDec(Bd.Valor("SELECT horasreales FROM AvanceAuditoria WHERE idEstudio = @p0 AND idEtapa = '040402'", estudio)))
    End Sub

    <Fact>
    Public Sub LosMotivosElegidosDeUnaEtapaSeMarcanYSeBorranSoloLosDeEsaEtapa()
        ' Reasons and their choices are handled straight through the data access object, without a
        ' page.
        Dim dao As New audDaoMotivosSobretiempo
        Bd.Ejecutar("DELETE FROM MotivosAuditoria WHERE idEstudio = 133000")
        Bd.Ejecutar("DELETE FROM MotivosSobretiempo WHERE descripcion LIKE 'J33 %'")
        ' Each insert returns 1. The second insert passes an empty detail.
        Assert.Equal(1, dao.InsertarMotivosSobretiempo("J33 Falta de información", "El área no entregó a tiempo"))
        Assert.Equal(1, dao.InsertarMotivosSobretiempo("J33 Cambio de alcance", ""))
        ' Maps each J33 description to its id, so later rows can name a reason by its text.
        Dim ids = dao.ConsultarMotivosSobreTiempo().Tables(0).Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("descripcion")).StartsWith("J33 ")).ToDictionary(Function(r) CStr(r("descripcion")), Function(r) CInt(r("idMotivo")))
        Assert.Equal(2, ids.Count)

        Dim ds As New DsMotivosSobretiempo
        ' The same reason is chosen for two stages of study 133000. Each row is saved on its own
        ' and returns 1.
        For Each etapa In {"040401", "040402"}
            Dim fila = ds.TblMotivosSobretiempo.NewTblMotivosSobretiempoRow()
            ' seleccionado is given as 0 in both rows.
            fila.idEmpresa = 1 : fila.idEstudio = 133000 : fila.idEtapa = etapa : fila.idMotivo = ids("J33 Falta de información") : fila.seleccionado = 0
            ds.TblMotivosSobretiempo.AddTblMotivosSobretiempoRow(fila)
            Assert.Equal(1, dao.GuardarMotivosSeleccionados(fila))
        Next
        ' Reading stage 040401 lists each reason with a seleccionado value, keyed by the reason's
        ' id.
        Dim seleccion = dao.ConsultarMotivosSeleccionados(1, 133000, "040401").Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idMotivo")), Function(r) CInt(r("seleccionado")))
        ' Although 0 was passed, the chosen reason reports its own id as seleccionado. The reason
        ' that was not chosen reports 0.
        Assert.Equal(ids("J33 Falta de información"), seleccion(ids("J33 Falta de información")))
        Assert.Equal(0, seleccion(ids("J33 Cambio de alcance")))

        ' Deleting the choices of stage 040401 leaves those of stage 040402 in place.
        dao.EliminarMotivosSeleccionados(1, 133000, "040401")
        Assert.Equal(0, dao.ConsultarMotivosporEstudioyEtapa(1, 133000, "040401").Tables(0).Rows.Count)
        Assert.Equal(1, dao.ConsultarMotivosporEstudioyEtapa(1, 133000, "040402").Tables(0).Rows.Count)
    End Sub

End Class

' What the page tests of J25-J33 share: field values by short control id, whether a control was rendered.
Friend Module PaginasJ25J33

    ' A control with Visible false is not rendered at all.
    Friend Function Visible(ByVal b As Navegador, ByVal id As String) As Boolean
        ' The markup is searched for the end of a rendered client id. For "lblExito" the search is
        ' for _lblExito followed by a quote, so a hidden control, absent from the markup, gives
        ' False.
        Return b.Html.Contains("_" & id & """")
    End Function

    Friend Function Campo(ByVal b As Navegador, ByVal id As String) As String
        ' Returns the first posted field whose name ends in "$" plus the id. A grid field passed
        ' whole, such as "gvListaEtapas$ctl02$txtHorasReales", still matches its full name. First
        ' throws when no field matches.
        Return b.Campos().First(Function(c) c.Key.EndsWith("$" & id)).Value
    End Function

    ' A company of the test's own, administered by admin (profile 16).
    Friend Sub EmpresaDePrueba(ByVal idEmpresa As Integer, ByVal ParamArray tablas() As String)
        ' The given tables are cleared first, then UsuarioEstudio, and Empresa last, so rows tied
        ' to the company go before the company itself. Table names are placed in the statement
        ' text, while the id goes in as a parameter.
        For Each tabla In tablas.Concat({"UsuarioEstudio", "Empresa"})
            Bd.Ejecutar("DELETE FROM " & tabla & " WHERE idEmpresa = @p0", idEmpresa)
        Next
        ' Recreates the company with a name built from its id; for 128000 that is "Empresa
        ' 128000".
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idMetodo) VALUES (@p0, @p1, 1)", idEmpresa, "Empresa " & idEmpresa)
        ' Links user 1 to the new company with profile 16.
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idEmpresa, idUsuario, idPerfil) VALUES (@p0, 1, 16)", idEmpresa)
    End Sub

End Module

' J25: the control frequencies' list (menu 0403020209), the impacted factors' list (menu 0403020212) and their edit pages
<Collection("Sitio")>
Public Class J25_FrecuenciasPaginas

    ''' <summary>
    ''' Two control frequencies are added and one renamed from their list, and another frequency's
    ''' name is refused. The same is then done for impacted factors.
    ''' </summary>
    <Fact>
    Public Sub LasFrecuenciasYLosFactoresSeAgreganYEditanDesdeSusListasYUnoRepetidoSeRechaza()
        ' Only frequencies named "J25 " are cleared, so the final list shows just this test's
        ' entries.
        Bd.Ejecutar("DELETE FROM FrecuenciaAplicacionControl WHERE nombrefrecuencia LIKE 'J25 %'")
        Dim lista = "/Configuracion/ListarFrecuenciaEjecucionControl.aspx?idEmpresa=1&idUsuario=1"
        Dim b = New Navegador().Entrar()
        ' Each frequency starts from the list. The add button leads to the edit page, as the
        ' address check confirms.
        For Each nombre In {"J25 Quincenal", "J25 Bimestral"}
            b.Abrir(lista).SinFalla().Enviar(boton:="btnAgregar").SinFalla()
            Assert.Contains("EditarFrecuenciaEjecucionControl.aspx", b.Url.ToString())
            b.Enviar(V("txtNombreFrecuenciaAplicacion", nombre), "btnAgregar").SinFalla()
            ' lblExito only renders after a successful save.
            Assert.True(Visible(b, "lblExito"))
        Next
        b.Abrir(lista).SinFalla()
        ' Skip(1) drops the header, so the index found matches the row whose edit link is pressed.
        b.Pulsar("lnkEditar", "", b.Filas("gvListaFrecuenciaAplicacion").Skip(1).ToList().FindIndex(Function(f) f(0) = "J25 Quincenal")).SinFalla()
        Assert.Equal("J25 Quincenal", Campo(b, "txtNombreFrecuenciaAplicacion"))
        ' The rename is posted through the same button used to add.
        b.Enviar(V("txtNombreFrecuenciaAplicacion", "J25 Cada quince dias"), "btnAgregar").SinFalla()
        Assert.True(Visible(b, "lblExito"))

        ' the name of another frequency is refused with the service's message
        b.Abrir(lista).Enviar(boton:="btnAgregar").Enviar(V("txtNombreFrecuenciaAplicacion", "j25 bimestral"), "btnAgregar").SinFalla()
        ' A lowercase copy of another frequency's name is refused. The page's text then contains
        ' the name as typed.
        Assert.False(Visible(b, "lblExito"))
        Assert.Contains("j25 bimestral", b.Texto())
        Dim nombres = b.Abrir(lista).Filas("gvListaFrecuenciaAplicacion").Select(Function(f) f(0)).Where(Function(n) n.StartsWith("J25 ")).ToList()
        ' The list holds the renamed frequency and the second one, with no third row from the
        ' refused save.
        Assert.Equal({"J25 Cada quince dias", "J25 Bimestral"}, nombres)

        ' the impacted factors (menu 0403020212, EditarFactorImpactado): two added and one edited from their list, another's name refused
        Bd.Ejecutar("DELETE FROM FactorImpactado WHERE descripcionFactor LIKE 'J25F %'")
        Dim factores = "/ListarFactorImpactado.aspx?IdEmpresa=1&idUsuario=1"
        ' The lambda reopens the factor list on each call, so the index it returns reflects the
        ' latest edits. The header is skipped.
        Dim fila = Function(nombre As String) b.Abrir(factores).Filas("gvListaFactorI").Skip(1).ToList().FindIndex(Function(f) f(0) = nombre)
        For Each factor In {"J25F Imagen", "J25F Clientes"}
            ' Each factor opens the list, presses accept to reach the form, then posts its
            ' description.
            b.Abrir(factores).Enviar(boton:="btnAceptar").Enviar(V("txtDescripcion", factor), "btnAceptar").SinFalla()
        Next
        ' The edit link opens the form with the stored description.
        b.Pulsar("lnkEditar", "", fila("J25F Imagen")).SinFalla()
        Assert.Equal("J25F Imagen", Campo(b, "txtDescripcion"))
        b.Enviar(V("txtDescripcion", "J25F Imagen publica"), "btnAceptar").SinFalla()
        ' Renaming "J25F Clientes" to a lowercase copy of another factor's name is refused.
        b.Pulsar("lnkEditar", "", fila("J25F Clientes")).Enviar(V("txtDescripcion", "j25f imagen publica"), "btnAceptar").SinFalla()
        Assert.Contains("j25f imagen publica", b.Texto())
        ' Both names are still listed, so the refused rename changed neither row.
        Assert.True(fila("J25F Imagen publica") >= 0 AndAlso fila("J25F Clientes") >= 0)
        ' Exactly two J25F rows exist after two adds, one rename and one refusal.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM FactorImpactado WHERE descripcionFactor LIKE 'J25F %'")))
    End Sub

End Class

' J26: audit techniques (TecanicaAuditoria, menu 0403020213)
<Collection("Sitio")>
Public Class J26_TecnicasAuditoria

    <Fact>
    Public Sub LasTecnicasSeGuardanConSuTipoYLaElegidaEnUnaAuditoriaNoSeElimina()
        ' Chosen techniques go before the techniques themselves, and the study is recreated from
        ' nothing.
        J14J31.Borrar("DELETE FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = 126000", "DELETE FROM TecnicaAuditoria WHERE nombre LIKE 'J26 %'",
                      "DELETE FROM Estudio WHERE idEstudio = 126000")
        ' Study 126000 is where one technique will later be recorded as chosen.
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio) VALUES (126000, 1, 'J26 Auditoria de caja')")
        Dim pagina = "/audConfiguracion/TecnicaAuditoria.aspx?IdEmpresa=1&idUsuario=1"
        Dim b = New Navegador().Entrar().Abrir(pagina).SinFalla().Enviar(boton:="btnAdiciona").SinFalla()
        ' C and S are the type codes that the grid later shows as Cumplimiento and Sustantiva.
        For Each t In {({"J26 Arqueo de caja", "C"}), ({"J26 Confirmacion", "S"})}
            b.Enviar(V("txtDescripcion", t(0), "txtDetalle", "Detalle " & t(0), "rblTipo", t(1)), "btnGuardar").SinFalla()
            Assert.True(Visible(b, "lblExito"))
            ' btnOtro returns an empty form for the next technique.
            b.Enviar(boton:="btnOtro").SinFalla()
        Next
        ' a name that only begins like one already there is a technique of its own
        b.Enviar(V("txtDescripcion", "J26 Arqueo", "rblTipo", "D"), "btnGuardar").SinFalla()
        ' Reopens the page on each call and maps each J26 name to the grid's third column, which
        ' shows the type as a word.
        Dim tecnicas = Function() b.Abrir(pagina).Filas("gvTecnica").Where(Function(f) f(0).StartsWith("J26 ")).ToDictionary(Function(f) f(0), Function(f) f(2))
        ' "J26 Arqueo" with code D is stored as a technique of its own, apart from "J26 Arqueo de
        ' caja", and is shown as Doble.
        Assert.Equal(New Dictionary(Of String, String) From {{"J26 Arqueo de caja", "Cumplimiento"}, {"J26 Confirmacion", "Sustantiva"}, {"J26 Arqueo", "Doble"}}, tecnicas())

        ' Skip(1) drops the header so the index matches the edit link's row.
        b.Pulsar("lnkEditar", "", b.Filas("gvTecnica").Skip(1).ToList().FindIndex(Function(f) f(0) = "J26 Confirmacion")).SinFalla()
        b.Enviar(V("txtDescripcion", "J26 Confirmacion externa"), "btnGuardar").SinFalla()
        ' Renaming the technique keeps its type.
        Assert.Equal("Sustantiva", tecnicas()("J26 Confirmacion externa"))

        ' the technique chosen in an audit stays, the other one goes
        Dim arqueo = CInt(Bd.Valor("SELECT id FROM TecnicaAuditoria WHERE nombre = 'J26 Arqueo de caja'"))
        ' Records the cash count technique as chosen in stage E6 of study 126000.
        Bd.Ejecutar("INSERT INTO TecnicasAuditoriaSeleccionada (idEstudio, idTecnica, Etapa) VALUES (126000, @p0, 'E6')", arqueo)
        ' Each delete opens the page again to get a fresh row index. The chosen technique's delete
        ' is attempted among the others.
        For Each nombre In {"J26 Arqueo", "J26 Arqueo de caja", "J26 Confirmacion externa"}
            b.Abrir(pagina).Pulsar("lnkEliminar", "", b.Filas("gvTecnica").Skip(1).ToList().FindIndex(Function(f) f(0) = nombre)).SinFalla()
        Next
        ' Only the technique chosen in the study remains.
        Assert.Equal({"J26 Arqueo de caja"}, tecnicas().Keys)
        b.Abrir(pagina).Pulsar("lnkEliminar", "", b.Filas("gvTecnica").Skip(1).ToList().FindIndex(Function(f) f(0) = "J26 Arqueo de caja")).SinFalla()
        ' A further delete attempt shows a message that names study 126000.
        Assert.Contains("126000", b.Texto())
    End Sub

End Class

' J27: the audits whose change trail can be followed (each its own), and the trail report from the menu (no table chosen) and for one table
<Collection("Sitio")>
Public Class J27_RastrosCambiosPaginas

    <Fact>
    Public Sub ElRastroDesdeElMenuMuestraLosCambiosDeTodasLasTablasYConTablaSoloLosDeEsa()
        ' Study 127001 is created for the trail to point to.
        EstudiosPrueba.Crear(127001, 1)
        Bd.Ejecutar("DELETE FROM RastroCambios WHERE nombreTabla IN ('J27Zona', 'J27Area', 'J27Escenario')")
        ' Five changes: three with no study (DBNull) in two tables, and two on J27Escenario tied
        ' to studies 127001 and 127002.
        For Each c In {New Object() {"J27Zona", "I", "", "Norte J27", DBNull.Value}, New Object() {"J27Zona", "U", "Norte J27", "Norte J27 febrero", DBNull.Value},
                       New Object() {"J27Area", "D", "Centro J27", "", DBNull.Value}, New Object() {"J27Escenario", "U", "Arqueo", "Arqueo J27", 127001},
                       New Object() {"J27Escenario", "U", "Cartera", "Cartera J27", 127002}}
            Bd.Ejecutar("INSERT INTO RastroCambios (nombreTabla, tipoOperacion, fechaCambio, idUsuario, idEmpresa, idRegistro, valoresAnteriores, valoresNuevos, idEstudio) VALUES (@p0, @p1, getdate(), 1, 1, 7, @p2, @p3, @p4)", c)
        Next
        ' Opens the list of audits whose trail can be followed.
        Dim b = New Navegador().Entrar().Abrir("/RastrosCambiosBD.aspx?idEmpresa=1&idUsuario=1&id=0403020302").SinFalla()
        ' each audit opens its own trail (RastrosCambiosEGR: the trail report of that audit)
        b.Pulsar("lnkConsultar", "", b.Filas("gvListaEstudios").Skip(1).ToList().FindIndex(Function(f) f(1) = "Estudio 127001")).SinFalla()
        ' The row's link leads to the trail report with that study and company in the address.
        Assert.Contains("RastrosCambiosEGR.aspx?IdEstudio=127001&IdEmpresa=1", b.Url.ToString())
        Dim auditoria = b.Texto()
        ' The report shows only that study's changes. The other study's change and the changes
        ' with no study are left out.
        Assert.Contains("Arqueo J27", auditoria)
        Assert.DoesNotContain("Cartera J27", auditoria)
        Assert.DoesNotContain("Norte J27", auditoria)

        ' With no table in the address, changes of every table appear, including the deletion in
        ' J27Area.
        Dim todo = b.Abrir("/RastrosCambiosEGR.aspx?idEmpresa=1&idUsuario=1&id=0403020301").SinFalla().Texto()
        Assert.Contains("Norte J27 febrero", todo)
        Assert.Contains("Centro J27", todo)
        ' With a table and an operation in the address, the deletion in J27Area drops out.
        Dim zona = b.Abrir("/RastrosCambiosEGR.aspx?idEmpresa=1&idUsuario=1&tabla=J27Zona&tipoOperacion=U").SinFalla().Texto()
        Assert.Contains("Norte J27 febrero", zona)
        Assert.DoesNotContain("Centro J27", zona)
    End Sub

End Class

' J28: the company's alert mail account (ConfiguracionCorreos, menu 04030204)
<Collection("Sitio")>
Public Class J28_CorreosYMensajes

    <Fact>
    Public Sub LaCuentaDeCorreoSeGuardaSiElCorreoDePruebaSaleYSiNoSaleQuedaLaAnterior()
        ' Company 128000 is set up fresh, with its mail configuration cleared.
        EmpresaDePrueba(128000, "ConfiguraCorreo")
        ' The port comes from the environment, or 2525 when the variable is unset. Successful
        ' saves depend on the test mail being accepted there, as the port 1 case below shows.
        Dim puerto = If(Environment.GetEnvironmentVariable("ZALSANEX_SMTP_PORT"), "2525")
        Dim pagina = "/ConfiguracionCorreos.aspx?idEmpresa=128000&idUsuario=1"
        Dim b = New Navegador().Entrar()
        ' Two accounts are saved in turn. The row count checked later shows that the second
        ' replaces the first rather than adding a row.
        For Each cuenta In {({"alertas@j28.test", "Alertas J28"}), ({"avisos@j28.test", "Avisos J28"})}
            b.Abrir(pagina).SinFalla()
            b.Enviar(V("txtHost", "127.0.0.1", "txtPuerto", puerto, "txtUsuario", cuenta(0), "txtAlias", cuenta(1), "txtContraseña", "clave1"), "btnGuardar").SinFalla()
            ' The page text is the message the assertion reports if it fails.
            Assert.True(Visible(b, "lblExito"), b.Texto())
        Next
        ' the stored password does not come back into its box
        Assert.Equal("", Campo(b, "txtContraseña"))
        ' The user box shows the last account saved. The row before this one checks that the
        ' password box stays empty after a save.
        Assert.Equal("avisos@j28.test", Campo(b, "txtUsuario"))

        ' no mail server on that port: the error is shown and the account stays as it was
        b.Enviar(V("txtPuerto", "1", "txtUsuario", "otro@j28.test", "txtContraseña", "clave1"), "btnGuardar").SinFalla()
        ' The test mail fails on port 1, and lblErrorEnvio shows.
        Assert.True(Visible(b, "lblErrorEnvio"))
        ' One row remains for the company, still holding the previous account and its port.
        Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM ConfiguraCorreo WHERE idEmpresa = 128000")))
        Assert.Equal("avisos@j28.test", CStr(Bd.Valor("SELECT emailEnvios FROM ConfiguraCorreo WHERE idEmpresa = 128000")))
        Assert.Equal(CInt(puerto), CInt(Bd.Valor("SELECT puerto FROM ConfiguraCorreo WHERE idEmpresa = 128000")))
    End Sub

End Class

' J29: the texts of probability and impact (EditarProbabilidadImpacto, menu 0403030102)
<Collection("Sitio")>
Public Class J29_ProbabilidadImpactoPagina

    <Fact>
    Public Sub LosTextosDeProbabilidadEImpactoSeGuardanDesdeSusGrillasYUnoVacioNoGuardaNada()
        ' Company 129500 is set up fresh, with its probability and impact rows cleared.
        EmpresaDePrueba(129500, "ProbabilidadEmpresa", "ImpactoEmpresa")
        Bd.Ejecutar("DELETE FROM DescripcionModificada WHERE idDescripcion BETWEEN 129500 AND 129699")
        ' With i = 1, probability description 129501 and impact description 129601 both map to
        ' level 1.
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'PROBABILIDAD', 129500, @p1)", 129500 + i, "Probabilidad " & i)
            Bd.Ejecutar("INSERT INTO ProbabilidadEmpresa (idDescripcion, idEmpresa, idProbabilidad) VALUES (@p0, 129500, @p1)", 129500 + i, i)
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'IMPACTO', 129500, @p1)", 129600 + i, "Impacto " & i)
            Bd.Ejecutar("INSERT INTO ImpactoEmpresa (idDescripcion, idEmpresa, idImpacto) VALUES (@p0, 129500, @p1)", 129600 + i, i)
        Next
        ' Reads a stored text by its description id.
        Dim texto = Function(id As Integer) CStr(Bd.Valor("SELECT texto FROM DescripcionModificada WHERE idDescripcion = @p0", id))
        Dim pagina = "/EditarProbabilidadImpacto.aspx?IdEmpresa=129500&idUsuario=1&id=0403030102"
        Dim b = New Navegador().Entrar().Abrir(pagina).SinFalla()
        ' Probabilities are listed 1, 2, 3 and impacts 3, 2, 1.
        Assert.Equal({"1", "2", "3"}, b.Filas("gvProbabilidad").Skip(1).Select(Function(f) f(0)))
        Assert.Equal({"3", "2", "1"}, b.Filas("gvImpacto").Skip(1).Select(Function(f) f(0)))
        ' ctl02 is each grid's first data row. That is probability level 1 (id 129501) and, with
        ' impacts descending, impact level 3 (id 129603).
        b.Enviar(V("gvProbabilidad$ctl02$txtTextoProbabilidad", "Rara", "gvImpacto$ctl02$txtTextoImpacto", "Catastrofico"), "btnGuardar").SinFalla()
        Assert.True(Visible(b, "lblExito"))
        Assert.Equal("Rara", texto(129501))
        Assert.Equal("Catastrofico", texto(129603))

        ' an empty text stops the save before anything is written
        b.Abrir(pagina).Enviar(V("gvProbabilidad$ctl03$txtTextoProbabilidad", "Posible", "gvImpacto$ctl04$txtTextoImpacto", ""), "btnGuardar").SinFalla()
        ' In this post, ctl03 is probability level 2 and ctl04 is impact level 1, left blank. The
        ' blank blocks the whole save, so the probability edit is not stored either.
        Assert.False(Visible(b, "lblExito"))
        ' The error list renders instead of the success label.
        Assert.True(Visible(b, "blErrores"))
        Assert.Equal("Probabilidad 2", texto(129502))
        Assert.Equal("Impacto 1", texto(129601))
    End Sub

End Class

' J30: audit types (ListarTipoAuditoria, menu 0403030201)
<Collection("Sitio")>
Public Class J30_TiposAuditoriaYArchivoPermanente

    <Fact>
    Public Sub LosTiposDeAuditoriaSeAgreganYEditanYUnoDelSistemaNoSeElimina()
        ' Only types named "J30 " are cleared, leaving the system's types in place.
        Bd.Ejecutar("DELETE FROM TipoAuditoria WHERE nombreAuditoria LIKE 'J30 %'")
        Dim pagina = "/ListarTipoAuditoria.aspx?IdEmpresa=1&idUsuario=1&id=0403030201"
        ' From the list, the add button opens the type form.
        Dim b = New Navegador().Entrar().Abrir(pagina).SinFalla().Enviar(boton:="btnAgregarTipoAuditoria").SinFalla()
        b.Enviar(V("txtNombreTipo", "J30 Sistemas", "txtDescripcionTipoAuditoria", "TI"), "btnAgregar").SinFalla()
        Assert.True(Visible(b, "lblExito"))
        ' btnOtro clears the form for a second type.
        b.Enviar(boton:="btnOtro").Enviar(V("txtNombreTipo", "J30 Financiera", "txtDescripcionTipoAuditoria", "Estados financieros"), "btnAgregar").SinFalla()
        Assert.True(Visible(b, "lblExito"))
        ' Cancel returns to the list.
        b.Enviar(boton:="btnCancelar").SinFalla()
        ' Reads the grid of the page already open, without reopening it, and skips the header.
        Dim tipos = Function() b.Filas("gvListatiposAuditoria").Skip(1).ToList()
        b.Pulsar("lnkEditar", "", tipos().FindIndex(Function(f) f(0) = "J30 Sistemas")).SinFalla()
        ' The edit link opens the form with the stored description.
        Assert.Equal("TI", Campo(b, "txtDescripcionTipoAuditoria"))
        ' Saves the new description, then cancels back to the list.
        b.Enviar(V("txtDescripcionTipoAuditoria", "Sistemas de informacion"), "btnAgregar").Enviar(boton:="btnCancelar").SinFalla()
        ' Column 1 holds each type's description.
        Assert.Equal({"Sistemas de informacion", "Estados financieros"}, {"J30 Sistemas", "J30 Financiera"}.Select(Function(n) tipos().Single(Function(f) f(0) = n)(1)))

        ' the system's own types (not for follow-up) are not deleted; one added here is
        Dim sistema = CStr(Bd.Valor("SELECT nombreAuditoria FROM TipoAuditoria WHERE idTipoAuditoria = 1"))
        ' Deleting the system type shows lblElimina, and the type stays listed.
        b.Pulsar("lnkEliminar", "", tipos().FindIndex(Function(f) f(0) = sistema)).SinFalla()
        Assert.True(Visible(b, "lblElimina"))
        Assert.Contains(sistema, tipos().Select(Function(f) f(0)))
        ' A type added here is deleted without that message.
        b.Pulsar("lnkEliminar", "", tipos().FindIndex(Function(f) f(0) = "J30 Financiera")).SinFalla()
        Assert.Equal({"J30 Sistemas"}, tipos().Select(Function(f) f(0)).Where(Function(n) n.StartsWith("J30 ")))
    End Sub

    ' A new type saved again after a correction stays one type, with the corrected description
    <Fact>
    Public Sub UnTipoNuevoGuardadoOtraVezNoSeRepite()
        ' Only the one type name used here is cleared.
        Bd.Ejecutar("DELETE FROM TipoAuditoria WHERE nombreAuditoria = 'J30 Riesgos'")
        Dim b = New Navegador().Entrar().Abrir("/ListarTipoAuditoria.aspx?IdEmpresa=1&idUsuario=1&id=0403030201").SinFalla().Enviar(boton:="btnAgregarTipoAuditoria").SinFalla()
        ' The first save creates the type. The second press, after the description is changed,
        ' must update that same row.
        b.Enviar(V("txtNombreTipo", "J30 Riesgos", "txtDescripcionTipoAuditoria", "Riesgo"), "btnAgregar").SinFalla()
        b.Enviar(V("txtDescripcionTipoAuditoria", "Riesgos operativos"), "btnAgregar").SinFalla()
        ' count and max are joined by a space, so "1 Riesgos operativos" means one row carrying
        ' the corrected description.
        Assert.Equal("1 Riesgos operativos", CStr(Bd.Valor("SELECT count(*) || ' ' || max(descripcionAuditoria) FROM TipoAuditoria WHERE nombreAuditoria = 'J30 Riesgos'")))
    End Sub

    ' audListarObjetivosAuditoria keeps what the insert returns in txtId, as the new objective's id
    <Fact>
    Public Sub CadaObjetivoDeAuditoriaNuevoDevuelveSuId()
        ' Both objective tables are cleared of J30 texts.
        Bd.Ejecutar("DELETE FROM ObjetivoAuditoria WHERE descripcionobjetivoaud LIKE 'J30 %'")
        Bd.Ejecutar("DELETE FROM ObjetivosAuditoriaProcesosPredefinidos WHERE descripcion LIKE 'J30 %'")
        Dim dao As New audDaoObjetivosAuditoria
        For Each objetivo In {"J30 Revisar conciliaciones", "J30 Verificar inventarios"}
            ' The returned id must point to the row just stored with the same text.
            Dim id = dao.InsertarObjetivoAuditoria(objetivo, "Mensual", 2, 1, "130300")
            Assert.Equal(objetivo, CStr(Bd.Valor("SELECT descripcionobjetivoaud FROM ObjetivoAuditoria WHERE idObjetivoAuditoria = @p0", id)))
            ' The predefined objective's insert returns its id the same way.
            Dim idPredefinido = dao.InsertarObjetivoProcesoPredefinidoAuditoria(objetivo, "Mensual", 2)
            Assert.Equal(objetivo, CStr(Bd.Valor("SELECT descripcion FROM ObjetivosAuditoriaProcesosPredefinidos WHERE idObjetivo = @p0", idPredefinido)))
        Next
    End Sub

    ' A permanent-file requirement whose texts hold braces is saved from the list and opens again for editing
    ' with those texts (audit type 130900 of its own).
    <Fact>
    Public Sub UnRequerimientoConLlavesSeGuardaYSeAbreParaEditar()
        ' Requirements of type 130900 are cleared before the type, which is then recreated as the
        ' test's own.
        J14J31.Borrar("DELETE FROM ArchivoPermanente WHERE idTipoAuditoria = 130900", "DELETE FROM TipoAuditoria WHERE idTipoAuditoria = 130900")
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria, proceso, seguimiento, idTipoEscenario) VALUES (130900, 'Calidad J30', 'Prueba', true, true, 4)")
        Dim lista = "/ListarReqArchivoPermanente.aspx?IdEmpresa=1&idUsuario=1&id=0403030206"
        ' Posting the dropdown as the event target selects type 130900 for the list.
        Dim b = New Navegador().Entrar().Abrir(lista).SinFalla().Enviar(V("drpTipoAuditoria", "130900"), objetivo:="drpTipoAuditoria").SinFalla()
        b.Enviar(boton:="btnAgregar").SinFalla()
        ' The requirement's texts hold braces.
        b.Enviar(V("txtReqArchivoPermanente", "Actas {2024}", "txtDetalleReqArchivoPermanente", "Firmadas {todas}"), "btnAceptar").SinFalla()
        ' Selecting the type again reloads its list with the new requirement in it.
        b.Enviar(V("drpTipoAuditoria", "130900"), objetivo:="drpTipoAuditoria").SinFalla()
        ' With no row index given, the link opens the requirement; this type has only the one
        ' added here.
        b.Pulsar("lnkVer").SinFalla()
        ' The braces come back exactly as typed.
        Assert.Equal("Actas {2024}", Campo(b, "txtReqArchivoPermanente"))
        Assert.Equal("Firmadas {todas}", Campo(b, "txtDetalleReqArchivoPermanente"))
    End Sub

End Class

' J31: COBIT criteria and their questions (ListarCriterioCobit, menu 0403030104)
<Collection("Sitio")>
Public Class J31_CriteriosCobit

    <Fact>
    Public Sub LosCriteriosSeListanConSusPreguntasYAlEliminarUnoSeVa()
        ' Questions go before criteria, because the subquery finds them through the criteria
        ' names.
        Bd.Ejecutar("DELETE FROM PreguntaCobit WHERE idCriterio IN (SELECT idCriterio FROM CriterioCobit WHERE nombreCriterio LIKE 'J31 %')")
        Bd.Ejecutar("DELETE FROM CriterioCobit WHERE nombreCriterio LIKE 'J31 %'")
        Dim lista = "/audConfiguracion/ListarCriterioCobit.aspx?idEmpresa=1&idUsuario=1&id=0403030104"
        Dim b = New Navegador().Entrar().Abrir(lista).SinFalla().Enviar(boton:="btnAgregarCriterioCobit").SinFalla()
        ' The first criterion is saved with a name and a description.
        b.Enviar(V("txtNombreCriterioCobit", "J31 Eficacia", "txtDescripcionCriterioCobit", "Informacion pertinente"), "btnAgregarCriterioCobit").SinFalla()
        Assert.True(Visible(b, "lblExito"))
        ' btnAdicionarOtraCriterio gives a fresh form for the second criterion.
        b.Enviar(boton:="btnAdicionarOtraCriterio").Enviar(V("txtNombreCriterioCobit", "J31 Integridad", "txtDescripcionCriterioCobit", "Informacion completa"), "btnAgregarCriterioCobit").SinFalla()
        ' Reopens the criteria list on each call and skips the header.
        Dim criterios = Function() b.Abrir(lista).Filas("gvListaCriterioCobit").Skip(1).ToList()
        ' Column 1 holds the criterion's description.
        Assert.Equal("Informacion completa", criterios().Single(Function(f) f(0) = "J31 Integridad")(1))

        ' The questions link of the first criterion opens its questions.
        b.Pulsar("lnkPreguntas", "", criterios().FindIndex(Function(f) f(0) = "J31 Eficacia")).SinFalla()
        ' The address is kept so the questions list can be reopened after the refused save.
        Dim preguntas = b.Url.ToString()
        Assert.Contains("J31 Eficacia", b.Texto())
        b.Enviar(boton:="btnAgregarCriterioCobit").SinFalla()
        ' Item1 is the option's value. The first option with a non-empty value is taken as the
        ' answer weight.
        Dim siempre = b.Opciones("drpPeso").First(Function(o) o.Item1 <> "").Item1
        For Each pregunta In {"Se usa la informacion?", "Llega a tiempo?"}
            ' Each question is saved with that weight, and btnAdicionar then gives a fresh form.
            b.Enviar(V("txtDescripcion", pregunta, "drpPeso", siempre), "btnAgregar").SinFalla()
            Assert.True(Visible(b, "lblExito"))
            b.Enviar(boton:="btnAdicionar").SinFalla()
        Next
        ' a question with no answer chosen is refused and not saved
        b.Enviar(V("txtDescripcion", "Sin respuesta?", "drpPeso", ""), "btnAgregar").SinFalla()
        ' The empty answer choice is refused with "Seleccione respuesta".
        Assert.Contains("Seleccione respuesta", b.Texto())
        ' Only the two accepted questions are listed.
        Assert.Equal({"Se usa la informacion?", "Llega a tiempo?"}, b.Abrir(preguntas).Filas("gvListaCriterioCobit").Skip(1).Select(Function(f) f(0)))

        ' Deleting a criterion removes it from the list.
        b.Abrir(lista).Pulsar("lnkEliminar", "", criterios().FindIndex(Function(f) f(0) = "J31 Integridad")).SinFalla()
        Assert.Equal({"J31 Eficacia"}, criterios().Select(Function(f) f(0)).Where(Function(n) n.StartsWith("J31 ")))
    End Sub

    ' The admin adds a criterion from a list whose address carries a consultant's user id: the criterion is
    ' recorded as saved by the admin, the user signed in.
    <Fact>
    Public Sub ElCriterioQuedaGuardadoPorElUsuarioQueEntroAunqueLaDireccionTraigaOtro()
        ' Only this test's criterion names are cleared.
        Bd.Ejecutar("DELETE FROM CriterioCobit WHERE nombreCriterio LIKE 'J31u %'")
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 131901", "DELETE FROM Usuario WHERE idUsuario = 131901")
        ' A second user with profile 19 and an assignment row. Its id is placed in the list's
        ' address.
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (131901, 'j31eva', 'Eva', 'Paz', true, 1, 19)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (131901, 131901, 1, 19)")
        ' The address names user 131901, while the session is the one opened by Entrar.
        Dim b = New Navegador().Entrar().Abrir("/audConfiguracion/ListarCriterioCobit.aspx?idEmpresa=1&idUsuario=131901&id=0403030104").SinFalla()
        b.Enviar(boton:="btnAgregarCriterioCobit").Enviar(V("txtNombreCriterioCobit", "J31u Disponibilidad", "txtDescripcionCriterioCobit", "Informacion a tiempo"), "btnAgregarCriterioCobit").SinFalla()
        Assert.True(Visible(b, "lblExito"))
        ' The stored idUsuario is 1, the signed-in user, not the id from the address.
        Assert.Equal(1, CInt(Bd.Valor("SELECT idUsuario FROM CriterioCobit WHERE nombreCriterio = 'J31u Disponibilidad'")))
    End Sub

End Class
