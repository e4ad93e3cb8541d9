Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

' J44 Audit stage 5: findings and recommendations
<Collection("Sitio")>
Public Class J44_HallazgosYRecomendaciones

    ' The audit's findings list opens a finding to document: its analysis, two recommendations (one
    ' edited), and its validation, refused "with observations" until an observation is given. The
    ' documented finding is then answered in the list, and the findings report shows it with its numbered
    ' recommendations while the finding left undocumented stays out.
    <Fact>
    Public Sub ElHallazgoDocumentadoEnSusPestanasSaleRespondidoYEnElReporteConSusRecomendaciones()
        Const estudio As Integer = 144001
        Etapas5y6.AuditoriaConHallazgos(144000)
        Dim id = CInt(Bd.Valor("SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0 AND idAmenaza = 144001", estudio))
        Dim lista = Etapas5y6.Ruta("ListarHallazgosdeAuditoria.aspx", estudio, "04040503")
        Dim b = New Navegador().Entrar().Abrir(lista).SinFalla()
        Dim filas = b.Filas("gvListaHallazgosControlInterno").Skip(1).ToList()
        Assert.Equal(2, filas.Count)
        Dim fila = filas.FindIndex(Function(f) f(1) = "Pagos sin conciliar")
        Assert.Equal(CStr(id), filas(fila)(0))
        Dim agregar = filas(fila)(3)
        b.Pulsar("lnkResponder", "", fila).SinFalla()
        Assert.Contains("DocumentarHallazgos.aspx", b.Url.ToString())
        Assert.Contains("idHallazgo=" & id, b.Url.ToString())
        Assert.Contains("4 - Alto", b.Filas("gvListaAmenaza")(1))

        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"txtdetalleHallazgo", "Diez pagos duplicados en marzo"}, {"txtCausasHallazgo", "Sin conciliacion diaria"},
                 {"txtDescripcionImpacto", "Perdida de fondos"}, {"drpCalificacionesImpacto", "1"}, {"txtEstandarComparacion", "Manual de tesoreria"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)

        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        For Each r In {({"Conciliar a diario", "Conciliar los pagos cada dia", "1"}), ({"Doble revision", "Revisar cada pago", "2"})}
            b.Enviar(New Dictionary(Of String, String) From {{"txtRecomendacion", r(0)}, {"txtDetalleRecomendacion", r(1)}, {"drpPrioridadRecomendacion", r(2)}}, "btnGuardarRecomendacion").SinFalla()
        Next
        b.Pulsar("lnkEditar", "", 1).SinFalla()
        Assert.Equal("Doble revision", b.Campos()("ctl00$ContenidoPrincipal$txtRecomendacion"))
        b.Enviar(New Dictionary(Of String, String) From {{"txtDetalleRecomendacion", "Revisar cada pago antes de enviarlo"}}, "btnGuardarRecomendacion").SinFalla()
        Dim recomendaciones = b.Filas("gvListaRecomendaciones").Skip(1).ToList()
        Assert.Equal(2, recomendaciones.Count)
        Assert.Equal({"Doble revision", "Revisar cada pago antes de enviarlo", "Media"}, recomendaciones(1).Take(3))

        ' "accepted with observations" needs an observation
        b.Enviar(objetivo:="MenuPestanas", argumento:="4").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"rbResultadosValidacion", "ACO"}}, "btnGuardarvalidacion").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblObservacion"))
        Assert.Equal(0L, CLng(Bd.Valor("SELECT count(*) FROM ValidacionHallazgoAuditoria WHERE idHallazgo = @p0", id)))
        b.Enviar(New Dictionary(Of String, String) From {{"txtobservaciones", "Conciliacion semanal aceptada"}}, "btnGuardarvalidacion").SinFalla()
        Assert.Contains("lblExitoValidacion", b.Html)

        ' answered now: the list offers to edit it
        b.Abrir(lista).SinFalla()
        filas = b.Filas("gvListaHallazgosControlInterno").Skip(1).ToList()
        Assert.NotEqual(agregar, filas.Single(Function(f) f(1) = "Pagos sin conciliar")(3))
        Assert.Equal(agregar, filas.Single(Function(f) f(1) = "Transferencias sin doble firma")(3))
        b.Enviar(New Dictionary(Of String, String) From {{"drpReportes", "2"}}, "btnReporte").SinFalla()
        Assert.Contains("Reportes/audEtapa5/Hallazgos.aspx", b.Url.ToString())
        Dim reporte = b.Texto()
        Assert.Contains("Pagos sin conciliar", reporte)
        Assert.Contains("1) Conciliar los pagos cada dia 2) Revisar cada pago antes de enviarlo", reporte)
        Assert.DoesNotContain("Transferencias sin doble firma", reporte)
    End Sub

End Class

' J45 Audit stage 5: consolidated protection (PE/SAPE) and control-objective coverage reports
<Collection("Sitio")>
Public Class J45_ConsolidadoProteccionExistente

    ' The scenarios' consolidated page averages the risk and protection of each scenario's threats and
    ' lists its findings; the auditor's opinion saved there goes into the scenarios' report.
    ' The distribution of controls shows each scenario's objectives and the controls that serve them.
    <Fact>
    Public Sub ElConsolidadoPorEscenarioGuardaLaOpinionYLaDistribucionMuestraLosControlesDeCadaObjetivo()
        Const estudio As Integer = 145001
        Etapas5y6.AuditoriaConHallazgos(145000)
        Etapas5y6.ObjetivosYControles(145000)
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ConsolidadoSAPEporEscenario.aspx", estudio, "0404050401")).SinFalla()
        Dim filas = b.Filas("gvListaEscenarios")
        Assert.Equal(4, filas.Count)
        ' Pagos: risks 4 and 5, protections 2 and 3 average to 5 and 3; Cobros: risk 2, protection 4
        Dim pagos = filas.Single(Function(f) f(1) = "Pagos")
        Assert.Equal({"5", "3", "3", "3 - Medio"}, {pagos(2), pagos(5), pagos(7), pagos(8)})
        Assert.Equal(2, pagos(4).Split("-"c).Length)
        Dim cobros = filas.Single(Function(f) f(1) = "Cobros")
        Assert.Equal({"2", "", "4", "2"}, {cobros(2), cobros(4), cobros(5), cobros(7)})

        b.Enviar(New Dictionary(Of String, String) From {{"txtopinionAuditor", "Riesgo residual medio en pagos"}}, "btnguardarOpinionAuditor").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(boton:="btnReporte").SinFalla()
        Assert.Contains("ReporteConsolidadoPEporEscenario.aspx", b.Url.ToString())
        Assert.Contains("Riesgo residual medio en pagos", b.Texto())
        Assert.Contains("1) ", b.Texto())

        b.Abrir(Etapas5y6.Ruta("DistribucionDeControlesEnObjetivos.aspx", estudio, "0404050404")).SinFalla()
        Assert.Equal("Pagos autorizados", b.Filas("gvListaobjetivos")(1)(2))
        Assert.Equal({"145001", "145002"}, b.Filas("gvListaControles").Skip(1).Select(Function(f) f(1)))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaControles$ctl03$chkControl", "on"}}, objetivo:="gvListaControles$ctl03$chkControl").SinFalla()
        Assert.Equal("Doble firma", b.Campos()("ctl00$ContenidoPrincipal$txtDescripcionControl").Trim())
        b.Enviar(New Dictionary(Of String, String) From {{"drpEscenarios", "145002"}}, objetivo:="drpEscenarios").SinFalla()
        Assert.Equal("Cobro oportuno", b.Filas("gvListaobjetivos")(1)(2))
        Assert.Empty(b.Filas("gvListaControles"))
    End Sub

End Class

' J46 Delivery letters and internal-control reports (stages 5-7)
<Collection("Sitio")>
Public Class J46_CartasDeEntrega

    ' The stage-5 letter is written tab by tab (each tab opens once the one before is saved): sender,
    ' addressee (a post searched by a code that is no number is refused), text and validation; the
    ' letter's print button then shows it with its city, date, period and validation paragraph.
    <Fact>
    Public Sub LaCartaSeRedactaPestanaPorPestanaYSeImprimeValidada()
        Const estudio As Integer = 146001
        Etapas5y6.AuditoriaConHallazgos(146000)
        Etapas5y6.AuditorYFrases(146001, estudio)
        Dim carta = Etapas5y6.Ruta("audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx", estudio, "0404050501")
        Dim b = New Navegador().Entrar().Abrir(carta).SinFalla()
        Assert.Equal({"0"}, b.PostBacks().Where(Function(p) p.Item1.EndsWith("MenuPestanas")).Select(Function(p) p.Item2))
        Assert.Contains(Tuple.Create("146001", "Ana Rojas"), b.Opciones("drpAuditor"))
        b.Enviar(New Dictionary(Of String, String) From {{"txtCiudadOrigen", "Bogota"}, {"txtFechaorigen", "10/03/2026"}, {"drpAuditor", "146001"}, {"txtNombreGrupoAuditor", "Grupo A"}}, "btnGuardarDatosOrigen").SinFalla()
        Assert.Contains("lblExito", b.Html)

        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"rblCriterio", "codigo"}, {"txtCriterio", "Tesorero"}}, "btnBuscarCargos").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblCodigoNoValido"))
        b.Enviar(New Dictionary(Of String, String) From {{"drpCargo", "146001"}}, objetivo:="drpCargo").SinFalla()
        Assert.Equal({"Marta Diaz"}, b.Opciones("drpNombresDestinatario").Select(Function(o) o.Item2))
        b.Enviar(New Dictionary(Of String, String) From {{"drpPara", "1"}, {"txtCiudad", "Cali"}, {"drpEstadoInforme", "2"}}, "btnGuardarDatosDestino").SinFalla()

        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        Assert.NotEqual("", b.Campos()("ctl00$ContenidoPrincipal$txtParrafoInicial").Trim())
        b.Enviar(New Dictionary(Of String, String) From {{"txtPeriodoRevisado", "Enero a marzo de 2026"}}, "btnGuardarTextoCarta").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="3").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"drpCargoValidacion", "146001"}, {"txtFechaValidacionInforme", "20/03/2026"}}, "btnGuardarValidacionInforme").SinFalla()

        b.Abrir(carta).SinFalla()
        Assert.Equal("Bogota", b.Campos()("ctl00$ContenidoPrincipal$txtCiudadOrigen"))
        b.Enviar(boton:="btnImprimirCartaentrega").SinFalla()
        Assert.Contains("Reportes/audEtapa5/CartaEntrega.aspx", b.Url.ToString())
        Dim texto = b.Texto()
        Assert.Contains("Bogota, 10/03/2026", texto)
        Assert.Contains("Enero a marzo de 2026", texto)
        Assert.Contains(Com.Alvozo.Reportes.CartaEntrega.sennor(), texto)
        Assert.Contains("Tesorero, ", texto)
        Assert.Contains(" 20/03/2026", texto)
    End Sub

End Class

' J47 Audit stage 6 (compliance tests): test sites, threats/controls to verify, techniques, scope, test design, checklist
Public Class J47_PreparacionPruebasCumplimiento

    <Fact>
    Public Sub LasOficinasElegidasSonSitiosDePruebaYLasTecnicasElegidasDejanDeOfrecerse()
        Const estudio As Integer = 147001
        Bd.Ejecutar("DELETE FROM Sitio WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(147000, "TecnicaAuditoria", "id")
        Dim sitios As New DaoSitio
        ' AsignarOficinas: each checked office of the area becomes a test site of stage 6
        Dim ds As New Com.Alvozo.LogicaNegocio.DsSitio
        For Each oficina In {147001, 147002}
            Dim fila = ds.tblSitio.NewtblSitioRow()
            fila.idArea = 147001 : fila.idEstudio = estudio : fila.idEstudioArea = 147001
            fila.idOficina = oficina : fila.idZona = 0 : fila.idEtapa = "040406"
            ds.tblSitio.AddtblSitioRow(fila)
            Assert.True(sitios.AgregaSitio(fila) > 0)
        Next
        Assert.Equal(1, sitios.ConsultarOficinasDePruebaPoridOficina(CStr(estudio), "040406", "147002").Tables(0).Rows.Count)
        Assert.Equal(0, sitios.ConsultarOficinasDePruebaPoridOficina(CStr(estudio), "040407", "147002").Tables(0).Rows.Count)
        Assert.True(IsDBNull(Bd.Valor("SELECT idZona FROM Sitio WHERE idEstudio = @p0 AND idOficina = 147001", estudio)))
        ' unchecking an office removes its site
        For Each sitio As DataRow In sitios.ConsultarSitioPoridAreayEstudio(estudio, 147001, "040406", "147002").Tables(0).Rows
            sitios.EliminaSitio(CInt(sitio("idSitio")))
        Next
        Dim quedan = sitios.ConsultarSitioPoridAreayEstudio(estudio, 147001, "040406").Tables(0)
        Assert.Equal(1, quedan.Rows.Count)
        Assert.Equal(147001, CInt(quedan.Rows(0)("idOficina")))

        ' SeleccionTecnica: compliance tests offer the C and D techniques not yet chosen for the stage
        For Each t In {({147001, "C"}), ({147002, "D"}), ({147003, "S"})}
            Bd.Ejecutar("INSERT INTO TecnicaAuditoria (id, nombre, tipo, idEmpresa) VALUES (@p0, @p1, @p2, 1)", t(0), "Tecnica " & CStr(t(1)), t(1))
        Next
        Dim tecnicas As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim ofrecidas = Function() tecnicas.ConsultarTecnicaPorSeleccionar(1, estudio, "C", "040406").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("id"))).Where(Function(id) id >= 147000 AndAlso id < 148000).OrderBy(Function(id) id).ToList()
        Assert.Equal({147001, 147002}, ofrecidas())
        Assert.Equal(0, tecnicas.ConsultarExistenciadeTecnicaSeleccionadaEnEtapa6(estudio, 147002, 1, "040406").Tables(0).Rows.Count)
        tecnicas.AdicionarTecnicaSeleccionada(estudio, 147002, "040406")
        Assert.Equal(1, tecnicas.ConsultarExistenciadeTecnicaSeleccionadaEnEtapa6(estudio, 147002, 1, "040406").Tables(0).Rows.Count)
        Assert.Equal({147001}, ofrecidas())
        Dim elegida = tecnicas.ConsultarTecnicaSeleccionada(1, estudio, "C", "040406").Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal("147002 - Tecnica D", CStr(elegida("descripcionLista")))
        ' chosen for stage 6, it is still offered for stage 7's substantive tests
        Assert.Contains(147002, tecnicas.ConsultarTecnicaPorSeleccionar(1, estudio, "S", "040407").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("id"))))
        tecnicas.QuitarTecnicaAuditoriaSeleccionada(CInt(elegida("idTecnicaAuditoriaSeleccionada")))
        Assert.Equal({147001, 147002}, ofrecidas())
    End Sub

End Class

' J48 Audit stage 6: execute tests - checklists, non-compliance reasons, evaluation, test findings
Public Class J48_EjecucionPruebasCumplimiento

    <Fact>
    Public Sub LaListaRespondidaDaElPorcentajeDeCumplimientoYElHallazgoConLosMotivos()
        Dim sitio = EtapasFinales.NuevaPruebaCumplimiento(148000, "040406")
        Const estudio As Integer = 148001
        Dim lista As New audDaoCheckList
        Dim controles = lista.ControlCheckListPruebasCumplimiento(estudio, "040406", "", CStr(sitio)).Tables(0)
        Assert.Equal({148001, 148002}, controles.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("idControl"))).ToArray())
        Assert.All(controles.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(0, CInt(r("idRespuestaContestada"))))

        ' ResponderCuestionario / AsignarMotivos: "S" (5) for the first control; the second, first "SAV", then "NS" (0)
        Dim respuestas As New Com.Alvozo.LogicaNegocio.DsRespuestasCkeckListPruebas
        For Each r In {({148001, 1}), ({148002, 3}), ({148002, 4})}
            Dim fila = respuestas.TblRespuestasCheckListPruebas.NewTblRespuestasCheckListPruebasRow()
            fila.idSitioSeleccionado = sitio : fila.idTecnicaAuditoriaControl = r(0) : fila.idRespuestaEmpresa = r(1) : fila.Comentario = ""
            Assert.Equal(1, lista.GuardarRespuestasPruebasCumplimiento(fila))
        Next
        controles = lista.ControlCheckListPruebasCumplimiento(estudio, "040406", "", CStr(sitio)).Tables(0)
        Assert.Equal({1, 4}, controles.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("idRespuestaContestada"))).ToArray())
        Dim motivos As New audDaoMotivosIncumplimiento
        Dim idMotivo = motivos.AgregarMotivosdeincumplimientoporEstudioyEtapa(estudio, "040406", "Falta de personal")
        Dim seleccion = New Com.Alvozo.LogicaNegocio.DsMotivosIncumplimientoPruebas().TblMotivosIncumplimiento.NewTblMotivosIncumplimientoRow()
        seleccion.idMotivoIoNC = idMotivo : seleccion.idSitioSeleccionado = sitio : seleccion.idTecnicaAuditoriaControl = 148002
        Assert.True(motivos.AgregarMotivosdeincumplimientoSeleccionados(seleccion) > 0)
        Dim sitios As New DaoSitio
        sitios.ActualizaEstadoSitio(sitio, "T")

        ' EvaluarResultadosCumplimientoEtapaSeis: the site's threat, its verified controls and their answers
        Dim evaluacion As New audDaoEvaluacionCumplimiento
        Assert.Equal(sitio, CInt(sitios.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(estudio, "040406").Tables(0).Rows(0)("idSitioSeleccionado")))
        Dim amenaza = evaluacion.AmenazasporSitio(estudio, "040406", "", "", CStr(sitio)).Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(148001, CInt(amenaza("idEstudioAmenaza")))
        Dim verificados = evaluacion.ControlesporSitioyAmenazaVerificados(estudio, "040406", "", CStr(sitio), "148001").Tables(0)
        Assert.Equal(2, verificados.Rows.Count)
        Assert.Equal(5, CInt(verificados.Compute("sum(valorRespuesta)", "").ToString()))
        Dim ev = New Com.Alvozo.LogicaNegocio.DsEvaluacionCumplimiento().TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow()
        ev.idSitioSeleccionado = sitio : ev.idEstudioAmenaza = 148001 : ev.puntajeMaximoposible = 10 : ev.puntajeobtenido = 4
        ev.porcentajeCumplimiento = 40 : ev.idRangoPorcentaje = 4 : ev.idEtapa = "040406"
        Assert.Equal(1, evaluacion.GuardarEvaluacion(ev))
        ev.puntajeobtenido = 5 : ev.porcentajeCumplimiento = 50 : ev.idRangoPorcentaje = 3
        Assert.Equal(1, evaluacion.GuardarEvaluacion(ev))
        Assert.Equal(50D, CDec(Bd.Valor("SELECT SUM(porcentajeCumplimiento) FROM EvaluacionCumplimientoporAmenazaySitio WHERE idSitioSeleccionado = @p0", sitio)))
        Dim causas = evaluacion.MotivosconIdyNombreporSitioyAmenaza(estudio, "040406", CStr(sitio), "148001").Tables(0)
        Assert.Equal("Falta de personal", CStr(causas.Rows.Cast(Of DataRow)().Single()("Motivo")))

        Dim hallazgos As New audDaoHallazgos
        Assert.Equal(1, hallazgos.GuardarHallazgoPruebas(148001, estudio, sitio, "Cumplimiento 50%", "PC", "040406", vbCrLf & "1) Falta de personal", 1))
        Dim hallazgo = hallazgos.ConsultarHallazgosporSitioyAmenaza(sitio, estudio, "040406", "148001").Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal("Cumplimiento 50%", CStr(hallazgo("descripcionHallazgo")))
    End Sub

End Class

' J49 Audit stage 6: results by site/threat, by area/site, consolidated by area, comparisons, compliance reports
Public Class J49_ResultadosPruebasCumplimiento

    <Fact>
    Public Sub ElResumenPorSitioYAmenazaMuestraElRangoDeCadaSitioTerminado()
        Dim sitioA = EtapasFinales.NuevaPruebaCumplimiento(149000, "040406")
        Const estudio As Integer = 149001
        ' two more sites of the same area; the third never finished its checklist
        For Each s In {149002, 149003}
            Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (@p0, 149001, @p1, 149001, '040406')", s, estudio)
            Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (@p0, @p0)", s)
        Next
        Dim sitios As New DaoSitio
        sitios.ActualizaEstadoSitio(149001, "T")
        sitios.ActualizaEstadoSitio(149002, "T")
        sitios.ActualizaEstadoSitio(149003, "E")
        Dim evaluacion As New audDaoEvaluacionCumplimiento
        For Each e In {({149001, 30, 4}), ({149002, 90, 1}), ({149003, 10, 5})}
            Dim ev = New Com.Alvozo.LogicaNegocio.DsEvaluacionCumplimiento().TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow()
            ev.idSitioSeleccionado = e(0) : ev.idEstudioAmenaza = 149001 : ev.puntajeMaximoposible = 10 : ev.puntajeobtenido = e(1) \ 10
            ev.porcentajeCumplimiento = e(1) : ev.idRangoPorcentaje = e(2) : ev.idEtapa = "040406"
            evaluacion.GuardarEvaluacion(ev)
        Next

        Dim reporte As New Com.Alvozo.Reportes.ReporteResultadosEvaluacionporSitioyAmenaza()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = estudio : reporte.IdEtapa = "040406" : reporte.NivelInforme = "SA"
        Dim filas = EtapasFinales.Filas(EtapasFinales.Renderizar(reporte)).ToDictionary(Function(f) CInt(f("idSitioSeleccionado")))
        Assert.Equal({149001, 149002}, filas.Keys.OrderBy(Function(k) k).ToArray())
        Assert.Equal("149001-Cartera", filas(149001)("nombresitio"))
        Assert.Equal("21 - 40 %", filas(149001)("DescripcionRangoPorcentajeCumplimiento"))
        Assert.Equal("4-Deficiente", filas(149001)("descripcionProteccionexistente"))
        Assert.Equal("verde", filas(149002)("ColorProteccion"))
        Assert.Equal(90D, CDec(filas(149002)("porcentajecumplimiento")))
        Assert.Equal("149001 - Fraude interno", filas(149002)("descripcionLista"))
    End Sub

End Class

' Audits of J44-J49 worked through their pages: an audit of company 1 whose earlier stages are done.
Friend NotInheritable Class Etapas5y6

    ''' <summary>The path of a stage page of the audit, with the query its menu link carries.</summary>
    Public Shared Function Ruta(ByVal pagina As String, ByVal idEstudio As Integer, ByVal idMenu As String, Optional ByVal mas As String = "") As String
        Return "/" & pagina & "?idEmpresa=1&idUsuario=1&idEstudio=" & idEstudio & "&id=" & idMenu & mas
    End Function

    ''' <summary>The text of a message label of the page, "" if it shows none.</summary>
    Public Shared Function Mensaje(ByVal b As Navegador, ByVal id As String) As String
        Return Regex.Match(b.Html, "<span id=""[^""]*_" & id & """[^>]*>(.*?)</span>", RegexOptions.Singleline).Groups(1).Value.Trim()
    End Function

    ''' <summary>The audit as ListarAuditoriasE1 lists it (stages 5 to 7 pending), its menu done up to the given option.</summary>
    Public Shared Sub NuevaAuditoria(ByVal idEstudio As Integer, ByVal hasta As String)
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", idEstudio)
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI' WHERE idEstudio = @p0", idEstudio)
        Dim menu As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        menu.ActualizarEstados(1, idEstudio, "I", "0404", "04049")
        menu.ActualizarEstados(1, idEstudio, "T", "0404", hasta)
    End Sub

    ''' <summary>
    ''' An audit (base + 1) at stage 5 with two control findings in scenario base + 1 "Pagos": threat base + 1
    ''' "Pagos duplicados" (risk 4, protection 2) found "Pagos sin conciliar", threat base + 2 found
    ''' "Transferencias sin doble firma". Area, post and official base + 1 ("Tesorero", "Marta Diaz") validate.
    ''' </summary>
    Public Shared Sub AuditoriaConHallazgos(ByVal baseId As Integer)
        Dim estudio As Integer = baseId + 1
        EtapasFinales.BorrarHallazgos(estudio)
        EtapasFinales.BorrarRango(baseId, "EstudioAmenazaArea", "idEstudioAmenazaArea", "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario",
                                  "EstudioAmenaza", "idEstudioAmenaza", "EstudioEscenario", "idEstudioEscenario", "EstudioArea", "idEstudioArea",
                                  "Amenaza", "idAmenaza", "Escenario", "idEscenario", "Funcionario", "idFuncionario", "Cargo", "idCargo", "AreaOrganizacional", "idArea")
        EtapasFinales.NuevoEstudio(estudio, "Auditoria " & baseId)
        NuevaAuditoria(estudio, "04040502")
        Bd.Ejecutar("INSERT INTO prioridadimpacto (descripcion) SELECT 'Alto' WHERE NOT EXISTS (SELECT 1 FROM prioridadimpacto)")
        Dim id As Integer = baseId + 1
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, 'Tesoreria', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (@p0, 'Tesorero', @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idCargo, idEmpresa) VALUES (@p0, 'Marta Diaz', @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Pagos', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        Dim hallazgos As New audDaoHallazgos
        For Each a In {({id, "Pagos duplicados", 4, 2, "Pagos sin conciliar"}), ({id + 1, "Fraude en transferencias", 5, 3, "Transferencias sin doble firma"})}
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), a(1))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, @p2, @p3)", a(0), estudio, a(2), a(3))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p1, @p2)", a(0), id, a(3))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p1)", a(0), id)
            hallazgos.GuardarHallazgoControlInterno(CInt(a(0)), estudio, id, CStr(a(4)), "CI", "040405", CInt(a(0)), CInt(a(0)), id, 1)
        Next
    End Sub

    ''' <summary>
    ''' Adds to AuditoriaConHallazgos a second scenario base + 2 "Cobros" with threat base + 3 (risk 2,
    ''' protection 4), and one control objective per scenario: "Pagos autorizados", served by the controls
    ''' of both threats of Pagos ("Conciliacion bancaria", "Doble firma"), and "Cobro oportuno", with none.
    ''' </summary>
    Public Shared Sub ObjetivosYControles(ByVal baseId As Integer)
        Dim estudio As Integer = baseId + 1, id As Integer = baseId + 1
        Bd.Ejecutar("DELETE FROM EstudioAmenazaObjetivo WHERE idEstudioAmenazaEscenario BETWEEN @p0 AND @p1", baseId, baseId + 999)
        Bd.Ejecutar("DELETE FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(baseId, "EscenarioObjetivoEstudio", "idEscenarioObjetivoEstudio", "EscenarioObjetivo", "idEscenarioObjetivo", "ObjetivoControl", "idObjetivo",
                                  "EstudioEscenarioAmenazaControl", "idControl", "Control", "idControl")
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Cobros', 1)", id + 1)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id + 1, estudio)
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, 'Cartera sin gestion', 1)", id + 2)
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, 2, 4)", id + 2, estudio)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 4)", id + 2, id + 1)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p1)", id + 2, id)
        For Each o In {({id, "Pagos autorizados"}), ({id + 1, "Cobro oportuno"})}
            Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (@p0, @p1, 1)", o(0), o(1))
            Bd.Ejecutar("INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (@p0, @p0, @p0)", o(0))
            Bd.Ejecutar("INSERT INTO EscenarioObjetivoEstudio (idEscenarioObjetivoEstudio, idEscenarioObjetivo, idEstudioEscenario) VALUES (@p0, @p0, @p0)", o(0))
        Next
        For Each c In {({id, "Conciliacion bancaria"}), ({id + 1, "Doble firma"})}
            Bd.Ejecutar("INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) VALUES (@p0, @p1)", id, c(0))
            Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEmpresa) VALUES (@p0, @p1, '', 1, 1, 1)", c(0), c(1))
            Bd.Ejecutar("INSERT INTO EstudioEscenarioAmenazaControl (idControl, idEstudioAmenazaEscenario) VALUES (@p0, @p0)", c(0))
        Next
        Bd.Ejecutar("INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) VALUES (@p0, @p1)", id + 1, id + 2)
    End Sub

    ''' <summary>
    ''' Auditor id ("Ana Rojas", profile 19) assigned to the study, and a courtesy and a farewell phrase
    ''' for the delivery letters.
    ''' </summary>
    Public Shared Sub AuditorYFrases(ByVal idUsuario As Integer, ByVal idEstudio As Integer)
        Bd.Ejecutar("DELETE FROM CartadeEntrega WHERE idEstudio = @p0", idEstudio)
        Bd.Ejecutar("DELETE FROM asignarresponsabilidad WHERE idEstudio = @p0 OR idUsuario = @p1", idEstudio, idUsuario)
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario = @p0", idUsuario)
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario = @p0", idUsuario)
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, idEmpresa, idPerfil, activo) VALUES (@p0, @p1, 'Ana', 'Rojas', 1, 19, TRUE)", idUsuario, "ana" & idUsuario)
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuario, idEmpresa, idPerfil) VALUES (@p0, 1, 19)", idUsuario)
        Bd.Ejecutar("INSERT INTO asignarresponsabilidad (idEstudio, idEmpresa, idUsuario, porcentaje, costohora) VALUES (@p0, 1, @p1, 100, 0)", idEstudio, idUsuario)
        Bd.Ejecutar("INSERT INTO fraseCortesia (fraseCortesia) SELECT 'Cordial saludo' WHERE NOT EXISTS (SELECT 1 FROM fraseCortesia)")
        Bd.Ejecutar("INSERT INTO FrasesDespedida (frasedespedida) SELECT 'Atentamente' WHERE NOT EXISTS (SELECT 1 FROM FrasesDespedida)")
    End Sub

End Class
