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
    ' recommendations while the finding left undocumented stays out. Saved again "without observations",
    ' its one validation row changes, and the recommendations report prints that result in words, not "ASO".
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
        b.Enviar(New Dictionary(Of String, String) From {{"drpCargos", "144001"}}, objetivo:="drpCargos").SinFalla()
        Assert.Equal({"Marta Diaz"}, b.Opciones("drpFuncionarios").Select(Function(o) o.Item2))
        b.Enviar(New Dictionary(Of String, String) From {{"rbResultadosValidacion", "ACO"}}, "btnGuardarvalidacion").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblObservacion"))
        Assert.Equal(0L, CLng(Bd.Valor("SELECT count(*) FROM ValidacionHallazgoAuditoria WHERE idHallazgo = @p0", id)))
        b.Enviar(New Dictionary(Of String, String) From {{"txtobservaciones", "Conciliacion semanal aceptada"}}, "btnGuardarvalidacion").SinFalla()
        Assert.Contains("lblExitoValidacion", b.Html)
        ' saved again "accepted without observations": the same validation row changes, keeping its observation
        b.Enviar(New Dictionary(Of String, String) From {{"rbResultadosValidacion", "ASO"}}, "btnGuardarvalidacion").SinFalla()
        Assert.Contains("lblExitoValidacion", b.Html)
        Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM ValidacionHallazgoAuditoria WHERE idHallazgo = @p0", id)))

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

        b.Abrir(lista).SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"drpReportes", "3"}}, "btnReporte").SinFalla()
        Assert.Contains("Reportes/audEtapa5/recomendacionesHallazgos.aspx", b.Url.ToString())
        reporte = b.Texto()
        Assert.Contains("Aceptado sin observaciones Conciliacion semanal aceptada", reporte)
        Assert.DoesNotContain(" ASO ", reporte)
    End Sub

    ' The admin documents a finding from a list whose address carries a consultant's user id: the analysis,
    ' the recommendation and the review are recorded as his, and the review tab names him as the reviewer.
    <Fact>
    Public Sub ElAnalisisLaRecomendacionYLaRevisionSonDelUsuarioQueEntroAunqueLaDireccionTraigaOtro()
        Const estudio As Integer = 144001
        Etapas5y6.AuditoriaConHallazgos(144000)
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 144901", "DELETE FROM Usuario WHERE idUsuario = 144901")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (144901, 'j44ana', 'Ana', 'Rojas', true, 1, 19)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (144901, 144901, 1, 19)")
        Dim id = CInt(Bd.Valor("SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0 AND idAmenaza = 144001", estudio))
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ListarHallazgosdeAuditoria.aspx", estudio, "04040503").Replace("idUsuario=1&", "idUsuario=144901&")).SinFalla()
        b.Pulsar("lnkResponder", "", b.Filas("gvListaHallazgosControlInterno").Skip(1).ToList().FindIndex(Function(f) f(1) = "Pagos sin conciliar")).SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"txtdetalleHallazgo", "Diez pagos duplicados en marzo"}, {"txtCausasHallazgo", "Sin conciliacion diaria"},
                 {"txtDescripcionImpacto", "Perdida de fondos"}, {"drpCalificacionesImpacto", "1"}, {"txtEstandarComparacion", "Manual de tesoreria"}}, "btnGuardar").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"txtRecomendacion", "Conciliar a diario"}, {"txtDetalleRecomendacion", "Conciliar los pagos cada dia"}, {"drpPrioridadRecomendacion", "1"}}, "btnGuardarRecomendacion").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="4").SinFalla()
        Assert.Equal("1-Administrador", Etapas5y6.Mensaje(b, "lblSupervisorreviso"))
        b.Enviar(boton:="btnGuardarrevision").SinFalla()
        Assert.Equal("1 1", Bd.Valor("SELECT idAuditor || ' ' || idSupervisor FROM HallazgosAuditoria WHERE idHallazgo = @p0", id).ToString())
        Assert.Equal(1, CInt(Bd.Valor("SELECT idUsuario FROM RecomendacionesHallazgosAuditoria WHERE idHallazgo = @p0", id)))
    End Sub

    ' A file reference whose name is already in the folder is refused with its notice; the first file stays.
    <Fact>
    Public Sub UnArchivoDeReferenciaConElNombreDeOtroNoLoReemplaza()
        Const archivo As String = "j44_arqueo_marzo.txt"
        Dim ruta = IO.Path.Combine(SitioPrueba.Raiz, "005_ZalsaNex", "src", "RefPapelesHallazgos", archivo)
        IO.File.Delete(ruta)
        Etapas5y6.AuditoriaConHallazgos(144000)
        Try
            Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ListarHallazgosdeAuditoria.aspx", 144001, "04040503")).SinFalla()
            b.Pulsar("lnkResponder").SinFalla()
            b.Enviar(objetivo:="MenuPestanas", argumento:="3").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"drpMedio", "Magnetico"}}, objetivo:="drpMedio").SinFalla()
            For Each contenido In {"Arqueo del 31 de marzo", "Otro arqueo"}
                b.Subir(New Dictionary(Of String, String), "btnagregarReferencia", "MyFile", archivo, Text.Encoding.UTF8.GetBytes(contenido)).SinFalla()
            Next
            Assert.Contains("Existe archivo igual nombre", Etapas5y6.Mensaje(b, "lblExito"))
            Assert.Equal("Arqueo del 31 de marzo", IO.File.ReadAllText(ruta))
            Assert.Single(b.Filas("gvListaReferencias").Skip(1))
        Finally
            IO.File.Delete(ruta)
        End Try
    End Sub

    ' The findings' references and validation reports print the priority of the recommendation they are given.
    <Fact>
    Public Sub LosReportesDelHallazgoDanLaPrioridadPedida()
        Assert.Equal({"Media", "Baja"}, {CStr(Com.Alvozo.Reportes.ReferenciasHallazgos.cargarPrioridadRecomendacioHallazgo(2)), CStr(Com.Alvozo.Reportes.ValidacionHallazgos.cargarPrioridadRecomendacioHallazgo(3))})
    End Sub

End Class

' J45 Audit stage 5: consolidated protection (PE/SAPE) and control-objective coverage reports
<Collection("Sitio")>
Public Class J45_ConsolidadoProteccionExistente

    ' The scenarios' consolidated page averages the risk and protection of each scenario's threats and
    ' lists its findings; the auditor's opinion saved there goes into the scenarios' report.
    ' The distribution of controls shows each scenario's objectives, with the rounded mean protection of
    ' their threats, and the controls that serve them; its reports list the objectives with the same
    ' values (an objective whose threats have no controls is not in the controls report), and a threat
    ' evaluated again in one scenario takes its objective's protection there along, not in another.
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
        ' the average row is the scenarios' mean: (5 + 2) / 2 and (3 + 4) / 2 rounded, and their residual risk
        Assert.Equal({"4", "4", "3"}, {filas(3)(2), filas(3)(5), filas(3)(7)})

        b.Enviar(New Dictionary(Of String, String) From {{"txtopinionAuditor", "Riesgo residual medio en pagos"}}, "btnguardarOpinionAuditor").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(boton:="btnReporte").SinFalla()
        Assert.Contains("ReporteConsolidadoPEporEscenario.aspx", b.Url.ToString())
        Assert.Contains("Riesgo residual medio en pagos", b.Texto())
        Assert.Contains("1) ", b.Texto())

        ' areas: Tesoreria averages 4 and 3, Compras (Pagos duplicados, Cartera sin gestion) 3 and 3; the
        ' average row rounds their mean, (4 + 3) / 2 to 4, and gives the residual risk of 4 and 3
        For Each orden In {"INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (145002, 'Compras', 1)",
                         "INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (145002, 145002, 145001)",
                         "INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (145004, 145001, 145002)",
                         "INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (145005, 145003, 145002)"}
            Bd.Ejecutar(orden)
        Next
        Dim areas = b.Abrir(Etapas5y6.Ruta("ConsolidadoSAPEporDependencia.aspx", estudio, "0404050402")).SinFalla().Filas("gvListaDependencias")
        Assert.Equal(4, areas.Count)
        Dim compras = areas.Single(Function(f) f(1) = "Compras")
        Assert.Equal({"3", "3"}, {compras(2), compras(5)})
        Assert.Equal({"4", "3", "2"}, {areas(3)(2), areas(3)(5), areas(3)(7)})
        ' the dependencies' report prints the same average row, not the first area's
        Assert.Equal({"4 - Alto", "3 - Aceptable"}, {Com.Alvozo.Reportes.ReporteConsolidadoPEporDependencia.PromedioRI(estudio, 1), Com.Alvozo.Reportes.ReporteConsolidadoPEporDependencia.PromedioPE(estudio, 1)})

        ' Cartera sin gestion is also in Pagos, at 4 there and without controls, under "Pagos conciliados"
        For Each orden In {"INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (145004, 145003, 145001, 4)",
                         "INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (145003, 'Pagos conciliados', 1)",
                         "INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (145003, 145001, 145003)",
                         "INSERT INTO EscenarioObjetivoEstudio (idEscenarioObjetivoEstudio, idEscenarioObjetivo, idEstudioEscenario) VALUES (145003, 145003, 145001)",
                         "INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) VALUES (145003, 145004)"}
            Bd.Ejecutar(orden)
        Next
        ' Pagos autorizados: threats at 2 and 3 give 3; Cobro oportuno: 4
        Dim distribucion = Etapas5y6.Ruta("DistribucionDeControlesEnObjetivos.aspx", estudio, "0404050404")
        Dim objetivo = Function(f As List(Of String)) {f(2), f(3), f(4), f(6)}
        b.Abrir(distribucion).SinFalla()
        Assert.Equal({"Pagos autorizados", "3", "Aceptable", "Medio"}, objetivo(b.Filas("gvListaobjetivos")(1)))
        Assert.Equal({"145001", "145002"}, b.Filas("gvListaControles").Skip(1).Select(Function(f) f(1)))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaControles$ctl03$chkControl", "on"}}, objetivo:="gvListaControles$ctl03$chkControl").SinFalla()
        Assert.Equal("Doble firma", b.Campos()("ctl00$ContenidoPrincipal$txtDescripcionControl").Trim())
        b.Enviar(New Dictionary(Of String, String) From {{"drpEscenarios", "145002"}}, objetivo:="drpEscenarios").SinFalla()
        Assert.Equal({"Cobro oportuno", "4", "Deficiente", "Alto"}, objetivo(b.Filas("gvListaobjetivos")(1)))
        Assert.Empty(b.Filas("gvListaControles"))
        ' the three reports list them with the same values
        Dim pagosPE = "Pagos autorizados 3 3 - Aceptable 3 - Medio", cobro = "Cobro oportuno 4 4 - Deficiente 4 - Alto"
        For Each r In {({"1", pagosPE, cobro}), ({"2", "Pagos autorizados 3 Aceptable 3 Medio 145001", "Pagos autorizados 3 Aceptable 3 Medio 145002"}), ({"3", pagosPE, cobro})}
            b.Abrir(distribucion).Enviar(New Dictionary(Of String, String) From {{"drpReportes", r(0)}}, "btnReporte").SinFalla()
            Assert.Contains(r(1), b.Texto())
            Assert.Contains(r(2), b.Texto())
            Assert.Equal(r(0) <> "2", b.Texto().Contains("Pagos conciliados 4"))
        Next
        ' Cartera sin gestion evaluated again, without controls: protection 5
        b.Abrir(Etapas5y6.Ruta("EvaluarProteccionOfrecida.aspx", estudio, "0404050201", "&IdEstudioAmenaza=145003&IdEstudioEscenario=145002")).Enviar(boton:="btnGuardar").SinFalla()
        b.Abrir(distribucion).Enviar(New Dictionary(Of String, String) From {{"drpEscenarios", "145002"}}, objetivo:="drpEscenarios").SinFalla()
        Assert.Equal({"Cobro oportuno", "5", "Inexistente", "Muy alto"}, objetivo(b.Filas("gvListaobjetivos")(1)))
        Assert.Equal({"Pagos conciliados", "4", "Deficiente", "Alto"}, objetivo(b.Abrir(distribucion).Filas("gvListaobjetivos")(2)))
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

    ' Saving the letter text of one report level leaves the letter of another level of the same stage
    ' and study as it was.
    <Fact>
    Public Sub ElTextoGuardadoEnLaCartaDeUnNivelNoCambiaLaDeOtroNivel()
        Bd.Ejecutar("DELETE FROM CartadeEntrega WHERE idCarta IN (146901, 146902)")
        Bd.Ejecutar("INSERT INTO CartadeEntrega (idCarta, idMenu, idEmpresa, idEstudio, NivelInforme, parrafoInicial) VALUES (146901, '040405', 1, 146900, 'CI', 'Texto CI'), (146902, '040405', 1, 146900, 'SA', 'Texto SA')")
        Dim dao As New audDaoCartaAuditoria
        Assert.Equal(1, dao.GuardarTextoCartaAuditoriaControlInterno("040405", 1, "Texto nuevo", "Objetivo", 1, 1, 146900, "Enero", "CI", 0, 0, 0))
        Assert.Equal("Texto nuevo", CStr(Bd.Valor("SELECT parrafoInicial FROM CartadeEntrega WHERE idCarta = 146901")))
        Assert.Equal("Texto SA", CStr(Bd.Valor("SELECT parrafoInicial FROM CartadeEntrega WHERE idCarta = 146902")))
    End Sub

    ' A letter saved as final opens with that state chosen, so a later save does not turn it back.
    <Fact>
    Public Sub LaCartaGuardadaComoDefinitivaAbreConEseEstado()
        Const estudio As Integer = 146001
        Etapas5y6.AuditoriaConHallazgos(146000)
        Etapas5y6.AuditorYFrases(146001, estudio)
        Bd.Ejecutar("INSERT INTO CartadeEntrega (idMenu, idEmpresa, idEstudio, NivelInforme, idSitioSeleccionado, idEstudioArea, idFechaCorte, ciudadorigen, fechaorigen, nombreRemitente, GrupoAuditor, " &
                    "para, idFuncionario, idCargoDestinatario, ciudadDestino, estadoInforme) VALUES ('040405', 1, @p0, 'CI', 0, 0, 0, 'Bogota', '2026-03-10', 146001, 'Grupo A', '1', 146001, 146001, 'Cali', '2')", estudio)
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx", estudio, "0404050501")).SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        Assert.Equal({"1", "2"}, b.Opciones("drpEstadoInforme").Select(Function(o) o.Item1))
        Assert.Equal("2", b.Campos()("ctl00$ContenidoPrincipal$drpEstadoInforme"))
    End Sub

End Class

' J47 Audit stage 6 (compliance tests): test sites, threats/controls to verify, techniques, scope, test design, checklist
<Collection("Sitio")>
Public Class J47_PreparacionPruebasCumplimiento

    ' The areas whose threats go to compliance tests are chosen as test sites (choosing none is refused);
    ' an area with offices is tested in two of its offices instead. Then two techniques are chosen (none
    ' ticked is refused) and each is given the control it verifies, which closes the technique.
    <Fact>
    Public Sub LasAreasYOficinasElegidasSonSitiosYCadaTecnicaElegidaVerificaSuControl()
        Const estudio As Integer = 147001
        Etapas5y6.PruebasCumplimiento(147000)
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("SitioPrueba.aspx", estudio, "0404060101")).SinFalla()
        Assert.Equal({"147001", "147002"}, b.Filas("gvListaAreaElegibles").Skip(1).Select(Function(f) f(1)))
        b.Enviar(boton:="btnSelUno").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblAreaSeleccionObligatorio"))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaAreaElegibles$ctl02$chkAreaSeleccionada", "on"}, {"gvListaAreaElegibles$ctl03$chkAreaSeleccionada", "on"}}, "btnSelUno").SinFalla()
        Assert.Empty(b.Filas("gvListaAreaElegibles"))
        ' Tesoreria is tested in its offices
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaAreasOrganizacionales$ctl03$ChkSeleccionarOficinas", "on"}}, "btnAgregar").SinFalla()
        b.Pulsar("lnkAsignar").SinFalla()
        Assert.Contains("AsignarOficinas.aspx", b.Url.ToString())
        Assert.Contains("idArea=147002", b.Url.ToString())
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaOficinasporArea$ctl02$ChkSeleccionarOficinas", "on"}, {"gvListaOficinasporArea$ctl03$ChkSeleccionarOficinas", "on"}}, "btnAgregar").SinFalla()
        Assert.Contains("SitioPrueba.aspx", b.Url.ToString())
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        Assert.Equal({"Cartera", "Tesoreria Oficina Centro", "Tesoreria Oficina Norte"},
                     b.Filas("gvAreasYOficinasPruebas").Skip(1).Select(Function(f) (f(1) & " " & f(2)).Trim()).OrderBy(Function(s) s))
        ' each site is on the stage's checklist once
        Assert.Equal(3L, CLng(Bd.Valor("SELECT count(*) FROM SitioCheckList c JOIN Sitio s ON s.idSitio = c.idSitio WHERE s.idEstudio = @p0", estudio)))

        b.Abrir(Etapas5y6.Ruta("SeleccionTecnica.aspx", estudio, "0404060103")).SinFalla()
        b.Enviar(boton:="btnPasarUna").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblTecnicaSeleccionObligatorio"))
        Dim elegibles = b.Filas("gvTecnicaElegible").Skip(1).Select(Function(f) f(1)).ToList()
        Dim marcas As New Dictionary(Of String, String)
        For Each t In {"147001", "147002"}
            marcas.Add("gvTecnicaElegible$ctl" & (elegibles.IndexOf(t) + 2).ToString("00") & "$chkTecnicaElegible", "on")
        Next
        b.Enviar(marcas, "btnPasarUna").SinFalla()
        Assert.Equal({"Inspeccion", "Observacion"}, b.Filas("gvTecnicaElegida").Skip(1).Select(Function(f) f(2)))
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        For Each tecnica In b.Opciones("drpTecnica").Where(Function(o) o.Item2.StartsWith("1470"))
            b.Enviar(New Dictionary(Of String, String) From {{"drpTecnica", tecnica.Item1}}, objetivo:="drpTecnica").SinFalla()
            Dim control = If(tecnica.Item2.Contains("Inspeccion"), "147001", "147002")
            Dim fila = b.Filas("gvControlElegible").Skip(1).ToList().FindIndex(Function(f) f(1) = control)
            b.Enviar(New Dictionary(Of String, String) From {{"gvControlElegible$ctl" & (fila + 2).ToString("00") & "$chkControlElegible", "on"}}, "btnControlPasaUno").SinFalla()
            Assert.Equal({control}, b.Filas("gvControlElegido").Skip(1).Select(Function(f) f(1)))
        Next
        Assert.All(b.Opciones("drpTecnica").Where(Function(o) o.Item2.StartsWith("1470")), Sub(o) Assert.DoesNotContain("En estudio", o.Item2))
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM tecnicaAuditoriaControl tc JOIN TecnicasAuditoriaSeleccionada ts ON ts.idTecnicaAuditoriaSeleccionada = tc.idTecnicaAuditoriaSeleccionada WHERE ts.idEstudio = @p0", estudio)))

        ' the checklist prints the sites ticked on it, each once, with its technique and control; the ticks stay
        Dim lista = Etapas5y6.Ruta("ListaComprobacion.aspx", estudio, "0404060106")
        b.Abrir(lista).SinFalla()
        Dim sitios = b.Filas("gvAreasYOficinasPruebas").Skip(1).Select(Function(f) f(1)).ToList()
        Dim marca = Function(s As String) "gvAreasYOficinasPruebas$ctl" & (sitios.FindIndex(Function(x) x.Contains(s)) + 2).ToString("00") & "$chkSitio"
        Dim impreso = Function() PaginasJ09J16.Reporte(b.Html, "nombresitio").Zip(PaginasJ09J16.Reporte(b.Html, "Nombre"), Function(s, t) s.Substring(s.IndexOf("-") + 1) & " " & t) _
                          .Zip(PaginasJ09J16.Reporte(b.Html, "descripcionControl"), Function(s, c) s & " " & c).OrderBy(Function(x) x)
        b.Enviar(V(marca("Cartera"), "on", marca("Centro"), "on"), "btnReporte").SinFalla()
        Assert.Equal({"Cartera Inspeccion Arqueo de caja", "Tesoreria-Oficina Centro-Norte Observacion Conciliacion bancaria"}, impreso())
        b.Abrir(lista).SinFalla()
        Assert.Equal({marca("Cartera"), marca("Centro")}, b.Campos().Keys.Where(Function(k) k.EndsWith("$chkSitio")).Select(Function(k) k.Substring(k.IndexOf("gvAreas"))))
        b.Enviar(V(marca("Cartera"), Nothing), "btnReporte").SinFalla()
        Assert.Equal({"Tesoreria-Oficina Centro-Norte Observacion Conciliacion bancaria"}, impreso())
        Assert.Equal(sitios, b.Filas("gvAreasYOficinasPruebas").Skip(1).Select(Function(f) f(1)))
        ' a postback that stays on the page (the breadcrumb's "Etapa 6") shows the same report again
        b.Pulsar("lnkRuta3").SinFalla()
        Assert.Equal({"Tesoreria-Oficina Centro-Norte Observacion Conciliacion bancaria"}, impreso())
    End Sub

End Class

' J48 Audit stage 6: execute tests - checklists, non-compliance reasons, evaluation, test findings
<Collection("Sitio")>
Public Class J48_EjecucionPruebasCumplimiento

    ' Two non-compliance reasons are entered; the site's checklist is answered control by control: "always"
    ' is saved at once, "sometimes" asks for its reasons (saving none is refused). The answered site is
    ' finished, a reason in use cannot be deleted, and the evaluation gives the site's threat 80 % with a
    ' finding, which the test findings list offers to document.
    <Fact>
    Public Sub LaListaRespondidaConSusMotivosDaElCumplimientoYElHallazgoDelSitio()
        Dim sitio = EtapasFinales.NuevaPruebaCumplimiento(148000, "040406")
        Const estudio As Integer = 148001
        Etapas5y6.NuevaAuditoria(estudio, "0404060106")
        Dim motivos = Etapas5y6.Ruta("audEjecutarAuditoria/EjecutarAuditoriaE6/ListarMotivosIncumplimiento.aspx", estudio, "0404060201")
        Dim b = New Navegador().Entrar().Abrir(motivos).SinFalla()
        For Each motivo In {"Falta de personal", "Sin procedimiento escrito"}
            b.Enviar(boton:="btnAgregarMotivo").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtDescripcion", motivo}}, "btnGuardar").SinFalla()
        Next
        Assert.Equal({"Falta de personal", "Sin procedimiento escrito"}, b.Filas("gvListaMotivosIncumplimiento").Skip(1).Select(Function(f) f(1)))

        Dim lista = Etapas5y6.Ruta("ResponderCuestionario.aspx", estudio, "0404060201")
        b.Abrir(lista).SinFalla()
        Assert.Equal({"148001", "148002"}, b.Filas("gvControlesRespuesta").Skip(1).Select(Function(f) f(0)))
        Assert.Contains("148001-Cartera", b.Opciones("drpSitio").Single().Item2)
        b.Enviar(New Dictionary(Of String, String) From {{"gvControlesRespuesta$ctl02$drpRespuesta", "1"}}, objetivo:="gvControlesRespuesta$ctl02$drpRespuesta").SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"gvControlesRespuesta$ctl03$drpRespuesta", "3"}}, objetivo:="gvControlesRespuesta$ctl03$drpRespuesta").SinFalla()
        Assert.Contains("AsignarMotivos.aspx", b.Url.ToString())
        b.Enviar(boton:="btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoMotivosseleccionados"))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaMotivos$ctl02$chkSeleccionMotivo", "on"}}, "btnAgregar").SinFalla()
        Assert.Contains("lblExito", b.Html)

        b.Abrir(lista).SinFalla()
        Assert.Equal({"1", "3"}, {"02", "03"}.Select(Function(n) b.Campos()("ctl00$ContenidoPrincipal$gvControlesRespuesta$ctl" & n & "$drpRespuesta")))
        Assert.Equal("T", CStr(Bd.Valor("SELECT EstadoRespondidoCheck FROM SitioCheckList WHERE idSitioSeleccionado = @p0", sitio)))
        b.Abrir(motivos).Pulsar("lnkEliminar", "", 0).SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoquitaMotivo"))
        Assert.Equal(2, b.Filas("gvListaMotivosIncumplimiento").Count - 1)

        b.Abrir(Etapas5y6.Ruta("EvaluarResultadosCumplimientoEtapaSeis.aspx", estudio, "0404060202")).SinFalla()
        Assert.Equal({"10", "8", "80,00"}, b.Filas("gvResultadosEvaluacion")(1).Take(3))
        Assert.Contains("Fraude interno", Etapas5y6.Mensaje(b, "lblDescribeHallazgo"))
        b.Abrir(Etapas5y6.Ruta("ListarHallazgosdePruebas.aspx", estudio, "0404060203")).SinFalla()
        Dim hallazgo = b.Filas("gvListaHallazgosPruebas").Skip(1).Single()
        Assert.Equal("148001", hallazgo(2))
        b.Pulsar("lnkResponder").SinFalla()
        Assert.Contains("EjecutarAuditoriaE5/DocumentarHallazgos.aspx", b.Url.ToString())
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        Assert.Equal("1) Falta de personal", b.Campos()("ctl00$ContenidoPrincipal$txtCausasHallazgo").Trim())
    End Sub

    ' The evaluation page's cleanup of one study's compliance evaluations leaves those of another study.
    <Fact>
    Public Sub LaLimpiezaDeLasEvaluacionesDeUnEstudioDejaLasDeOtro()
        Bd.Ejecutar("DELETE FROM EvaluacionCumplimientoporAmenazaySitio WHERE idEvaluacionCumplimiento = 148901")
        Bd.Ejecutar("DELETE FROM SitioCheckList WHERE idSitioSeleccionado = 148901")
        Bd.Ejecutar("DELETE FROM Sitio WHERE idSitio = 148901")
        Bd.Ejecutar("INSERT INTO Sitio (idSitio, idEstudio, idEtapa) VALUES (148901, 148900, '040406')")
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (148901, 148901)")
        Bd.Ejecutar("INSERT INTO EvaluacionCumplimientoporAmenazaySitio (idEvaluacionCumplimiento, idEstudioAmenaza, idEtapa, idSitioSeleccionado, porcentajeCumplimiento) VALUES (148901, 148901, '040406', 148901, 80)")
        Dim dao As New audDaoCheckList
        dao.QuitaramenazasporSitiodeEvaluacion("040406", "148910")
        Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM EvaluacionCumplimientoporAmenazaySitio WHERE idEvaluacionCumplimiento = 148901")))
    End Sub

End Class

' J49 Audit stage 6: results by site/threat, by area/site, consolidated by area, comparisons, compliance reports
<Collection("Sitio")>
Public Class J49_ResultadosPruebasCumplimiento

    ' The results by site and threat list the finished sites; each shows its threat's compliance with the
    ' protection and residual risk it gives, and takes the auditor's opinion, which finishes the site. The
    ' detailed report's site list refuses to print with no site chosen.
    <Fact>
    Public Sub CadaSitioTerminadoMuestraSuCumplimientoYGuardaLaOpinionDelAuditor()
        Dim sitioA = EtapasFinales.NuevaPruebaCumplimiento(149000, "040406")
        Const estudio As Integer = 149001
        Etapas5y6.NuevaAuditoria(estudio, "0404060203")
        Bd.Ejecutar("DELETE FROM OpinionPruebas WHERE idEstudio = @p0", estudio)
        ' a second finished site of the area and a third that never finished its checklist
        For Each s In {149002, 149003}
            Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (@p0, 149001, @p1, 149001, '040406')", s, estudio)
            Bd.Ejecutar("DELETE FROM SitioCheckList WHERE idSitio = @p0", s)
            Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio, EstadoRespondidoCheck) VALUES (@p0, @p0, @p1)", s, If(s = 149002, "T", "E"))
        Next
        Bd.Ejecutar("UPDATE SitioCheckList SET EstadoRespondidoCheck = 'T' WHERE idSitioSeleccionado = @p0", sitioA)
        Dim evaluacion As New audDaoEvaluacionCumplimiento
        For Each e In {({149001, 30, 4}), ({149002, 0, 5}), ({149003, 10, 5})}
            Dim ev = New Com.Alvozo.LogicaNegocio.DsEvaluacionCumplimiento().TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow()
            ev.idSitioSeleccionado = e(0) : ev.idEstudioAmenaza = 149001 : ev.puntajeMaximoposible = 10 : ev.puntajeobtenido = e(1) \ 10
            ev.porcentajeCumplimiento = e(1) : ev.idRangoPorcentaje = e(2) : ev.idEtapa = "040406"
            evaluacion.GuardarEvaluacion(ev)
        Next

        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ResultadosEvaluacionporSitioyAmenaza.aspx", estudio, "0404060204")).SinFalla()
        Assert.Equal({"149001", "149002"}, b.Opciones("drpSitioSeleccionado").Select(Function(o) o.Item1))
        Dim terminado = b.Opciones("drpSitioSeleccionado")(0).Item2.Substring("149001-Cartera - ".Length)
        Dim fila = b.Filas("gvListaAmenaza")(1)
        Assert.Equal({"149001", "Fraude interno", "30", "4-Deficiente"}, {fila(0), fila(1), fila(5).Split(","c)(0), fila(7)})
        b.Enviar(New Dictionary(Of String, String) From {{"txtopinionAuditor", "Controles de cartera deficientes"}}, "btnguardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(New Dictionary(Of String, String) From {{"drpSitioSeleccionado", "149002"}}, objetivo:="drpSitioSeleccionado").SinFalla()
        ' a 0 % average gives residual risk 5, as the 0-20 % band does for the site's rows
        fila = b.Filas("gvListaAmenaza")(1)
        Assert.Equal({"0", "5-Inexistente", "5", "5"}, {fila(5).Split(","c)(0), fila(7), fila(9), b.Filas("gvListaAmenaza").Last()(9)})
        Assert.Equal("", b.Campos()("ctl00$ContenidoPrincipal$txtopinionAuditor"))
        b.Enviar(New Dictionary(Of String, String) From {{"txtopinionAuditor", "Cumple"}}, "btnguardar").SinFalla()
        Assert.All(b.Opciones("drpSitioSeleccionado"), Sub(o) Assert.NotEqual(terminado, o.Item2.Substring(o.Item2.LastIndexOf(" - ") + 3)))
        Assert.Equal("Controles de cartera deficientes", CStr(Bd.Valor("SELECT opinion FROM OpinionPruebas WHERE idEstudio = @p0 AND idSitioSeleccionado = 149001", estudio)).Trim())

        b.Abrir(Etapas5y6.Ruta("ListaSitiosInFormeE6porSitioAmenazaDetallado.aspx", estudio, "040406020502")).SinFalla()
        Assert.Equal({"149001", "149002"}, b.Filas("gvAreasYOficinasPruebas").Skip(1).Select(Function(f) f(1)).OrderBy(Function(s) s))
        b.Enviar(boton:="btnReporte").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoSitiosSel"))
    End Sub

    ' A user of profile 17 (usuario auditado) who audits zone "Norte" sees the finished site of that zone
    ' and not the one of zone "Sur", audited by another user, even when the page's address carries the
    ' other user's id.
    <Fact>
    Public Sub ElUsuarioAuditadoVeSoloLosSitiosDeSuZonaAunqueLaDireccionTraigaOtroUsuario()
        Const estudio As Integer = 149701
        Bd.Ejecutar("DELETE FROM AuditoresRegionalesporestudio WHERE idEstudioRegional IN (SELECT idEstudioRegional FROM EstudioRegional WHERE idEstudio = @p0) OR idUsuario BETWEEN 149701 AND 149702", estudio)
        Bd.Ejecutar("DELETE FROM EstudioRegional WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM SitioCheckList WHERE idSitio IN (SELECT idSitio FROM Sitio WHERE idEstudio = @p0) OR idSitioSeleccionado BETWEEN 149701 AND 149702", estudio)
        Bd.Ejecutar("DELETE FROM OpinionPruebas WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM Sitio WHERE idEstudio = @p0", estudio)
        For Each sentencia In {"DELETE FROM UsuarioEstudio WHERE idUsuario BETWEEN 149701 AND 149702", "DELETE FROM Usuario WHERE idUsuario BETWEEN 149701 AND 149702",
                               "DELETE FROM EstudioArea WHERE idEstudioArea = 149701", "DELETE FROM AreaOrganizacional WHERE idArea = 149701",
                               "DELETE FROM ZonaGeografica WHERE idZona BETWEEN 149701 AND 149702"}
            Bd.Ejecutar(sentencia)
        Next
        EtapasFinales.NuevoEstudio(estudio, "Auditoria 149700")
        Etapas5y6.NuevaAuditoria(estudio, "0404060203")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (149701, 'Cartera', 1)")
        Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (149701, 149701, @p0)", estudio)
        For Each z In {({149701, "Norte", "j49norte"}), ({149702, "Sur", "j49sur"})}
            Bd.Ejecutar("INSERT INTO ZonaGeografica (idZona, nombreZona, idEmpresa) VALUES (@p0, @p1, 1)", z(0), z(1))
            Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa, idZona) VALUES (@p0, 149701, @p1, 149701, '040406', @p0)", z(0), estudio)
            Bd.Ejecutar("DELETE FROM SitioCheckList WHERE idSitio = @p0", z(0))
            Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio, EstadoRespondidoCheck) VALUES (@p0, @p0, 'T')", z(0))
            Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (@p0, @p1, 'Auditado', @p2, true, 1, 17)", z(0), z(2), z(1))
            Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (@p0, @p0, 1, 17)", z(0))
            Bd.Ejecutar("INSERT INTO EstudioRegional (idEstudioRegional, idEstudio, idEtapa, idRegional) VALUES (@p0, @p1, '040406', @p0)", z(0), estudio)
            Bd.Ejecutar("INSERT INTO AuditoresRegionalesporestudio (idAuditorRegional, idEstudioRegional, idUsuario) VALUES (@p0, @p0, @p0)", z(0))
        Next

        Dim b = New Navegador().Entrar("j49norte").SinFalla()
        b.Abrir("/ResultadosEvaluacionporSitioyAmenaza.aspx?idEmpresa=1&idUsuario=149702&idEstudio=149701&id=0404060204").SinFalla()
        Assert.Equal({"149701"}, b.Opciones("drpSitioSeleccionado").Select(Function(o) o.Item1))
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
    ''' Adds to AuditoriaConHallazgos a second scenario base + 2 "Cobros" with threat base + 3 "Cartera sin
    ''' gestion" (risk 2, protection 4, control "Conciliacion bancaria" identified for it), and one control
    ''' objective per scenario: "Pagos autorizados", over both threats of Pagos and served by their controls
    ''' ("Conciliacion bancaria", "Doble firma"), and "Cobro oportuno", over Cartera sin gestion, with none.
    ''' </summary>
    Public Shared Sub ObjetivosYControles(ByVal baseId As Integer)
        Dim estudio As Integer = baseId + 1, id As Integer = baseId + 1
        Bd.Ejecutar("DELETE FROM EstudioAmenazaObjetivo WHERE idEstudioAmenazaEscenario BETWEEN @p0 AND @p1", baseId, baseId + 999)
        Bd.Ejecutar("DELETE FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(baseId, "EscenarioObjetivoEstudio", "idEscenarioObjetivoEstudio", "EscenarioObjetivo", "idEscenarioObjetivo", "ObjetivoControl", "idObjetivo",
                                  "EstudioEscenarioAmenazaControl", "idControl", "ByPass_EstudioEscenarioAmenazaControl", "idAmenazaControl", "AmenazaControl", "idAmenazaControl", "Control", "idControl")
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Cobros', 1)", id + 1)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id + 1, estudio)
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, 'Cartera sin gestion', 1)", id + 2)
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, 2, 4)", id + 2, estudio)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa, idCosto, idBeneficio, criterio1) VALUES (@p0, @p0, @p1, 4, 1, 1, FALSE)", id + 2, id + 1)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p1)", id + 2, id)
        For Each o In {({id, "Pagos autorizados"}), ({id + 1, "Cobro oportuno"})}
            Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (@p0, @p1, 1)", o(0), o(1))
            Bd.Ejecutar("INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (@p0, @p0, @p0)", o(0))
            Bd.Ejecutar("INSERT INTO EscenarioObjetivoEstudio (idEscenarioObjetivoEstudio, idEscenarioObjetivo, idEstudioEscenario) VALUES (@p0, @p0, @p0)", o(0))
        Next
        For Each c In {({id, "Conciliacion bancaria"}), ({id + 1, "Doble firma"})}
            Bd.Ejecutar("INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) VALUES (@p0, @p1)", id, c(0))
            Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEfectividadControl, idEmpresa) VALUES (@p0, @p1, '', 1, 1, 1, 1)", c(0), c(1))
            Bd.Ejecutar("INSERT INTO EstudioEscenarioAmenazaControl (idControl, idEstudioAmenazaEscenario) VALUES (@p0, @p0)", c(0))
        Next
        Bd.Ejecutar("INSERT INTO EstudioAmenazaObjetivo (idEscenarioObjetivoEstudio, idEstudioAmenazaEscenario) VALUES (@p0, @p1)", id + 1, id + 2)
        Bd.Ejecutar("INSERT INTO AmenazaControl (idAmenazaControl, idAmenaza, idControl) VALUES (@p0, @p0, @p1)", id + 2, id)
        Bd.Ejecutar("INSERT INTO ByPass_EstudioEscenarioAmenazaControl (idAmenazaControl, idEstudioAmenaza, idEstudioEscenario) VALUES (@p0, @p0, @p1)", id + 2, id + 1)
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

    ''' <summary>
    ''' An audit (base + 1) past stage 5 whose threats go to compliance tests: "Fraude interno" (base + 1,
    ''' risk 3, protection 1) in area "Cartera" and "Pagos duplicados" (base + 2, risk 4, protection 2) in
    ''' area "Tesoreria", which has offices "Oficina Centro" and "Oficina Norte"; each threat has one
    ''' control ("Arqueo de caja", "Conciliacion bancaria") in scenario "Cobranza"; techniques "Inspeccion" and
    ''' "Observacion" (type C), post "Auditor de sistemas", auditor "Ana Rojas" and reviewer "Luis Mora".
    ''' </summary>
    Public Shared Sub PruebasCumplimiento(ByVal baseId As Integer)
        Dim estudio As Integer = baseId + 1, id As Integer = baseId + 1
        For Each sentencia In {"DELETE FROM CargosPlanEjecucionPruebas WHERE idDisennoyPlanPruebas IN (SELECT idDisennoyPlanPruebas FROM DisennoyPlanEjecucionPruebas WHERE idEstudio = @p0)",
                         "DELETE FROM DisennoyPlanEjecucionPruebas WHERE idEstudio = @p0",
                         "DELETE FROM tecnicaAuditoriaControl WHERE idTecnicaAuditoriaSeleccionada IN (SELECT idTecnicaAuditoriaSeleccionada FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @p0)",
                         "DELETE FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @p0", "DELETE FROM AreasConOficinasPruebas WHERE idEstudio = @p0",
                         "DELETE FROM SitioCheckList WHERE idSitio IN (SELECT idSitio FROM Sitio WHERE idEstudio = @p0)", "DELETE FROM Sitio WHERE idEstudio = @p0",
                         "DELETE FROM asignarresponsabilidad WHERE idEstudio = @p0"}
            Bd.Ejecutar(sentencia, estudio)
        Next
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario BETWEEN @p0 AND @p1", baseId, baseId + 999)
        EtapasFinales.BorrarRango(baseId, "Usuario", "idUsuario", "TecnicaAuditoria", "id", "EstudioEscenarioAmenazaControl", "idControl", "Control", "idControl",
                                  "EstudioAmenazaArea", "idEstudioAmenazaArea", "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario", "EstudioAmenaza", "idEstudioAmenaza",
                                  "EstudioEscenario", "idEstudioEscenario", "EstudioArea", "idEstudioArea", "Amenaza", "idAmenaza", "Escenario", "idEscenario",
                                  "Oficina", "idOficina", "ZonaGeografica", "idZona", "Cargo", "idCargo", "AreaOrganizacional", "idArea")
        EtapasFinales.NuevoEstudio(estudio, "Auditoria " & baseId)
        NuevaAuditoria(estudio, "0404050803")
        For Each u In {({id, "Ana", "Rojas", 19}), ({id + 1, "Luis", "Mora", 16})}
            Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, idEmpresa, idPerfil, activo) VALUES (@p0, @p1, @p2, @p3, 1, @p4, TRUE)", u(0), "u" & CStr(u(0)), u(1), u(2), u(3))
            Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuario, idEmpresa, idPerfil) VALUES (@p0, 1, @p1)", u(0), u(3))
            Bd.Ejecutar("INSERT INTO asignarresponsabilidad (idEstudio, idEmpresa, idUsuario, porcentaje, costohora) VALUES (@p0, 1, @p1, 50, 0)", estudio, u(0))
        Next
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Cobranza', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (@p0, 'Auditor de sistemas', @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO ZonaGeografica (idZona, nombreZona, idEmpresa) VALUES (@p0, 'Norte', 1)", id)
        For Each a In {({id, "Cartera", "Fraude interno", 3, 1, "Arqueo de caja"}), ({id + 1, "Tesoreria", "Pagos duplicados", 4, 2, "Conciliacion bancaria"})}
            Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", a(0), a(1))
            Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, @p1)", a(0), estudio)
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), a(2))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, @p2, @p3)", a(0), estudio, a(3), a(4))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p1, @p2)", a(0), id, a(4))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p0)", a(0))
            Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEmpresa) VALUES (@p0, @p1, '', 1, 1, 1)", a(0), a(5))
            Bd.Ejecutar("INSERT INTO EstudioEscenarioAmenazaControl (idControl, idEstudioAmenazaEscenario, idFrecuenciaAplicacion) VALUES (@p0, @p0, 1)", a(0))
        Next
        For Each o In {({id, "Oficina Centro"}), ({id + 1, "Oficina Norte"})}
            Bd.Ejecutar("INSERT INTO Oficina (idOficina, nombreOficina, idArea, idZona, creadaPorUsuario) VALUES (@p0, @p1, @p2, @p3, TRUE)", o(0), o(1), id + 1, id)
        Next
        For Each t In {({id, "Inspeccion"}), ({id + 1, "Observacion"})}
            Bd.Ejecutar("INSERT INTO TecnicaAuditoria (id, nombre, descripcion, tipo, idEmpresa) VALUES (@p0, @p1, @p1, 'C', 1)", t(0), t(1))
        Next
    End Sub

End Class
