Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

' Jobs J09-J16 (annual plan, external and internal): each job through its pages on a fiscal year of its own,
' 1909..1916 of company 1 (the tests' session user's company), with rows of ids 1NN000..1NN999.

' J09 Priorización externa: responder los cuestionarios de las entidades
<Collection("Sitio")>
Public Class J09_CuestionariosEntidades
    Inherits PruebaDePlan

    Private Shared ReadOnly Servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

    ' the rows the page builds from the ticked answers of one factor, with the entity's link to
    ' the factor as the answer guide gives it (0 before the first answer)
    Private Shared Sub Responder(ByVal anno As Integer, ByVal factor As Integer, ByVal ParamArray respuestas() As Integer)
        Dim vinculo = Servicio.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(factor, 109001, anno, 109000).TblRespuestaFactor(0).idFactorRiesgoEntidad
        Dim ds As New DsFactorRiesgoEntidadAuditada
        For Each r In respuestas
            Dim f = ds.TblFactorRiesgoEntidadAuditada.NewTblFactorRiesgoEntidadAuditadaRow()
            f.idEmpresaAuditada = 109001 : f.idFactorRiesgo = factor : f.idRespuestaFactor = r : f.idEmpresaAuditora = 109000
            f.idFactorRiesgoEntidad = vinculo : f.ponderacionFactor = 0
            ds.TblFactorRiesgoEntidadAuditada.AddTblFactorRiesgoEntidadAuditadaRow(f)
        Next
        Servicio.GuardarRespuestaCuestionarioFactor(ds, anno, 109000)
    End Sub

    <Fact>
    Public Sub ElPuntajeDeCadaFactorEsLaSumaDeSusRespuestasPorLaPonderacionDelSector()
        Dim anno = PlanAnualPruebas.AnnoActual()
        For Each borrar In {"DELETE FROM RespuestaFactorRiesgoEntidadAud WHERE idEmpresa = 109000", "DELETE FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditora = 109000",
                            "DELETE FROM RespuestaFactor WHERE idRespuestaFactor BETWEEN 109000 AND 109999", "DELETE FROM factorRiesgoSector WHERE idEmpresa = 109000",
                            "DELETE FROM FactorRiesgo WHERE idEmpresa = 109000", "DELETE FROM Empresa WHERE idEmpresa IN (109000, 109001)"}
            Bd.Ejecutar(borrar)
        Next
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan) VALUES (109000, 'Auditora J09', 3, NULL, false), (109001, 'Vigilada J09', 3, 109000, true)")
        For Each f In {New With {.id = 109001, .unica = False, .pond = 40}, New With {.id = 109002, .unica = True, .pond = 60}}
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (@p0, 109000, @p1, @p2)", f.id, "Factor J09 " & f.id, f.unica)
            Bd.Ejecutar("INSERT INTO factorRiesgoSector (idFactorRiesgo, idSector, idEmpresa, annoFiscal, ponderacion) VALUES (@p0, 3, 109000, @p1, @p2)", f.id, anno, f.pond)
        Next
        For Each r In {New With {.id = 109011, .f = 109001, .peso = 30}, New With {.id = 109012, .f = 109001, .peso = 50}, New With {.id = 109021, .f = 109002, .peso = 100}}
            Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (@p0, @p1, @p2, @p3)", r.id, r.f, "Respuesta " & r.id, r.peso)
        Next
        ' the list holds every factor of the sector and year; these are the entity's own
        Dim mios = Function() Servicio.ConsultarFactoresRiesgoPorEntidadAuditada(109001, 3, anno, 109000).TblFactorRiesgoEntidadAuditada.Rows.Cast(Of DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow)().Where(Function(f) f.idFactorRiesgo \ 1000 = 109).ToList()
        Assert.All(mios(), Sub(f) Assert.False(f.respondido))

        Responder(anno, 109001, 109011, 109012)
        Responder(anno, 109002, 109021)
        Dim peso = Function(factor As Integer) CDec(Bd.Valor("SELECT pesoObtenidoFactor FROM FactorRiesgoEntidadAuditada WHERE idFactorRiesgo = @p0 AND idEmpresaAuditada = 109001", factor))
        Assert.Equal(32D, peso(109001))   ' 40 * (30 + 50) / 100
        Assert.Equal(60D, peso(109002))
        Assert.Equal(2, mios().Count)
        Assert.All(mios(), Sub(f) Assert.True(f.respondido))

        ' answered again with one answer less: the score drops and the unticked answer goes
        Responder(anno, 109001, 109012)
        Assert.Equal(20D, peso(109001))
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditada = 109001")))
        Dim guia = Servicio.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(109001, 109001, anno, 109000).TblRespuestaFactor
        Assert.Equal({109012}, guia.Rows.Cast(Of DsRespuestaFactor.TblRespuestaFactorRow)().Where(Function(r) Not r.IsseleccionNull AndAlso r.seleccion).Select(Function(r) r.idRespuestaFactor).ToArray())
    End Sub

    ' ListarEmpresasAuditadas opens each entity's questionnaire; the entity answers its two factors there
    ' (several answers to one, one to the other). Saving a factor with no answer ticked leaves it unanswered.
    <Fact>
    Public Sub LasEntidadesRespondenSusFactoresDesdeLaListaYUnFactorSinRespuestaQuedaPendiente()
        Dim anno = PaginasJ09J16.PlanExterno(109)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010201", "ListarEmpresasAuditadas").SinFalla()
        Assert.Equal({"Banco J09", "Cooperativa J09"}, PaginasJ17J24.Columna(b, "gvEmpresas", 0).OrderBy(Function(n) n))

        For Each entidad In {New With {.fila = "Banco J09", .varias = {"109611", "109612"}, .unica = "109621"},
                             New With {.fila = "Cooperativa J09", .varias = {"109611"}, .unica = "109622"}}
            b.Abrir(PaginasJ09J16.Ruta(anno, "ListarEmpresasAuditadas", "0402010201", 2))
            b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvEmpresas", 0).IndexOf(entidad.fila)).SinFalla()
            Assert.Contains("ResponderCuestionarioFactores.aspx", b.Url.ToString())
            If entidad.fila = "Banco J09" Then
                ' the mistake: the factor of several answers saved with none ticked
                b.Pulsar("lnkResponder", "", 0).SinFalla()
                b.Enviar(boton:="btnVolverDos").SinFalla()
                Assert.Contains("btnVolverDos", b.Html)
            End If
            b.Abrir(b.Url.PathAndQuery)
            b.Pulsar("lnkResponder", "", 0).SinFalla()
            PaginasJ09J16.Marcar(b, "chkRespuesta", entidad.varias)
            b.Enviar(boton:="btnVolverDos").SinFalla()
            b.Pulsar("lnkResponder", "", 1).SinFalla()
            PaginasJ09J16.Marcar(b, "rbtRespuesta", entidad.unica)
            b.Enviar(boton:="btnVolverDos").SinFalla()
            Assert.DoesNotContain("btnVolverDos", b.Html)
            Assert.Equal({"109601", "109602"}, PaginasJ17J24.Columna(b, "gvListaFactores", 0))
        Next
        ' 40 x (30 + 50) / 100 and 60 x 100 / 100; 40 x 30 / 100 and 60 x 20 / 100
        Dim peso = Function(entidad As Integer, factor As Integer) CDec(Bd.Valor("SELECT pesoObtenidoFactor FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditada = @p0 AND idFactorRiesgo = @p1 AND annoFiscal = @p2", entidad, factor, anno))
        Assert.Equal({32D, 60D, 12D, 12D}, {peso(109501, 109601), peso(109501, 109602), peso(109502, 109601), peso(109502, 109602)})
        b.Abrir(PaginasJ09J16.Ruta(anno, "ListarEmpresasAuditadas", "0402010201", 2)).SinFalla()
        Assert.Equal(2, PaginasJ17J24.Columna(b, "gvEmpresas", 2).Where(Function(r) r = PaginasJ09J16.Si).Count())
    End Sub

    ' An answer to a factor that the auditing company has not weighted for the entity's sector cannot be
    ' scored: the save fails instead of passing for done.
    <Fact>
    Public Sub UnFactorSinPonderacionDelSectorNoSeGuardaComoRespondido()
        Dim anno = PlanAnualPruebas.AnnoActual()
        J14J31.Borrar("DELETE FROM RespuestaFactorRiesgoEntidadAud WHERE idEmpresa = 109700", "DELETE FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditora = 109700",
                      "DELETE FROM RespuestaFactor WHERE idRespuestaFactor = 109731", "DELETE FROM FactorRiesgo WHERE idFactorRiesgo = 109703", "DELETE FROM Empresa WHERE idEmpresa IN (109700, 109701)")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan) VALUES (109700, 'Auditora J09 B', 3, NULL, false), (109701, 'Vigilada J09 B', 3, 109700, true)")
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (109703, 109700, 'Factor J09 sin peso', true)")
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (109731, 109703, 'Alta', 100)")
        Dim ds = J14J31.ConFila(New DsFactorRiesgoEntidadAuditada, "idEmpresaAuditada", 109701, "idFactorRiesgo", 109703, "idRespuestaFactor", 109731,
                                "idEmpresaAuditora", 109700, "idFactorRiesgoEntidad", 0, "ponderacionFactor", 0)
        Assert.ThrowsAny(Of Exception)(Sub() Servicio.GuardarRespuestaCuestionarioFactor(ds, anno, 109700))
    End Sub

End Class

' J10 Priorización externa: resultados, nivel de seguridad, exposición al riesgo, matriz del plan
<Collection("Sitio")>
Public Class J10_PriorizacionExterna
    Inherits PruebaDePlan

    ' Entities of sector 1 that answered every factor are ranked by security level, then by exposure in the
    ' plan matrix; the one that left a factor unanswered is not ranked. The matrix's report of a category
    ' lists the sector's entities with their weighting, and not the answered entity of sector 4.
    <Fact>
    Public Sub LasEntidadesRespondidasSePriorizanPorNivelYExposicionYElReporteDeCategoriaSeQuedaEnElSector()
        Dim anno = PaginasJ09J16.PlanExterno(110)
        ' the answers as the questionnaire stores them (J09): entity, factor, weight obtained, answers ticked
        Dim respondida = Sub(entidad As Integer, factor As Integer, peso As Decimal, respuestas As Integer())
                             Dim id = CInt(Bd.Valor("INSERT INTO FactorRiesgoEntidadAuditada (idFactorRiesgo, idEmpresaAuditada, idEmpresaAuditora, annoFiscal, pesoObtenidoFactor) VALUES (@p0, @p1, 1, @p2, @p3); SELECT SCOPE_IDENTITY()", factor, entidad, anno, peso))
                             For Each r In respuestas
                                 Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoEntidadAud (idFactorRiesgoEntidad, idRespuestaFactor, annoFiscal, idEmpresa) VALUES (@p0, @p1, @p2, 1)", id, r, anno)
                             Next
                         End Sub
        respondida(110501, 110601, 32, {110611, 110612})
        respondida(110501, 110602, 60, {110621})
        respondida(110502, 110601, 12, {110611})
        respondida(110502, 110602, 12, {110622})
        respondida(110503, 110601, 25, {110612})
        respondida(110503, 110602, 50, {110621})
        respondida(110504, 110601, 40, {110611, 110612})
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010202", "VerPriorizacionEntidadSegunNivelSeguridad").SinFalla()
        Dim filas = b.Filas("gvEmpresas").Skip(1).ToList()
        Assert.Equal({"1", "2"}, filas.Select(Function(f) f(0)))
        Assert.Equal({"Banco J10", "Cooperativa J10"}, filas.Select(Function(f) f(1)))
        Assert.Equal({"92", "24"}, filas.Select(Function(f) f(4)))
        Assert.Equal({"Alto", "Bajo"}, filas.Select(Function(f) f(5)))

        b.Pulsar("lnkVer", "", 0).SinFalla()
        Assert.Contains("IdEmpresaAuditada=110501", b.Url.ToString())
        Dim pie = b.Filas("gvFactores").Last()
        Assert.Equal({"100", "92"}, {pie(2), pie(5)})

        ' the plan matrix: 32 x (50 % + 50 %) + 60 x (25 % + 75 %) = 92 of the sector's 116
        b.Abrir(PaginasJ09J16.Ruta(anno, "VerPriorizacionExterna", "0402010203", 2)).SinFalla()
        Dim matriz = b.Filas("gvMatriz")
        Assert.Equal({"Banco J10", "31,00", "61,00", "92,00", "79,31", "1"}, matriz(1).Skip(1))
        Assert.Equal({"Cooperativa J10", "9,00", "15,00", "24,00", "20,69", "2"}, matriz(2).Skip(1))
        ' Financiera left a factor unanswered: in the matrix with no exposure, last
        Assert.Equal({"Financiera J10", "0", "0", "0", "0", "3"}, matriz(3).Skip(1))
        ' the matrix by category (MatrizPlanAnual): 702 = 61 + 15 = 76 and 701 = 31 + 9 = 40 of the 116
        b.Enviar(V("drpReportes", "3"), "btnReporte").SinFalla()
        Assert.Contains("MatrizPlanAnualporSectorCategoria.aspx", b.Url.ToString())
        Assert.Equal({"Categoría 702", "Categoría 701"}, PaginasJ09J16.Reporte(b.Html, "descripcionCategoria"))
        Assert.Equal({"76,00", "40,00"}, PaginasJ09J16.Reporte(b.Html, "total"))
        Assert.Equal({"1", "2"}, PaginasJ09J16.Reporte(b.Html, "ranking"))
        b.Abrir(PaginasJ09J16.Ruta(anno, "VerPriorizacionExterna", "0402010203", 2)).SinFalla()
        b.Pulsar("MenuPestanas", "4").SinFalla()
        b.Enviar(boton:="btnReportePerfilCategoria").SinFalla()
        Assert.Contains("ReporteResultadosExpoARiesgosCategoriaPerfildosExternas.aspx", b.Url.ToString())
        ' category 110701: 32 x 50 % + 60 x 25 % = 31 and 12 x 50 % + 12 x 25 % = 9 of 40
        Dim reporte = EtapasFinales.Filas(b.Html)
        Assert.Equal({"Banco J10", "Cooperativa J10"}, reporte.Select(Function(f) f("nombreEmpresa")))
        Assert.Equal({"31,00", "9,00"}, reporte.Select(Function(f) f("total")))
        Assert.Equal({"77,5", "22,5"}, reporte.Select(Function(f) f("ponderacion")))
        ' its menu is the external plan's: the plan's detail, still pending, is no link
        Assert.DoesNotMatch("<a class=""level\d+"" href=""[^""]*[?;]id=0402010302""", b.Html)
    End Sub

    ' An entity chosen in sector 2, which has no factors in the year, is ranked in no sector; the page opens
    ' and its sector shows no prioritised entity.
    <Fact>
    Public Sub UnaEntidadDeUnSectorSinFactoresNoDetieneLaPriorizacion()
        Dim anno = PaginasJ09J16.PlanExterno(110)
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan, idMetodo, idTipoEmpresa) VALUES (110505, 'Aseguradora J10', 2, 1, true, 1, 3)")
        Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnual (idEmpresa, idEmpresaSel, annoFiscal, idSector) VALUES (1, 110505, @p0, 2)", anno)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010202", "VerPriorizacionEntidadSegunNivelSeguridad").SinFalla()
        b.Enviar(V("drpSectores", "2"), objetivo:="drpSectores").SinFalla()
        Assert.Contains("lblNoEmpresa", b.Html)
    End Sub

    ' Before any risk category is marked applicable for the year, the plan matrix page opens, with no matrix.
    <Fact>
    Public Sub LaMatrizDeUnPlanSinCategoriasSeAbre()
        Dim anno = PaginasJ09J16.PlanExterno(110)
        Bd.Ejecutar("DELETE FROM ModeloCategoria WHERE annoFiscal = @p0 AND idEmpresa = 1", anno)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010203", "VerPriorizacionExterna").SinFalla()
        Assert.Empty(b.Filas("gvMatriz"))
    End Sub

End Class

' J11 Plan externo: seleccionar entidades, detallar el plan, programar y generar el plan
<Collection("Sitio")>
Public Class J11_PlanExterno
    Inherits PruebaDePlan

    ' Both entities of the plan are chosen for the programme; each gets a job, whose end date and cost the
    ' detail page works out (160 h / 8 h a day / 2 auditors = 2 weeks: 14 days + 1 holiday; 160 h x 50). A job
    ' estimated at fewer hours than a working day is refused. The programme report lists both jobs and their cost.
    <Fact>
    Public Sub LasEntidadesElegidasRecibenUnTrabajoConSuFechaFinYCostoYElProgramaLosLista()
        Dim anno = PaginasJ09J16.PlanExterno(111)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010301", "SeleccionEmpresasPorAuditar").SinFalla()
        Assert.Equal({"Cooperativa J11", "Banco J11"}, PaginasJ17J24.Columna(b, "gvEmpresas", 1))
        b.Enviar(V("gvEmpresas$ctl02$ChkSeleccionaEmpresa", "on", "gvEmpresas$ctl03$ChkSeleccionaEmpresa", "on"), "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM EmpresasSeleccionadasPlanAnualprograma WHERE idEmpresa = 1 AND annoFiscal = @p0", anno)))
        ' the report of the chosen entities, at the address its button opens (the button is enabled once a choice
        ' is saved; reopening the page with these ids overflows DsEmpresa's Int16 idEmpresaSel, see requests-datos)
        b.Abrir("/Reportes/audPlaneacionAuditoria/EmpresasporAuditarSeleccionadas.aspx?idEmpresa=1&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1").SinFalla()
        Assert.Equal({"Banco J11", "Cooperativa J11"}, PaginasJ09J16.Reporte(b.Html, "nombreEmpresa").OrderBy(Function(n) n))

        For Each trabajo In {New With {.entidad = "Banco J11", .nombre = "Auditoría de cartera J11"}, New With {.entidad = "Cooperativa J11", .nombre = "Auditoría de captaciones J11"}}
            b.Abrir(PaginasJ09J16.Ruta(anno, "ProgramacionListarEmpresasAuditadas", "0402010302", 2)).SinFalla()
            b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvEmpresas", 0).IndexOf(trabajo.entidad)).SinFalla()
            b.Enviar(boton:="btnAgregar").SinFalla()
            Assert.Contains("DetallarPlanExteno.aspx", b.Url.ToString())
            If trabajo.entidad = "Banco J11" Then
                b.Enviar(PaginasJ09J16.TrabajoExterno(anno, trabajo.nombre, "6"), "btnCalcularSemReq").SinFalla()
                Assert.Contains("lblHoraslabmayordurest", b.Html)
                Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAudCandidato WHERE annofiscal = @p0 AND idEmpresaAuditora = 1", anno)))
            End If
            b.Enviar(PaginasJ09J16.TrabajoExterno(anno, trabajo.nombre, "160"), "btnCalcularSemReq").SinFalla()
            Assert.Contains("texto=Editar", b.Url.ToString())
            Assert.Equal({trabajo.nombre, "02/03/" & anno, "17/03/" & anno, "10", "2", "15", "8000"}, b.Filas("gvTiemposEstimados")(1))
        Next

        b.Abrir(PaginasJ09J16.Ruta(anno, "ProgramacionListarEmpresasAuditadas", "0402010302", 2)).SinFalla()
        Assert.All(PaginasJ17J24.Columna(b, "gvEmpresas", 2), Sub(p) Assert.Equal(PaginasJ09J16.Si, p))
        b.Abrir(PaginasJ09J16.Ruta(anno, "ProgramacionTrabajosAuditoriaporEmpresa", "0402010303", 2)).SinFalla()
        Dim programa = EtapasFinales.Filas(b.Html).OrderBy(Function(f) f("nombreEmpresa")).ToList()
        Assert.Equal({"Banco J11", "Cooperativa J11"}, programa.Select(Function(f) f("nombreEmpresa")))
        Assert.Equal({"8000", "8000"}, programa.Select(Function(f) f("costosestimados")))
    End Sub

    ' Another expense of a job, edited to a new quantity, stays one row whose total is that quantity by the
    ' unit price (as the detail page saves it: a new DataSet with the expense id).
    <Fact>
    Public Sub ElOtroGastoEditadoGuardaElTotalDeSuNuevaCantidad()
        Bd.Ejecutar("DELETE FROM OtrosGastosExternas WHERE idTrabajoAudCandidato = 111900")
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim gasto = Function(concepto As Integer, cantidad As Integer) J14J31.ConFila(New DsOtrosGastos, "idConcepto", concepto, "idTrabajoAuditoria", 111900,
                                                                                      "NombreConcepto", "Viaticos", "descripcionConcepto", "Viaticos", "costoUnitario", 150.5D, "cantidad", cantidad)
        servicio.GuardarOtrosGastosPorTrabajoCandAuditoria(gasto(0, 2))
        Dim id = CInt(Bd.Valor("SELECT idConcepto FROM OtrosGastosExternas WHERE idTrabajoAudCandidato = 111900"))
        servicio.GuardarOtrosGastosPorTrabajoCandAuditoria(gasto(id, 3))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM OtrosGastosExternas WHERE idTrabajoAudCandidato = 111900")))
        Assert.Equal(451.5D, CDec(Bd.Valor("SELECT costoTotal FROM OtrosGastosExternas WHERE idTrabajoAudCandidato = 111900")))
    End Sub

    ' A job's other expenses: the second one opened for editing and saved changes it, the first stays as it was.
    <Fact>
    Public Sub ElGastoAbiertoParaEditarEsElQueSeGuarda()
        Bd.Ejecutar("DELETE FROM OtrosGastosExternas WHERE idTrabajoAudCandidato IN (SELECT idTrabajoAudCandidato FROM TrabajoAudCandidato WHERE annofiscal = 1911)")
        Dim anno = PaginasJ09J16.PlanExterno(111)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010301", "SeleccionEmpresasPorAuditar").SinFalla()
        Dim banco = PaginasJ17J24.Columna(b, "gvEmpresas", 1).IndexOf("Banco J11")
        b.Enviar(V("gvEmpresas$ctl" & (banco + 2).ToString("00") & "$ChkSeleccionaEmpresa", "on"), "btnGuardar").SinFalla()
        b.Abrir(PaginasJ09J16.Ruta(anno, "ProgramacionListarEmpresasAuditadas", "0402010302", 2)).SinFalla()
        b.Pulsar("lnkVer").SinFalla()
        b.Enviar(boton:="btnAgregar").SinFalla()
        b.Enviar(PaginasJ09J16.TrabajoExterno(anno, "Auditoría de gastos J11", "160"), "btnCalcularSemReq").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        For Each gasto In {({"Viáticos", "100"}), ({"Transporte", "200"})}
            b.Enviar(V("txtDescripcionConsumo", gasto(0), "txtPrecio", gasto(1), "txtCantidad", "1"), "btnGuardarOtros").SinFalla()
        Next
        b.Pulsar("lnkEditar", "", 1).SinFalla()
        Assert.Equal("Transporte", b.Campos()("ctl00$ContenidoPrincipal$txtDescripcionConsumo"))
        b.Enviar(V("txtPrecio", "250"), "btnGuardarOtros").SinFalla()
        Dim precio = Function(concepto As String) CDec(Bd.Valor("SELECT g.costoUnitario FROM OtrosGastosExternas g JOIN TrabajoAudCandidato t ON t.idTrabajoAudCandidato = g.idTrabajoAudCandidato WHERE t.annofiscal = @p0 AND g.DescripcionConcepto = @p1", anno, concepto))
        Assert.Equal({100D, 250D}, {precio("Viáticos"), precio("Transporte")})
    End Sub

End Class

' J12 Plan externo: seguimiento de las auditorías planeadas
<Collection("Sitio")>
Public Class J12_SeguimientoExterno
    Inherits PruebaDePlan

    ' A new year's plan whose data is all in place (answered, chosen, programmed) is walked from the start page
    ' through the planning menu: each step's page opens the next step's link. Each entity's planned job gets a
    ' follow-up (40 % and 100 %); a lower percentage than the last one is refused. The finished job can no
    ' longer be followed up, and the state report, linked once every entity is followed up, shows both states.
    <Fact>
    Public Sub CadaTrabajoRecibeSuSeguimientoSinRetrocederYElReporteMuestraSuEstado()
        Dim anno = PaginasJ09J16.PlanExterno(112, 12000)
        For Each e In {12501, 12502}
            Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnualprograma (idEmpresa, idEmpresaSel, annoFiscal, idSector, terminado) VALUES (1, @p0, @p1, 1, false)", e, anno)
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidato (idTrabajoAudCandidato, idEmpresaAuditada, idEmpresaAuditora, annofiscal, nombreTrabajo, fechaInicio, fechaFin) VALUES (@p0, @p1, 1, @p2, @p3, @p4, @p5)",
                        e + 300, e, anno, "Trabajo " & e, New Date(anno, 3, 2), New Date(anno, 3, 17))
            For Each r In {({112601, 112611}), ({112602, 112621})}
                Dim id = CInt(Bd.Valor("INSERT INTO FactorRiesgoEntidadAuditada (idFactorRiesgo, idEmpresaAuditada, idEmpresaAuditora, annoFiscal, pesoObtenidoFactor) VALUES (@p0, @p1, 1, @p2, 10); SELECT SCOPE_IDENTITY()", r(0), e, anno))
                Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoEntidadAud (idFactorRiesgoEntidad, idRespuestaFactor, annoFiscal, idEmpresa) VALUES (@p0, @p1, @p2, 1)", id, r(1), anno)
            Next
        Next
        Dim b = PaginasJ09J16.PorMenu(New Navegador().Entrar(), "0402")
        b.Enviar(V("drpAnnoFiscal", CStr(anno)), objetivo:="drpAnnoFiscal").SinFalla()
        For Each paso In {"040201", "0402010101", "0402010102", "0402010103", "0402010104", "0402010201", "0402010202", "0402010203", "0402010301", "0402010302", "0402010303", "0402010304", "0402010401"}
            PaginasJ09J16.PorMenu(b, paso)
            If paso = "0402010101" Then b.Enviar(boton:="btnGuardar").SinFalla()   ' the entities stay chosen
        Next
        For Each s In {New With {.entidad = "Banco J12", .avance = "40"}, New With {.entidad = "Cooperativa J12", .avance = "100"}, New With {.entidad = "Banco J12", .avance = "30"}}
            PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010401", "ProgramacionListarEmpresasSupervisar").SinFalla()
            b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvEmpresas", 0).IndexOf(s.entidad)).SinFalla()
            b.Pulsar("lnkAgregar").SinFalla()
            Assert.Contains("SeguimientoAuditoriasExternas.aspx", b.Url.ToString())
            b.Enviar(V("txtPorcentajeAvance", s.avance, "txtDescripcionAvance", "Avance " & s.avance, "txtComentarios", ""), "btnGuardar").SinFalla()
        Next
        ' the last one: 30 % after 40 %
        Assert.Contains("lblMayorPorcentaje", b.Html)
        Assert.Equal("40", b.Campos()("ctl00$ContenidoPrincipal$txtPorcentajeAvanceAnterior"))
        Assert.Equal({40, 100}, {12501, 12502}.Select(Function(e) CInt(Bd.Valor("SELECT MAX(porcentajeAvance) FROM seguimientoEmpresas WHERE idEmpresa = @p0 AND annoFiscal = @p1", e, anno))))
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM seguimientoEmpresas WHERE idEmpresaAuditora = 1 AND annoFiscal = @p0", anno)))

        PaginasJ09J16.AbrirPlan(b, anno, "040201", "0402010401", "ProgramacionListarEmpresasSupervisar").SinFalla()
        b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvEmpresas", 0).IndexOf("Cooperativa J12")).SinFalla()
        Assert.DoesNotContain("lnkAgregar", b.Html)
        b.Pulsar("lnkVer").SinFalla()
        Assert.Equal({"100"}, PaginasJ17J24.Columna(b, "gvSeguimientos", 1))
        PaginasJ09J16.PorMenu(b, "0402010402")
        Assert.Equal({"E", "T"}, PaginasJ09J16.Reporte(b.Html, "estado").OrderBy(Function(x) x))
        PaginasJ09J16.PorMenu(b, "0402010403")
    End Sub

End Class

' J13 Plan interno: trabajos de auditoría auditables
<Collection("Sitio")>
Public Class J13_TrabajosAuditoria
    Inherits PruebaDePlan

    ' Two jobs of an audit type are entered from the list (a job without its process is not saved), chosen
    ' for prioritizing, opened again for editing, and listed by the report.
    <Fact>
    Public Sub LosTrabajosDelTipoSeIngresanSeEligenYSalenEnElReporte()
        Dim anno = PaginasJ09J16.PlanInterno(113)
        Bd.Ejecutar("INSERT INTO ProcesoEmpresa (idProcesoEmpresa, descripcionProceso, idEmpresa) VALUES (113501, 'J13 Tesorería', 1), (113502, 'J13 Talento humano', 1)")
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020101", "IngresarTrabajosAuditoria").SinFalla()
        b.Enviar(V("drpTipoAuditoria", "113500"), objetivo:="drpTipoAuditoria").SinFalla()
        b.Enviar(boton:="btnMantenimiento").SinFalla()
        Assert.Contains("EditarTrabajosInternos.aspx", b.Url.ToString())
        b.Enviar(V("txtTrabajoAuditoria", "J13 Arqueo de caja", "txtDetalleTrabajoAuditoria", "Caja y bancos", "drpTipoProceso", ""), "btnAceptar").SinFalla()
        Assert.DoesNotContain("btnAdicionarOtro", b.Html)
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAuditoria WHERE idTipoAuditoria = 113500")))
        b.Enviar(V("txtTrabajoAuditoria", "J13 Arqueo de caja", "txtDetalleTrabajoAuditoria", "Caja y bancos", "drpTipoProceso", "113501"), "btnAceptar").SinFalla()
        b.Enviar(boton:="btnAdicionarOtro").SinFalla()
        b.Enviar(V("txtTrabajoAuditoria", "J13 Nómina", "txtDetalleTrabajoAuditoria", "Pagos de nómina", "drpTipoProceso", "113502"), "btnAceptar").SinFalla()

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020101", "IngresarTrabajosAuditoria").SinFalla()
        b.Enviar(V("drpTipoAuditoria", "113500"), objetivo:="drpTipoAuditoria").SinFalla()
        Assert.Equal({"J13 Arqueo de caja", "J13 Nómina"}, PaginasJ17J24.Columna(b, "gvListaTrabajosAuditoria", 2).OrderBy(Function(n) n))
        b.Enviar(V("gvListaTrabajosAuditoria$ctl02$chkSeleccion", "on", "gvListaTrabajosAuditoria$ctl03$chkSeleccion", "on"), "btnGuardar").SinFalla()
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAuditoriaSeleccionadoparaPriorizar WHERE idEmpresa = 1 AND annoFiscal = @p0", anno)))
        Dim nomina = PaginasJ17J24.Columna(b, "gvListaTrabajosAuditoria", 2).IndexOf("J13 Nómina")
        b.Pulsar("lnkModificar", "", nomina).SinFalla()
        Assert.Equal("J13 Nómina", b.Campos()("ctl00$ContenidoPrincipal$txtTrabajoAuditoria"))
        Assert.Equal("113502", b.Campos()("ctl00$ContenidoPrincipal$drpTipoProceso"))

        b.Abrir("/Reportes/audPlaneacionAuditoria/TrabajoAuditoria.aspx?IdEmpresa=1&IdTipoAuditoria=113500&PeriodoFiscal=" & anno & "&idUsuario=1").SinFalla()
        Assert.Equal({"J13 Arqueo de caja", "J13 Nómina"}, EtapasFinales.Filas(b.Html).Select(Function(f) f("NombreTrabajoAuditoria")).OrderBy(Function(n) n))
    End Sub

End Class

' J14 Priorización interna: cuestionarios de nivel de seguridad, resultados de exposición, matriz del plan
<Collection("Sitio")>
Public Class J14_PriorizacionInterna
    Inherits PruebaDePlan

    ' ResponderCuestionarioFactoresInterna: the rows the page builds for one factor and its chosen answers
    Private Shared Function Respuestas(ByVal idFactor As Integer, ByVal ponderacion As Integer, ByVal ParamArray idsRespuesta() As Integer) As DsFactorRiesgoProcesoAuditado
        Dim ds As New DsFactorRiesgoProcesoAuditado
        For Each id In idsRespuesta
            Dim fila = ds.TblFactorRiesgoProceso.NewTblFactorRiesgoProcesoRow()
            fila.idProceso = 114000 : fila.idTipoAuditoria = 114000 : fila.idFactorRiesgo = idFactor : fila.idFactorRiesgoProceso = idFactor
            fila.ponderacionFactor = ponderacion : fila.idRespuestaFactor = id
            ds.TblFactorRiesgoProceso.AddTblFactorRiesgoProcesoRow(fila)
        Next
        Return ds
    End Function

    <Fact>
    Public Sub ElCuestionarioDelTrabajoGuardaLasRespuestasElegidasYQuitaLasQueYaNoLoSon()
        J14J31.Borrar("DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 114000",
               "DELETE FROM RespuestaFactor WHERE idFactorRiesgo BETWEEN 114000 AND 114999",
               "DELETE FROM FactorRiesgoTipoAuditoria WHERE idTipoAuditoria = 114000",
               "DELETE FROM FactorRiesgo WHERE idFactorRiesgo BETWEEN 114000 AND 114999")
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, ponderacionFactor, unicaRespuesta) VALUES (114001, 1, 'J14 Controles de acceso', 60, false), (114002, 1, 'J14 Rotacion de personal', 40, true)")
        Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (2114, 1, 114001, 114000, 60), (2114, 1, 114002, 114000, 40)")
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (114011, 114001, 'Claves', 30), (114012, 114001, 'Biometria', 50), (114013, 114001, 'Ninguno', 0), (114021, 114002, 'Alta', 100)")
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        servicio.GuardarRespuestaCuestionarioFactorInternas(Respuestas(114001, 60, 114011, 114012), 114000, 2114, 1)
        Dim factores = servicio.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(114000, 114000, 1, 2114).TblFactorRiesgoProceso.Rows.Cast(Of DataRow)().ToDictionary(Function(f) CInt(f("idFactorRiesgo")), Function(f) CBool(f("respondido")))
        Assert.True(factores(114001))
        Assert.False(factores(114002))
        Dim elegidas = Function() servicio.ConsultarRespuestaFactorRiesgoAndProceso(114001, 114000, 1, 2114, 114000).TblRespuestaFactor.Rows.Cast(Of DataRow)().Where(Function(r) Not IsDBNull(r("seleccion")) AndAlso CBool(r("seleccion"))).Select(Function(r) CInt(r("idRespuestaFactor"))).OrderBy(Function(i) i).ToArray()
        Assert.Equal({114011, 114012}, elegidas())
        Assert.Equal(80, CInt(Bd.Valor("SELECT SUM(pesoRespuestas) FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 114000")))

        ' answered again with one option: the other one is taken out
        servicio.GuardarRespuestaCuestionarioFactorInternas(Respuestas(114001, 60, 114012), 114000, 2114, 1)
        Assert.Equal({114012}, elegidas())
        ' another job of the same year and company is not answered
        Assert.False(servicio.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(114999, 114000, 1, 2114).TblFactorRiesgoProceso.Rows.Cast(Of DataRow)().Any(Function(f) CBool(f("respondido"))))
    End Sub

    ' Before any job is chosen for prioritizing, the list of the questionnaires opens with no audit type to choose.
    <Fact>
    Public Sub LosCuestionariosDeUnPlanSinTrabajosElegidosSeAbren()
        Dim anno = PaginasJ09J16.PlanInterno(114)
        Dim b = PaginasJ09J16.AbrirPlan(New Navegador().Entrar(), anno, "040202", "0402020201", "ListarTrabajosAuditoriaEstimaSeguridad").SinFalla()
        Assert.Empty(b.Opciones("drpTipoAuditoria"))
    End Sub

    ' The two chosen jobs answer their questionnaires (a factor saved with no answer stays unanswered); the
    ' results page gives a job's weights by factor, and the plan matrix ranks the jobs: Tesorería 60 % of
    ' (30 + 50) + 40 % of 100 = 88, Nómina 60 % of 30 + 40 % of 0 = 18, of 106.
    <Fact>
    Public Sub LosTrabajosRespondenSusCuestionariosYLaMatrizLosOrdenaPorExposicion()
        Dim anno = PaginasJ09J16.PlanInterno(114)
        PaginasJ09J16.Cuestionario(114, anno)
        Dim b = New Navegador().Entrar()
        For Each t In {New With {.nombre = "Tesorería J14", .varias = {"114611", "114612"}, .unica = "114621"}, New With {.nombre = "Nómina J14", .varias = {"114611"}, .unica = "114622"}}
            PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020201", "ListarTrabajosAuditoriaEstimaSeguridad").SinFalla()
            b.Pulsar("lnkRespuestas", "", PaginasJ17J24.Columna(b, "gvListaTrabajosAudInterna", 1).IndexOf(t.nombre)).SinFalla()
            Assert.Contains("ResponderCuestionarioFactoresInterna.aspx", b.Url.ToString())
            If t.nombre = "Tesorería J14" Then
                b.Pulsar("lnkResponder", "", 0).SinFalla()
                b.Enviar(boton:="btnVolverDos").SinFalla()
                Assert.Contains("btnVolverDos", b.Html)
                b.Abrir(b.Url.PathAndQuery)
            End If
            b.Pulsar("lnkResponder", "", 0).SinFalla()
            PaginasJ09J16.Marcar(b, "chkRespuesta", t.varias)
            b.Enviar(boton:="btnVolverDos").SinFalla()
            b.Pulsar("lnkResponder", "", 1).SinFalla()
            PaginasJ09J16.Marcar(b, "rbtRespuesta", t.unica)
            b.Enviar(boton:="btnVolverDos").SinFalla()
            Assert.All(PaginasJ17J24.Columna(b, "gvListaFactores", 3), Sub(r) Assert.Equal(PaginasJ09J16.Si, r))
        Next

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020202", "ListaTrabajosAuditoriaResultadosEstimaSeguridad").SinFalla()
        b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvListaTrabajosAudInterna", 1).IndexOf("Tesorería J14")).SinFalla()
        Dim pesos = b.Filas("gvListaFactoresProceso").Skip(1).Where(Function(f) f(0) <> "").ToDictionary(Function(f) f(0), Function(f) f(5))
        Assert.Equal("48,00", pesos("114601"))
        Assert.Equal("40,00", pesos("114602"))
        Assert.Equal("88", b.Filas("gvListaFactoresProceso").Last()(5).Replace(",00", ""))

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020203", "VerPriorizacionInterna").SinFalla()
        b.Pulsar("MenuPestanas", "1").SinFalla()
        Assert.Equal({New List(Of String) From {"1", "Tesorería J14", "88,00", "83"}, New List(Of String) From {"2", "Nómina J14", "18,00", "17"}}, b.Filas("gvListaTrabajos").Skip(1))
        b.Abrir(PaginasJ09J16.Ruta(anno, "VerPriorizacionInterna", "0402020203", 1))
        b.Enviar(V("drpReportes", "2"), "btnReporte").SinFalla()
        Assert.Equal({"Tesorería J14", "Nómina J14"}, PaginasJ09J16.Reporte(b.Html, "nombreTrabajoAuditoria"))
    End Sub

    ' A year with no job chosen for prioritizing has no audit type: the results page opens with its notice.
    <Fact>
    Public Sub LosResultadosDeUnPlanSinTiposDeAuditoriaSeAbrenConSuAviso()
        Dim anno = PaginasJ09J16.PlanInterno(114)
        Dim b = PaginasJ09J16.AbrirPlan(New Navegador().Entrar(), anno, "040202", "0402020202", "ListaTrabajosAuditoriaResultadosEstimaSeguridad").SinFalla()
        Assert.Contains("lblnoRespondeTotalCuestionarios", b.Html)
    End Sub

    ' Before any job answers its questionnaire the plan matrix opens with both jobs, their impacts still empty.
    <Fact>
    Public Sub LaMatrizSeAbreAntesDeQueLosTrabajosRespondan()
        Dim anno = PaginasJ09J16.PlanInterno(114)
        PaginasJ09J16.Cuestionario(114, anno)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020203", "VerPriorizacionInterna").SinFalla()
        Assert.Equal({"Nómina J14", "Tesorería J14"}, b.Filas("gvMatriz").Skip(1).Take(2).Select(Function(f) f(1)).OrderBy(Function(n) n))
    End Sub

End Class

' J15 Plan interno: seleccionar trabajos, detallar el plan, cronograma anual, programar y generar el plan
<Collection("Sitio")>
Public Class J15_PlanInterno
    Inherits PruebaDePlan

    ' The jobs come in order of exposure (Nomina 88, Tesoreria 18) and both are chosen; the annual schedule
    ' opens one's detail, where 80 h at 8 a day from Thursday 4 February with 2 holidays end on the 18th (20th
    ' with the holidays) and fewer hours than a working day are refused; the plan lists the detailed job.
    <Fact>
    Public Sub LosTrabajosElegidosSeDetallanEnElCronogramaConSusFechasYElPlanLosMuestra()
        Dim anno = PaginasJ09J16.PlanInterno(115)
        J14J31.MatrizInterna(115500, anno)
        For Each t In {115501, 115502}
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionadoparaPriorizar (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria) VALUES (@p0, 1, @p1, 115500)", t, anno)
        Next
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020301", "SeleccionTrabajo").SinFalla()
        Assert.Equal({"Nomina 115500", "Tesoreria 115500"}, PaginasJ17J24.Columna(b, "gvListaCategoria", 2))
        Assert.Equal({"88,00", "18,00"}, PaginasJ17J24.Columna(b, "gvListaCategoria", 3))
        b.Enviar(V("gvListaCategoria$ctl02$ChkSeleccionaTrabajo", "on", "gvListaCategoria$ctl03$ChkSeleccionaTrabajo", "on"), "btnGuardar").SinFalla()
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAuditoriaSeleccionado WHERE idEmpresa = 1 AND annoFiscal = @p0", anno)))

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020302", "ListarTrabajosParaCronograma").SinFalla()
        b.Pulsar("lnkResponder", "", PaginasJ17J24.Columna(b, "gvListaTrabajosAuditoriaCronograma", 0).IndexOf("Tesoreria 115500")).SinFalla()
        Assert.Contains("DetallarPlanInterno.aspx", b.Url.ToString())
        Dim detalle = Function(horas As String) V("txtAlcance", "Caja y bancos", "txtFechaInicio", "04/02/" & anno, "txtDurEstimada", horas, "txtCantAuditores", "2", "txtHorasLab", "8", "txtDiasFeriados", "2")
        b.Enviar(detalle("6"), "btnCalcularSemReq").SinFalla()
        Assert.Contains("lblHoraslabmayordurest", b.Html)
        b.Enviar(detalle("80"), "btnCalcularSemReq").SinFalla()
        Assert.Contains("texto=Modificar", b.Url.ToString())
        Assert.Equal({"10", "14"}, {PaginasJ09J16.Etiqueta(b, "lblDiasHabilesSinFeriadosBD"), PaginasJ09J16.Etiqueta(b, "lblDiasCalendarioSinFeriadosBD")})
        Assert.StartsWith("18/02/" & anno, PaginasJ09J16.Etiqueta(b, "lblFechaFinSinFeriadosBD"))
        Assert.StartsWith("20/02/" & anno, PaginasJ09J16.Etiqueta(b, "lblFechaFinConFeriadosBD"))

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020303", "GenerarPlan").SinFalla()
        Assert.Equal({"Tesoreria 115500", "04/02/" & anno, "18/02/" & anno, "2"}, b.Filas("gvTrabajos")(1).Take(4))
    End Sub

    ' Before any job is chosen for the plan, the annual schedule opens with no job in it.
    <Fact>
    Public Sub ElCronogramaDeUnPlanSinTrabajosElegidosSeAbre()
        Dim anno = PaginasJ09J16.PlanInterno(115)
        PaginasJ09J16.AbrirPlan(New Navegador().Entrar(), anno, "040202", "0402020302", "ListarTrabajosParaCronograma").SinFalla()
    End Sub

    ' A chosen job already detailed in the annual schedule stays in the plan when it is unticked, though
    ' the other chosen job has no detail; the page says why.
    <Fact>
    Public Sub UnTrabajoYaDetalladoNoSaleDelPlanAunqueOtroElegidoNoTengaDetalle()
        Dim anno = PaginasJ09J16.PlanInterno(115)
        J14J31.MatrizInterna(115500, anno)
        For Each t In {115501, 115502}
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionadoparaPriorizar (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria) VALUES (@p0, 1, @p1, 115500)", t, anno)
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria, terminado) VALUES (@p0, 1, @p1, 115500, false)", t, anno)
        Next
        Bd.Ejecutar("INSERT INTO TrabajoAudCandidatoInternas (idTrabajoAudCandidato, nombreTrabajo, annoFiscal, idEmpresaAuditora) VALUES (115501, 'Tesoreria 115500', @p0, 1)", anno)
        Dim b = New Navegador().Entrar()
        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020301", "SeleccionTrabajo").SinFalla()
        Dim fila = PaginasJ17J24.Columna(b, "gvListaCategoria", 2).IndexOf("Tesoreria 115500")
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaCategoria$ctl0" & (fila + 2) & "$ChkSeleccionaTrabajo", Nothing}}, "btnGuardar").SinFalla()
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAuditoriaSeleccionado WHERE idEmpresa = 1 AND annoFiscal = @p0", anno)))
        Assert.NotEqual("", PaginasJ09J16.Etiqueta(b, "lblRelacionDetalle"))
    End Sub

    ' A user whose profile in the company becomes a team leader's while the annual schedule is open, with
    ' every job detailed, presses Close plan: the page hides the button for that profile and the plan stays open.
    <Fact>
    Public Sub UnPerfilQueYaNoCierraElPlanNoLoCierraDesdeElCronogramaAbierto()
        Dim anno = PaginasJ09J16.PlanInterno(115)
        J14J31.MatrizInterna(115500, anno)
        For Each t In {115501, 115502}
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria, terminado) VALUES (@p0, 1, @p1, 115500, false)", t, anno)
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidatoInternas (idTrabajoAudCandidato, nombreTrabajo, annoFiscal, idEmpresaAuditora) VALUES (@p0, 'Trabajo ' || @p0, @p1, 1)", t, anno)
        Next
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario = 115901")
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario = 115901")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (115901, 'j15auditor', 'Ana', 'Rojas', true, 1, 16)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (115901, 115901, 1, 16)")
        Dim b = PaginasJ09J16.AbrirPlan(New Navegador().Entrar("j15auditor"), anno, "040202", "0402020302", "ListarTrabajosParaCronograma").SinFalla()
        Assert.Contains("btnCerrarPlan", b.Html)
        Bd.Ejecutar("UPDATE UsuarioEstudio SET idPerfil = 18 WHERE idUsuario = 115901")
        b.Enviar(boton:="btnCerrarPlan").SinFalla()
        Assert.DoesNotContain("btnCerrarPlan", b.Html)
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM TrabajoAuditoriaSeleccionado WHERE idEmpresa = 1 AND annoFiscal = @p0 AND terminado", anno)))
    End Sub

End Class

' J16 Plan interno: seguimiento de las auditorías planeadas
<Collection("Sitio")>
Public Class J16_SeguimientoPlanInterno
    Inherits PruebaDePlan

    ' A new year's internal plan whose data is all in place (answered, chosen, detailed) is walked through the
    ' planning menu: each step's page opens the next step's link. Each chosen job gets a follow-up (40 % and
    ' 100 %); a lower percentage than the last one is refused. The finished job can no longer be followed up
    ' and the counts report gives one job in each state.
    <Fact>
    Public Sub CadaTrabajoRecibeSuSeguimientoSinRetrocederYElReporteCuentaSusEstados()
        Dim anno = PaginasJ09J16.PlanInterno(116)
        PaginasJ09J16.Cuestionario(116, anno)
        For Each t In {116501, 116502}
            Bd.Ejecutar("UPDATE TrabajoAuditoria SET NombreTrabajoAuditoria = @p1 WHERE idTrabajoAuditoria = @p0", t, "Trabajo " & t)
            Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoTrabajoAud (idTrabajoAuditoria, idFactorRiesgoProceso, idRespuestaFactor, idEmpresa, annoFiscal, idTipoAuditoria, pesoRespuestas) VALUES (@p0, 116601, 116611, 1, @p1, 116500, 30), (@p0, 116602, 116621, 1, @p1, 116500, 100)", t, anno)
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria, terminado) VALUES (@p0, 1, @p1, 116500, false)", t, anno)
            ' detailed in the annual schedule (J15), with its one auditor: the list reads its dates
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidatoInternas (idTrabajoAudCandidato, nombreTrabajo, annoFiscal, idEmpresaAuditora, fechaInicio, fechaFin, fechaFinConFeriados, cantidadAuditores) VALUES (@p0, @p1, @p2, 1, @p3, @p4, @p4, 1)",
                        t, "Trabajo " & t, anno, New Date(anno, 2, 4), New Date(anno, 2, 18))
            Bd.Ejecutar("INSERT INTO ResponsableTrabajoAudCandidatoInternas (idTrabajoAudCandidato, annoFiscal, idEmpresa, nombreResponsable, idResponsabilidad, idCargo, NoHoras, vlHora) VALUES (@p0, @p1, 1, 'Ana', 1, 1, 100, 50)", t, anno)
        Next
        Dim b = PaginasJ09J16.PorMenu(New Navegador().Entrar(), "0402")
        b.Enviar(V("drpAnnoFiscal", CStr(anno)), objetivo:="drpAnnoFiscal").SinFalla()
        For Each paso In {"040202", "0402020101", "0402020102", "0402020103", "0402020104", "0402020201", "0402020202", "0402020203", "0402020301", "0402020302", "0402020303", "0402020401", "0402020402"}
            PaginasJ09J16.PorMenu(b, paso)
        Next
        For Each s In {New With {.trabajo = "Trabajo 116501", .avance = "40"}, New With {.trabajo = "Trabajo 116502", .avance = "100"}, New With {.trabajo = "Trabajo 116501", .avance = "30"}}
            PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020401", "ListarTrabajosASupervisar").SinFalla()
            b.Pulsar("lnkAgregar", "", PaginasJ17J24.Columna(b, "gvListaTrabajos", 0).IndexOf(s.trabajo)).SinFalla()
            Assert.Contains("SeguimientoAuditorias.aspx", b.Url.ToString())
            b.Enviar(V("txtPorcentajeAvance", s.avance, "txtDescripcionAvance", "Avance " & s.avance, "txtComentarios", ""), "btnGuardar").SinFalla()
        Next
        Assert.Contains("lblMayorPorcentaje", b.Html)
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM seguimientoTrabajosAuditoria WHERE idEmpresa = 1 AND annoFiscal = @p0", anno)))

        PaginasJ09J16.AbrirPlan(b, anno, "040202", "0402020401", "ListarTrabajosASupervisar").SinFalla()
        Assert.Equal(1, b.PostBacks().Where(Function(p) p.Item1.Contains("lnkAgregar")).Count())
        b.Pulsar("lnkVer", "", PaginasJ17J24.Columna(b, "gvListaTrabajos", 0).IndexOf("Trabajo 116501")).SinFalla()
        Assert.Equal({"40"}, PaginasJ17J24.Columna(b, "gvSeguimientos", 1))
        PaginasJ09J16.PorMenu(b, "0402020403")
        Dim cantidades = EtapasFinales.Filas(b.Html).ToDictionary(Function(f) f("estado"), Function(f) f("cantidadauditorias"))
        Assert.Equal("1", cantidades("E"))
        Assert.Equal("1", cantidades("T"))
    End Sub

End Class

' Each J09-J16 test leaves no fiscal year behind: ListarAnnoFiscales (J04) lists every year, ten a page.
Public MustInherit Class PruebaDePlan
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Bd.Ejecutar("DELETE FROM anofiscal WHERE AnnoFiscal BETWEEN 1909 AND 1916")
    End Sub

End Class

' Helpers of the J09-J16 page tests.
Friend NotInheritable Class PaginasJ09J16
    Private Sub New()
    End Sub

    ' The plan's year of job n (1800 + n: 1909 for J09), fresh: no planning states, no rows of the test's range, an anofiscal row.
    Private Shared Function Anno(ByVal n As Integer, ByVal ParamArray borrar() As String) As Integer
        Dim a = 1800 + n, b = n * 1000
        For Each sentencia In borrar
            Bd.Ejecutar(sentencia.Replace("@anno", CStr(a)).Replace("@desde", CStr(b)).Replace("@hasta", CStr(b + 999)))
        Next
        Bd.Ejecutar("DELETE FROM anofiscal WHERE AnnoFiscal = @p0", a)
        Bd.Ejecutar("INSERT INTO anofiscal (AnnoFiscal, Estado, FechaInicio, FechaFin) VALUES (@p0, 'A', @p1, @p2)", a, New Date(a, 1, 1), New Date(a, 12, 31, 23, 59, 59))
        Return a
    End Function

    ' An external plan of job n: entities Banco and Cooperativa (sector 1) chosen for the year, and for J10 also
    ' Comercial (sector 4) and Financiera (sector 1); factor 601 of several answers (weight 40 in sector 1, 50 in sector 4) and
    ' 602 of one (60, 50), answers 611 (30), 612 (50), 621 (100), 622 (20); categories 701 and 702 with the
    ' factors' weights (sector 1: 601 50/50, 602 25/75; sector 4: 601 80/20, 602 50/50). The entities are numbered
    ' from entidades + 501 (default the job's range); audListarEmpresas holds their ids in DsEmpresa's Int16 columns.
    Friend Shared Function PlanExterno(ByVal n As Integer, Optional ByVal entidades As Integer = 0) As Integer
        Dim ent = If(entidades > 0, entidades, n * 1000)
        Dim a = Anno(n, "DELETE FROM seguimientoEmpresas WHERE annoFiscal = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM TrabajoAudCandidato WHERE annofiscal = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM HistoricoNivelSeguridad WHERE idPlanAnualAuditoria = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM HistoricoExpoARiesgos WHERE idPlanAnualAuditoria = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM HistoricoExpoARiesgosFactor WHERE idPlanAnualAuditoria = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM RespuestaFactorRiesgoEntidadAud WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM FactorRiesgoEntidadAuditada WHERE annoFiscal = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM FactorRiesgoCategoria WHERE annoFiscal = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM ModeloCategoria WHERE idModeloCategoria BETWEEN @desde AND @hasta",
                     "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM factorRiesgoSector WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM RespuestaFactor WHERE idFactorRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM FactorRiesgo WHERE idFactorRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM EmpresasSeleccionadasPlanAnualprograma WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM EmpresasSeleccionadasPlanAnual WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM MenuEstadosPlaneacionAnualExternas WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM Empresa WHERE idEmpresa BETWEEN " & ent & " + 500 AND " & ent & " + 599")
        Dim b = n * 1000
        For Each e In {New With {.id = 501, .nombre = "Banco", .sector = 1}, New With {.id = 502, .nombre = "Cooperativa", .sector = 1},
                       New With {.id = 503, .nombre = "Comercial", .sector = 4}, New With {.id = 504, .nombre = "Financiera", .sector = 1}}
            If n <> 110 AndAlso e.id > 502 Then Continue For
            Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan, idMetodo, idTipoEmpresa) VALUES (@p0, @p1, @p2, 1, true, 1, 3)", ent + e.id, e.nombre & " J" & (n - 100).ToString("00"), e.sector)
            Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnual (idEmpresa, idEmpresaSel, annoFiscal, idSector) VALUES (1, @p0, @p1, @p2)", ent + e.id, a, e.sector)
        Next
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (@p0, 1, 'Controles de acceso', false), (@p1, 1, 'Rotación de personal', true)", b + 601, b + 602)
        Bd.Ejecutar("INSERT INTO factorRiesgoSector (idFactorRiesgo, idSector, idEmpresa, annoFiscal, ponderacion) VALUES (@p0, 1, 1, @p2, 40), (@p1, 1, 1, @p2, 60), (@p0, 4, 1, @p2, 50), (@p1, 4, 1, @p2, 50)", b + 601, b + 602, a)
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (@p1, @p0, 'Claves', 30), (@p2, @p0, 'Biometría', 50), (@p4, @p3, 'Baja', 100), (@p5, @p3, 'Alta', 20)",
                    b + 601, b + 611, b + 612, b + 602, b + 621, b + 622)
        For Each c In {701, 702}
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 1, @p1, @p2)", b + c, b + 700, "Categoría " & c)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p0, @p1, 1, @p2, 2)", b + c, b + 700, a)
        Next
        For Each w In {({601, 701, 1, 50}), ({601, 702, 1, 50}), ({602, 701, 1, 25}), ({602, 702, 1, 75}), ({601, 701, 4, 80}), ({601, 702, 4, 20}), ({602, 701, 4, 50}), ({602, 702, 4, 50})}
            Bd.Ejecutar("INSERT INTO FactorRiesgoCategoria (idFactorRiesgo, idModeloCategoria, idSector, pesoCategoriaFactor, annoFiscal, idEmpresaAuditora) VALUES (@p0, @p1, @p2, @p3, @p4, 1)", b + w(0), b + w(1), w(2), w(3), a)
        Next
        Return a
    End Function

    ' An internal plan of job n: audit type n500 of its own (no jobs, answers or selections left from before).
    Friend Shared Function PlanInterno(ByVal n As Integer) As Integer
        Dim a = Anno(n, "DELETE FROM seguimientoTrabajosAuditoria WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM ResponsableTrabajoAudCandidatoInternas WHERE annofiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM TrabajoAudCandidatoInternas WHERE annoFiscal = @anno AND idEmpresaAuditora = 1",
                     "DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM FactorRiesgoCategoriaInternas WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM FactorRiesgoTipoAuditoria WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM ModeloCategoria WHERE idModeloCategoria BETWEEN @desde AND @hasta",
                     "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM RespuestaFactor WHERE idFactorRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM FactorRiesgo WHERE idFactorRiesgo BETWEEN @desde AND @hasta",
                     "DELETE FROM TrabajoAuditoriaSeleccionado WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM TrabajoAuditoriaSeleccionadoparaPriorizar WHERE annoFiscal = @anno AND idEmpresa = 1",
                     "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN @desde AND @hasta OR idTipoAuditoria BETWEEN @desde AND @hasta",
                     "DELETE FROM TipoAuditoria WHERE idTipoAuditoria BETWEEN @desde AND @hasta",
                     "DELETE FROM ProcesoEmpresa WHERE idProcesoEmpresa BETWEEN @desde AND @hasta",
                     "DELETE FROM MenuEstadosPlaneacionAnualInternas WHERE annoFiscal = @anno AND idEmpresa = 1")
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria, proceso, seguimiento, idTipoEscenario) VALUES (@p0, @p1, 'Prueba', true, true, 4)", n * 1000 + 500, "J" & (n - 100).ToString("00") & " Financiera")
        Return a
    End Function

    ' The questionnaire of the internal plan of job n: jobs Tesorería (501) and Nómina (502) of type n500 chosen
    ' for prioritizing; factor 601 of several answers (weight 60) and 602 of one (40), answers 611 (30), 612 (50),
    ' 621 (100), 622 (0); each factor half in each of categories 701 and 702.
    Friend Shared Sub Cuestionario(ByVal n As Integer, ByVal anno As Integer)
        Dim b = n * 1000
        For Each t In {New With {.id = 501, .nombre = "Tesorería"}, New With {.id = 502, .nombre = "Nómina"}}
            Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (@p0, 1, @p1, @p2)", b + t.id, b + 500, t.nombre & " J" & (n - 100).ToString("00"))
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionadoparaPriorizar (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria) VALUES (@p0, 1, @p1, @p2)", b + t.id, anno, b + 500)
        Next
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, ponderacionFactor, unicaRespuesta) VALUES (@p0, 1, 'Controles de acceso', 60, false), (@p1, 1, 'Rotación de personal', 40, true)", b + 601, b + 602)
        Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (@p2, 1, @p0, @p3, 60), (@p2, 1, @p1, @p3, 40)", b + 601, b + 602, anno, b + 500)
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (@p1, @p0, 'Claves', 30), (@p2, @p0, 'Biometría', 50), (@p4, @p3, 'Baja', 100), (@p5, @p3, 'Alta', 0)",
                    b + 601, b + 611, b + 612, b + 602, b + 621, b + 622)
        For Each c In {701, 702}
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 1, @p1, @p2)", b + c, b + 700, "Categoría " & c)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p0, @p1, 1, @p2, 1)", b + c, b + 700, anno)
            For Each f In {601, 602}
                Bd.Ejecutar("INSERT INTO FactorRiesgoCategoriaInternas (annoFiscal, idEmpresa, idTipoAuditoria, idFactorRiesgo, idModelocategoria, pesoCategoriaFactor) VALUES (@p0, 1, @p1, @p2, @p3, 50)", anno, b + 500, b + f, b + c)
            Next
        Next
    End Sub

    ' The planning menu of the year (MenuPlaneacionAnual or ...Interna, as MenuPlaneaciones opens it) and then the
    ' page of the menu entry id.
    Friend Shared Function AbrirPlan(ByVal b As Navegador, ByVal anno As Integer, ByVal menu As String, ByVal id As String, ByVal pagina As String) As Navegador
        Dim modulo = If(menu = "040201", 2, 1)
        b.Abrir(Ruta(anno, If(modulo = 2, "MenuPlaneacionAnual", "MenuPlaneacionAnualInterna"), menu, modulo)).SinFalla()
        Return b.Abrir(Ruta(anno, pagina, id, modulo))
    End Function

    ' Follows the menu's link to step id (a step still pending shows as no link).
    Friend Shared Function PorMenu(ByVal b As Navegador, ByVal id As String) As Navegador
        Dim enlace = Regex.Match(b.Html, "<a class=""level\d+"" href=""([^""]*[?;]id=" & id & ")""")
        Assert.True(enlace.Success, "no link to step " & id & " on " & b.Url.ToString())
        Return b.Abrir(New Uri(b.Url, Net.WebUtility.HtmlDecode(enlace.Groups(1).Value)).PathAndQuery).SinFalla()
    End Function

    ' A planning page's address as the planning menu links it.
    Friend Shared Function Ruta(ByVal anno As Integer, ByVal pagina As String, ByVal id As String, ByVal modulo As Integer) As String
        Return "/" & pagina & ".aspx?idEmpresa=1&moduloplaneacion=" & modulo & "&PeriodoFiscal=" & anno & "&idUsuario=1&id=" & id
    End Function

    ' DetallarPlanExteno's job: starts 2 March, 2 auditors, 8 h a day, 1 holiday, 50 an hour.
    Friend Shared Function TrabajoExterno(ByVal anno As Integer, ByVal nombre As String, ByVal horas As String) As Dictionary(Of String, String)
        Return V("txtTrabajo", nombre, "txtAlcance", "Cartera", "txtDurEstimada", horas, "txtHorasLab", "8", "txtFechaInicio", "02/03/" & anno,
                               "txtCantAuditores", "2", "txtDiasFeriados", "1", "txtValorHora", "50", "txtSupervisor", "Supervisor")
    End Function

    ' Ticks a questionnaire's answers: plain radio buttons or check boxes that the page reads from the request.
    ' A browser posts each ticked box under the name; ASP.NET reads them joined by commas, as one value here.
    Friend Shared Sub Marcar(ByVal b As Navegador, ByVal nombre As String, ByVal ParamArray valores() As String)
        b.Html = Regex.Replace(b.Html, "<input type=""(\w+)"" name=""" & nombre & """ value=""" & valores(0) & """",
                               "<input type=""$1"" name=""" & nombre & """ value=""" & String.Join(",", valores) & """ checked=""checked""")
    End Sub

    ' The text of a label of the page.
    Friend Shared Function Etiqueta(ByVal b As Navegador, ByVal id As String) As String
        Return Net.WebUtility.HtmlDecode(Regex.Match(b.Html, "<span id=""[^""]*_" & id & """[^>]*>(.*?)</span>").Groups(1).Value)
    End Function

    ' A column of the rows a report wrote, by the column's name (the first of that name: some reports repeat one).
    Friend Shared Function Reporte(ByVal html As String, ByVal columna As String) As List(Of String)
        Dim celdas = Function(fila As String) Regex.Matches(fila, "<t[hd]>(.*?)</t[hd]>").Cast(Of Match)().Select(Function(c) Net.WebUtility.HtmlDecode(c.Groups(1).Value)).ToList()
        Dim n = celdas(Regex.Match(html, "<tr class=""columnas"">(.*?)</tr>").Groups(1).Value).FindIndex(Function(c) String.Equals(c, columna, StringComparison.OrdinalIgnoreCase))
        Return Regex.Matches(html, "<tr class=""fila"">(.*?)</tr>").Cast(Of Match)().Select(Function(m) celdas(m.Groups(1).Value)(n)).ToList()
    End Function

    ' The "yes" the lists show (Idioma lblSi).
    Friend Shared ReadOnly Property Si As String
        Get
            Dim resx = XDocument.Load(IO.Path.Combine(SitioPrueba.Raiz, "005_ZalsaNex", "src", "App_GlobalResources", "Idioma.resx"))
            Return resx.Root.Elements("data").First(Function(d) d.Attribute("name").Value = "lblSi").Element("value").Value
        End Get
    End Property

End Class
