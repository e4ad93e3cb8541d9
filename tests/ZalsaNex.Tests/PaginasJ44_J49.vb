Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

' J44 Audit stage 5: findings and recommendations
Public Class J44_HallazgosYRecomendaciones

    <Fact>
    Public Sub ElHallazgoAnalizadoValidadoYConRecomendacionesSaleEnElReporteConSusRecomendacionesNumeradas()
        Const estudio As Integer = 144001
        EtapasFinales.BorrarHallazgos(estudio)
        EtapasFinales.NuevoEstudio(estudio, "Auditoria J44")
        Dim dao As New audDaoHallazgos
        ' saving the same threat, scenario and type again only changes the description
        Assert.Equal(1, dao.GuardarHallazgoControlInterno(144001, estudio, 144001, "Claves compartidas", "C", "040405", 0, 0, 0, 1))
        Assert.Equal(1, dao.GuardarHallazgoControlInterno(144001, estudio, 144001, "Claves compartidas entre usuarios", "C", "040405", 0, 0, 0, 1))
        dao.GuardarHallazgoControlInterno(144002, estudio, 144001, "Sin copias de respaldo", "C", "040405", 0, 0, 0, 1)
        dao.GuardarHallazgoControlInterno(144003, estudio, 144002, "Otro escenario", "C", "040405", 0, 0, 0, 1)

        Dim hallazgos = dao.ConsultarHallazgos("040405", estudio, "144001").Tables(0).Rows.Cast(Of DataRow)().ToList()
        Assert.Equal(2, hallazgos.Count)
        Assert.All(hallazgos, Sub(h) Assert.Equal("False", CStr(h("Respondido"))))
        Dim id As Integer = CInt(hallazgos.First(Function(h) CInt(h("idAmenaza")) = 144001)("idHallazgo"))
        Assert.Equal("Claves compartidas entre usuarios", CStr(hallazgos.First(Function(h) CInt(h("idHallazgo")) = id)("descripcionHallazgo")))

        Assert.Equal(1, dao.GuardarAnalisisdeHallazgoControlInterno("Sin politica de claves", 1, "Acceso indebido", "", "ISO 27001", "1", Today, id, "Detalle del hallazgo"))
        Dim datos = dao.ConsultarDatosHallazgos("040405", estudio, CStr(id)).Tables(0).Rows(0)
        Assert.Equal("True", CStr(datos("Respondido")))
        Assert.Equal(0, CInt(datos("idEstandarComparacion")))
        Assert.Equal("E", CStr(datos("Estado")))

        Dim recomendaciones As New audDaoRecomendacionesHallazgos
        recomendaciones.GuardarRecomendacionHallazgoAuditoria(0, id, "Politica", "Definir la politica de claves", 1, 1, 1)
        recomendaciones.GuardarRecomendacionHallazgoAuditoria(0, id, "Capacitar", "Capacitar", 2, 1, 1)
        Dim lista = recomendaciones.ConsultarrecomendacionesHallazgos(CStr(id)).Tables(0)
        Assert.Equal(2, lista.Rows.Count)
        Dim idCapacitar As Integer = CInt(lista.Select("descripcion = 'Capacitar'")(0)("idRecomendacion"))
        ' editing keeps the same recommendation
        recomendaciones.GuardarRecomendacionHallazgoAuditoria(idCapacitar, id, "Capacitar", "Capacitar a los usuarios", 2, 1, 1)
        Assert.Equal("Media", CStr(recomendaciones.ConsultarrecomendacionesHallazgos(CStr(id), CStr(idCapacitar)).Tables(0).Rows(0)("descripcionprioridad")))

        Dim reporte = Sub(r As Com.Alvozo.Reportes.Hallazgos)
                          r.IdEmpresa = 1 : r.IdEstudio = estudio : r.IdEtapa = "040405"
                      End Sub
        Dim sinValidar As New Com.Alvozo.Reportes.Hallazgos()
        reporte(sinValidar)
        Assert.DoesNotContain("Claves compartidas entre usuarios", EtapasFinales.Renderizar(sinValidar))

        Assert.Equal(1, New audDaoValidacionHallazgo().GuardarValidacionHallazgoAuditoria(id, Today, "1", "Aceptado", 0, 0))
        Dim validado As New Com.Alvozo.Reportes.Hallazgos()
        reporte(validado)
        Dim html = EtapasFinales.Renderizar(validado)
        Assert.Contains("Claves compartidas entre usuarios", html)
        Assert.Contains("1) Definir la politica de claves" & vbCrLf & "2) Capacitar a los usuarios", html)
        Assert.DoesNotContain("Sin copias de respaldo", html)

        recomendaciones.EliminarRecomendacion(idCapacitar)
        Assert.Equal(1, recomendaciones.ConsultarrecomendacionesHallazgos(CStr(id)).Tables(0).Rows.Count)
    End Sub

End Class

' J45 Audit stage 5: consolidated protection (PE/SAPE) and control-objective coverage reports
Public Class J45_ConsolidadoProteccionExistente

    <Fact>
    Public Sub ElConsolidadoPorEscenarioPromediaRiesgoYProteccionDeSusAmenazasYListaSusHallazgos()
        Const estudio As Integer = 145001
        EtapasFinales.BorrarHallazgos(estudio)
        EtapasFinales.BorrarRango(145000, "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario", "EstudioAmenaza", "idEstudioAmenaza",
                                  "EstudioEscenario", "idEstudioEscenario", "Amenaza", "idAmenaza", "Escenario", "idEscenario")
        EtapasFinales.NuevoEstudio(estudio, "Auditoria J45")
        For Each e In {145001, 145002}
            Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, @p1, 1)", e, "Escenario " & e)
            Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", e, estudio)
        Next
        ' scenario 145001: risks 4 and 5, protections 2 and 3 -> averages 4.5 and 2.5, rounded to 5 and 3
        ' scenario 145002: risk 2, protection 4
        For Each a In {({145001, 145001, 4, 2}), ({145002, 145001, 5, 3}), ({145003, 145002, 2, 4})}
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), "Amenaza " & a(0))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente) VALUES (@p0, @p0, @p1, 1, TRUE, @p2)", a(0), estudio, a(2))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p1, @p2)", a(0), a(1), a(3))
        Next
        Dim hallazgos As New audDaoHallazgos
        hallazgos.GuardarHallazgoControlInterno(145001, estudio, 145001, "Sin monitoreo", "C", "040405", 145001, 145001, 145001, 1)
        Dim idHallazgo = CInt(Bd.Valor("SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0", estudio))

        Dim reporte As New Com.Alvozo.Reportes.ReporteConsolidadoPEporEscenario()
        reporte.IdEmpresa = 1
        reporte.IdEstudio = estudio
        Dim filas = EtapasFinales.Filas(EtapasFinales.Renderizar(reporte)).ToDictionary(Function(f) CInt(f("idEscenario")))
        Assert.Equal(2, filas.Count)
        Assert.Equal("5", filas(145001)("valorRiesgoInherente"))
        Assert.Equal("3", filas(145001)("valorProteccion"))
        Assert.Equal("3", filas(145001)("valorriesgoresidual"))
        Assert.Equal("5-Muy alto", filas(145001)("RiesgoInherente"))
        Assert.Equal("Aceptable", filas(145001)("proteccionExistente"))
        Assert.Equal(vbCrLf & "1) " & idHallazgo & "- Sin monitoreo", filas(145001)("Hallazgo"))
        Assert.Equal("2", filas(145002)("valorriesgoresidual"))
        Assert.Equal("verde", filas(145002)("colorNivel"))
        Assert.Equal(EtapasFinales.Idioma("NoHallazgosparaEscenarios"), filas(145002)("Hallazgo"))
    End Sub

End Class

' J46 Delivery letters and internal-control reports (stages 5-7)
Public Class J46_CartasDeEntrega

    <Fact>
    Public Sub LaCartaDeCadaSitioGuardaSuRemitenteDestinoYValidacionYElReporteLaRedacta()
        Const estudio As Integer = 146001
        Bd.Ejecutar("DELETE FROM CartadeEntrega WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(146000, "Cargo", "idCargo", "AreaOrganizacional", "idArea")
        EtapasFinales.NuevoEstudio(estudio, "Auditoria J46")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", 146001, "Auditoria interna")
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (@p0, @p1, @p0, 1)", 146001, "Jefe de auditoria")

        Dim dao As New audDaoCartaAuditoria
        Dim nivel = CStr(dao.ConsultarNivelCartaEntrega("040406020501").Tables(0).Rows(0)("NivelInforme"))
        Assert.Equal("SA", nivel)
        ' one letter per test site; saving the first site's sender again updates it
        Assert.Equal(1, dao.GuardarCartaAuditoriaControlInterno("040406", "Cali", New Date(2026, 3, 9, 15, 45, 0), "Ana", 146001, 1, estudio, "Grupo A", nivel, 146001, 0, 0))
        Assert.Equal(1, dao.GuardarCartaAuditoriaControlInterno("040406", "Bogota", New Date(2026, 3, 10), "Ana", 146001, 1, estudio, "Grupo A", nivel, 146001, 0, 0))
        Assert.Equal(1, dao.GuardarCartaAuditoriaControlInterno("040406", "Medellin", New Date(2026, 3, 11), "Luis", 146001, 1, estudio, "Grupo B", nivel, 146002, 0, 0))
        Assert.Equal(1, dao.GuardarCartaAuditoriaDestinoControlInterno("040406", "1", 0, 146001, "Bogota", "2", 1, estudio, nivel, 146001, 0, 0))
        Assert.Equal(1, dao.GuardarTextoCartaAuditoriaControlInterno("040406", 0, "Presentamos", "Evaluar el control", 0, 1, estudio, "Enero a marzo", nivel, 146001, 0, 0))
        Assert.Equal(1, dao.GuardarValidacionInformeCartaAuditoriaControlInterno("040406", "146001", New Date(2026, 3, 20), 1, estudio, nivel, 146001, 0, 0))
        Dim carta = dao.ConsultardatosGeneralCartaEntrega("040406", 1, estudio, 146001, 0, nivel).Tables(0)
        Assert.Equal(1, carta.Rows.Count)
        Assert.Equal("Enero a marzo", CStr(carta.Rows(0)("periodoRevisado")))

        Dim reporte As New Com.Alvozo.Reportes.CartaEntrega()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = estudio : reporte.IdEtapa = "040406"
        reporte.IdSitioSeleccionado = 146001 : reporte.IdEstudioArea = 0 : reporte.IdFechaCorte = 0 : reporte.NivelInforme = nivel
        Dim html = EtapasFinales.Renderizar(reporte)
        Dim fila = EtapasFinales.Filas(html).Single()
        Assert.Equal(Com.Alvozo.Reportes.CartaEntrega.sennor(), fila("para"))
        Assert.Equal(Com.Alvozo.Reportes.CartaEntrega.Final(), fila("EstadoInforme"))
        Assert.Equal("Bogota", fila("ciudadorigen"))
        Assert.Contains("Bogota, 10/03/2026", html)
        Assert.Contains("Jefe de auditoria, " & Com.Alvozo.Reportes.CartaEntrega.ParrafoValidacionCentral() & " 20/03/2026", html)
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
