Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

' J09 Priorización externa: responder los cuestionarios de las entidades
Public Class J09_CuestionariosEntidades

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

End Class

' J10 Priorización externa: resultados, nivel de seguridad, exposición al riesgo, matriz del plan
Public Class J10_PriorizacionExterna

    ' Three entities of sector 4: 110001 and 110002 answered every factor, 110003 did not.
    Private Shared Function Preparar() As Integer
        Dim anno = PlanAnualPruebas.AnnoActual()
        For Each borrar In {"DELETE FROM HistoricoExpoARiesgos WHERE idEmpresaAuditora = 110000", "DELETE FROM HistoricoExpoARiesgosFactor WHERE idEmpresaAuditora = 110000",
                            "DELETE FROM FactorRiesgoCategoria WHERE idEmpresaAuditora = 110000", "DELETE FROM ModeloCategoria WHERE idEmpresa = 110000",
                            "DELETE FROM CategoriaRiesgo WHERE idEmpresa = 110000",
                            "DELETE FROM HistoricoNivelSeguridad WHERE idEmpresaAuditora = 110000", "DELETE FROM RespuestaFactorRiesgoEntidadAud WHERE idEmpresa = 110000",
                            "DELETE FROM FactorRiesgoEntidadAuditada WHERE idEmpresaAuditora = 110000", "DELETE FROM RespuestaFactor WHERE idRespuestaFactor BETWEEN 110000 AND 110999",
                            "DELETE FROM factorRiesgoSector WHERE idEmpresa = 110000", "DELETE FROM FactorRiesgo WHERE idEmpresa = 110000",
                            "DELETE FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 110000", "DELETE FROM Empresa WHERE idEmpresa BETWEEN 110000 AND 110999"}
            Bd.Ejecutar(borrar)
        Next
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (110000, 'Auditora J10', false)")
        For Each e In {110001, 110002, 110003}
            Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan) VALUES (@p0, @p1, 4, 110000, true)", e, "Entidad J10 " & e)
            Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnual (idEmpresa, idEmpresaSel, annoFiscal, idSector) VALUES (110000, @p0, @p1, 4)", e, anno)
        Next
        ' factor 110001 takes several answers (its maximum is its weight, 40); 110002 one (60 x best answer 100%)
        For Each f In {New With {.id = 110001, .unica = False, .pond = 40}, New With {.id = 110002, .unica = True, .pond = 60}}
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (@p0, 110000, 'Factor J10', @p1)", f.id, f.unica)
            Bd.Ejecutar("INSERT INTO factorRiesgoSector (idFactorRiesgo, idSector, idEmpresa, annoFiscal, ponderacion) VALUES (@p0, 4, 110000, @p1, @p2)", f.id, anno, f.pond)
        Next
        For Each r In {New With {.id = 110011, .f = 110001, .peso = 30}, New With {.id = 110012, .f = 110001, .peso = 50},
                       New With {.id = 110021, .f = 110002, .peso = 100}, New With {.id = 110022, .f = 110002, .peso = 20}}
            Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (@p0, @p1, 'R', @p2)", r.id, r.f, r.peso)
        Next
        ' the answers as the questionnaire stored them: entity, factor, weight obtained, answers ticked
        Dim respondida = Sub(entidad As Integer, factor As Integer, peso As Decimal, respuestas As Integer())
                             Dim id = entidad * 10 + factor Mod 10
                             Bd.Ejecutar("INSERT INTO FactorRiesgoEntidadAuditada (idFactorRiesgoEntidad, idFactorRiesgo, idEmpresaAuditada, idEmpresaAuditora, annoFiscal, pesoObtenidoFactor) VALUES (@p0, @p1, @p2, 110000, @p3, @p4)", id, factor, entidad, anno, peso)
                             For Each r In respuestas
                                 Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoEntidadAud (idFactorRiesgoEntidad, idRespuestaFactor, annoFiscal, idEmpresa) VALUES (@p0, @p1, @p2, 110000)", id, r, anno)
                             Next
                         End Sub
        respondida(110001, 110001, 32, {110011, 110012})
        respondida(110001, 110002, 60, {110021})
        respondida(110002, 110001, 12, {110011})
        respondida(110002, 110002, 12, {110022})
        respondida(110003, 110001, 40, {110011, 110012})
        respondida(110003, 110002, 0, {})
        Return anno
    End Function

    <Fact>
    Public Sub LasEntidadesConTodoRespondidoSeOrdenanPorPuntajeConSuNivelDeSeguridad()
        Dim anno = Preparar()
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim resultado = servicio.ConsultarResultadosPriorizacionSegunNivelSeguridad(4, 110000, anno).TblHistoricoNivelSeguridad.Rows.Cast(Of DataRow)().ToList()
        Assert.Equal({110001, 110002}, resultado.Select(Function(r) CInt(r("idEmpresa"))).ToArray())
        Assert.Equal({92D, 24D}, resultado.Select(Function(r) CDec(r("porcentajeObtenido"))).ToArray())
        Assert.Equal({"Alto", "Bajo"}, resultado.Select(Function(r) CStr(r("nivelSeguridad"))).ToArray())
        Assert.Equal({1, 2}, resultado.Select(Function(r) CInt(r("ranking"))).ToArray())
    End Sub

    ' Exposure to risk: each factor's weight obtained is spread over the plan's categories by the
    ' category weights; an entity's share is its total impact over the sector's total.
    <Fact>
    Public Sub LaExposicionAlRiesgoReparteLosPesosPorCategoriaYPriorizaPorParticipacion()
        Dim anno = Preparar()
        For i = 1 To 2
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 110000, 110001, 'Categoría J10')", 110000 + i)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p0, 110001, 110000, @p1, 2)", 110000 + i, anno)
        Next
        For Each w In {New With {.f = 110001, .c = 110001, .peso = 50}, New With {.f = 110001, .c = 110002, .peso = 50},
                       New With {.f = 110002, .c = 110001, .peso = 25}, New With {.f = 110002, .c = 110002, .peso = 75}}
            Bd.Ejecutar("INSERT INTO FactorRiesgoCategoria (idFactorRiesgo, idModeloCategoria, pesoCategoriaFactor, idSector, annoFiscal, idEmpresaAuditora) VALUES (@p0, @p1, @p2, 4, @p3, 110000)", w.f, w.c, w.peso, anno)
        Next
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        servicio.CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(4, 110000, anno, 2, 110000)
        servicio.CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(4, 110000, anno, 110000)

        ' 110001: factor 110001 32 x (50% + 50%) = 32, factor 110002 60 x (25% + 75%) = 60; 110002: 12 + 12
        Dim factores = Bd.Nueva()
        Dim porFactor As New DataSet
        factores.ExecuteQuery(porFactor, "SELECT idFactorRiesgo, impactoExpoRiesgo, ranking FROM HistoricoExpoARiesgosFactor WHERE idEmpresaAuditada = 110001 AND idEmpresaAuditora = 110000 ORDER BY idFactorRiesgo", CommandType.Text, New CmdParameter() {})
        factores.Close()
        Assert.Equal({32D, 60D}, porFactor.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("impactoExpoRiesgo"))).ToArray())
        Assert.Equal({2, 1}, porFactor.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("ranking"))).ToArray())

        Dim entidades = servicio.ConsultarResultadosPriorizacionSegunExpoARiesgos(4, 110000, anno).TblHistoricoExpoARiesgos.Rows.Cast(Of DataRow)().ToList()
        Assert.Equal({110001, 110002}, entidades.Select(Function(r) CInt(r("idEmpresa"))).ToArray())
        Assert.Equal({79.31D, 20.69D}, entidades.Select(Function(r) Math.Round(CDec(r("porcentajeObtenido")), 2)).ToArray())
        Assert.All(entidades, Sub(r) Assert.Equal(116D, CDec(r("puntajeMaximoPosible"))))
    End Sub

End Class

' J11 Plan externo: seleccionar entidades, detallar el plan, programar y generar el plan
Public Class J11_PlanExterno

    Private Shared Function Trabajo(ByVal nombre As String, ByVal entidad As Integer) As DsTrabajoAudCandidato
        Dim ds As New DsTrabajoAudCandidato
        Dim t = ds.TblTrabajoAudCandidato.NewTblTrabajoAudCandidatoRow()
        t.idTrabajoAudCandidato = 0 : t.nombreTrabajo = nombre : t.alcance = "Cartera" : t.cantidadAuditores = 2
        t.duracionEstimada = 160 : t.fechaInicio = New Date(2026, 3, 2) : t.horasDiariasLab = 8 : t.valorHora = 50
        t.diasFeriados = 1 : t.idEmpresaAuditada = entidad : t.responsable = "Supervisor" : t.Accion = ""
        ds.TblTrabajoAudCandidato.AddTblTrabajoAudCandidatoRow(t)
        Return ds
    End Function

    <Fact>
    Public Sub LasEntidadesElegidasSeProgramanYSuTrabajoCalculaFechaFinYCosto()
        Dim anno = PlanAnualPruebas.AnnoActual()
        For Each borrar In {"DELETE FROM TrabajoAudCandidato WHERE idEmpresaAuditora = 111000", "DELETE FROM EmpresasSeleccionadasPlanAnualprograma WHERE idEmpresa = 111000",
                            "DELETE FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 111000", "DELETE FROM Empresa WHERE idEmpresa = 111000 OR idEmpresaAuditora = 111000"}
            Bd.Ejecutar(borrar)
        Next
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (111000, 'Auditora J11', false)")
        ' the entities get ids the database gives (the selection column holds a small integer)
        Dim e1, e2 As Integer
        For Each nombre In {"Entidad J11 A", "Entidad J11 B"}
            Dim e = CInt(Bd.Valor("INSERT INTO Empresa (nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan) VALUES (@p0, 2, 111000, true); SELECT SCOPE_IDENTITY()", nombre))
            Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnual (idEmpresa, idEmpresaSel, annoFiscal, idSector) VALUES (111000, @p0, @p1, 2)", e, anno)
            If e1 = 0 Then e1 = e Else e2 = e
        Next
        Dim dao As New audDaoTrabajoCandidatoAud
        Dim sel = New DsEmpresaAuditoria().TblEmpresaAuditoria.NewTblEmpresaAuditoriaRow()
        sel.idEmpresaSel = e1 : sel.idSector = 2 : sel.idEmpresa = 111000 : sel.annoFiscal = anno
        dao.InsertarempresaAuditoriaSeleccionada(sel)
        Dim programa = dao.ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma(2, 111000, anno).TblEmpresa.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idEmpresa")), Function(r) CInt(r("empresaseleccionplan")))
        Assert.Equal(2, programa.Count)
        Assert.Equal(e1, programa(e1))
        Assert.Equal(0, programa(e2))

        ' 160 h / 8 h a day / 2 auditors = 10 days = 2 weeks -> 14 calendar days + 1 holiday
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim id = servicio.GuardarDatosbasicosTrabajoCandidatoAud(Trabajo("Auditoría de cartera J11", e1), anno, 111000)
        Dim guardado = servicio.ConsultarDatosBasicosTrabajoCandidatoAuditoria(id).TblTrabajoAudCandidato(0)
        Assert.Equal(New Date(2026, 3, 17), guardado.fechaFin)
        Assert.Equal(15, guardado.diasCalendario)
        Assert.Equal(8000D, guardado.costosPersonal)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarDatosbasicosTrabajoCandidatoAud(Trabajo("Auditoría de cartera J11", e1), anno, 111000))

        servicio.EliminarEmpresaAuditoriaSeleccionada(2, anno, 111000, e1)
        Assert.Equal(0, CInt(dao.ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma(2, 111000, anno).TblEmpresa.Select("idEmpresa = " & e1)(0)("empresaseleccionplan")))
    End Sub

End Class

' J12 Plan externo: seguimiento de las auditorías planeadas
Public Class J12_SeguimientoExterno

    ' as the page saves a follow-up: the state comes from the percentage (0 I, 1-99 E, 100 T)
    Private Shared Sub Seguimiento(ByVal anno As Integer, ByVal trabajo As Integer, ByVal entidad As Integer, ByVal avance As Integer, ByVal estado As String, ByVal fecha As Date)
        Dim ds As New DsSeguimientoExternas
        Dim s = ds.TblSeguimiento.NewTblSeguimientoRow()
        s.idTrabajoAuditoria = trabajo : s.idEmpresa = entidad : s.fechaseguimiento = fecha : s.porcentajeAvance = avance
        s.descripcionAvance = "Avance " & avance : s.comentarios = "" : s.idSupervisor = 1 : s.estado = estado
        ds.TblSeguimiento.AddTblSeguimientoRow(s)
        Call New audDaoSeguimiento().GuardarSeguimientoExternas(ds, 112000, anno)
    End Sub

    <Fact>
    Public Sub ElEstadoDeCadaTrabajoEsElDeSuUltimoSeguimiento()
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM seguimientoEmpresas WHERE idEmpresaAuditora = 112000")
        Bd.Ejecutar("DELETE FROM TrabajoAudCandidato WHERE idEmpresaAuditora = 112000")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa BETWEEN 112000 AND 112999")
        For Each e In {112001, 112002}
            Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idEmpresaAuditora, pertenecePlan) VALUES (@p0, @p1, 1, 112000, true)", e, "Entidad J12 " & e)
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidato (idTrabajoAudCandidato, idEmpresaAuditada, idEmpresaAuditora, annofiscal, nombreTrabajo) VALUES (@p0, @p0, 112000, @p1, @p2)", e, anno, "Trabajo J12 " & e)
        Next
        Dim hoy = Date.Today.AddHours(9)
        Seguimiento(anno, 112001, 112001, 30, "E", hoy.AddDays(-2))
        Seguimiento(anno, 112001, 112001, 100, "T", hoy)
        Seguimiento(anno, 112002, 112002, 0, "I", hoy.AddDays(-1))

        Dim dao As New audDaoSeguimiento
        Dim primero = dao.ReporteEstadoSeguimientosExternas(anno, 112000, "112001").TblSeguimiento
        Assert.Equal(1, primero.Count)
        Assert.Equal("T", primero(0).estado)
        Assert.Equal(100, CInt(primero(0).porcentajeAvance))
        Dim todos = dao.ReporteEstadoSeguimientosExternas(anno, 112000).TblSeguimiento.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("nombreTrabajo")), Function(r) CStr(r("estado")))
        Assert.Equal(2, todos.Count)
        Assert.Equal("I", todos("Trabajo J12 112002"))
        Assert.Empty(dao.ReporteEstadoSeguimientosExternas(anno, 112000, "112999").TblSeguimiento)
    End Sub

End Class

' J13 Plan interno: trabajos de auditoría auditables
Public Class J13_TrabajosAuditoria

    <Fact>
    Public Sub LosTrabajosDelTipoSeEligenParaPriorizarYSalenEnElReporte()
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM TrabajoAuditoriaSeleccionadoparaPriorizar WHERE idEmpresa = 113000")
        Bd.Ejecutar("DELETE FROM TrabajoAuditoria WHERE idEmpresa = 113000")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa = 113000")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (113000, 'Empresa J13', false)")
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim guardar = Function(id As Integer, nombre As String)
                          Dim ds As New DsTrabajosAuditoria
                          Dim t = ds.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow()
                          t.idTrabajoAuditoria = id : t.idEmpresa = 113000 : t.NombreTrabajoAuditoria = nombre : t.DetalleTrabajoAuditoria = ""
                          t.idTipoAuditoria = 1 : t.AnnoFiscal = anno : t.idProcesoEmpresa = 0
                          ds.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(t)
                          Return CInt(servicio.GuardarTrabajoAuditoria(ds))
                      End Function
        Dim ids = {"Compras", "Nómina", "Tesorería"}.Select(Function(n) guardar(0, n)).ToList()
        Dim dao As New audDaoTrabajoAuditoria
        Dim lista = dao.ConsultarTrabajosAuditoriaPoridTipoAuditoria(1, 113000, anno).TblTrabajosAuditoria
        Assert.Equal(3, lista.Count)
        For Each fila In lista.Rows.Cast(Of DsTrabajosAuditoria.TblTrabajosAuditoriaRow)().Where(Function(f) f.idTrabajoAuditoria <> ids(2))
            dao.GuardartrabajosSeleccionados(fila, anno, 113000)
        Next
        guardar(ids(0), "Compras y pagos")

        Dim elegidos = dao.ConsultarTrabajosAuditoriaPoridTipoAuditoria(1, 113000, anno).TblTrabajosAuditoria.Select("trabajoseleccionplan <> 0", "idTrabajoAuditoria")
        Assert.Equal({ids(0), ids(1)}, elegidos.Select(Function(r) CInt(r("idTrabajoAuditoria"))).ToArray())
        Assert.Equal("Compras y pagos", CStr(elegidos(0)("NombreTrabajoAuditoria")))

        Dim reporte As New Com.Alvozo.Reportes.TrabajoAuditoria()
        reporte.IdEmpresa = 113000 : reporte.AnnoFiscal = anno
        Dim filas = PlanAnualPruebas.Filas(PlanAnualPruebas.Renderizar(reporte))
        Assert.Equal({"Compras y pagos", "Nómina"}, filas.Select(Function(f) f("NombreTrabajoAuditoria")).OrderBy(Function(n) n).ToArray())

        dao.EliminarTrabajosSeleccionados(113000, anno, 1, ids(1))
        Assert.Single(dao.ConsultarTrabajosAuditoriaPoridTipoAuditoria(1, 113000, anno).TblTrabajosAuditoria.Select("trabajoseleccionplan <> 0"))
    End Sub

End Class

' J14 Internal prioritization: security-level questionnaires, risk exposure results, plan matrix
<Collection("TrabajosJ14_J31")>
Public Class J14_PriorizacionInterna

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

    <Fact>
    Public Sub LaMatrizDelPlanPorTrabajoOrdenaLosTrabajosYDaSuParticipacion()
        ' the year of the seed's fiscal year, which the report header shows
        Dim anno = Date.Today.Year
        J14J31.MatrizInterna(114000, anno)
        Dim reporte As New Com.Alvozo.Reportes.MatizPlanAnualporTipoAuditoriaTrabajo()
        reporte.AnnoFiscal = anno : reporte.IdTipoAuditoria = 114000 : reporte.IdEmpresa = 1
        Dim filas = J14J31.FilasReporte(J14J31.Renderizar(reporte))
        Assert.Equal(2, filas.Count)
        ' Nomina 88 points, Tesoreria 18, each against the 106 of the type (the report's share column); Compras has no answers
        Assert.Contains("<td>Nomina 114000</td><td>106</td>", filas(0))
        Assert.Contains("<td>88.00</td>", filas(0))
        Assert.Contains("<td>Tesoreria 114000</td><td>106</td>", filas(1))
        Assert.Contains("<td>18.00</td>", filas(1))

        ' ReporteResultadosExpoARiesgosFactor: Nomina's points by factor, 60% of 80 and 40% of 100
        Dim factores As New Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosFactor()
        factores.IdEmpresa = 1 : factores.IdTrabajoAuditoria = 114002 : factores.IdTipoAuditoria = 114000 : factores.AnnoFiscal = anno
        filas = J14J31.FilasReporte(J14J31.Renderizar(factores))
        Assert.Equal(2, filas.Count)
        Assert.Contains("<td>Factor 114101</td><td></td><td>48.00</td>", filas(0))
        Assert.Contains("<td>Factor 114102</td><td></td><td>40.00</td>", filas(1))
    End Sub

End Class

' J15 Internal plan: select jobs, detail plan, annual schedule, programme and generate plan
<Collection("TrabajosJ14_J31")>
Public Class J15_PlanInterno

    <Fact>
    Public Sub LosTrabajosElegidosSeDetallanConSusFechasYSoloElQueNoTieneDetalleSeQuita()
        J14J31.Borrar("DELETE FROM TrabajoAudCandidatoInternas WHERE idTrabajoAudCandidato BETWEEN 115000 AND 115999",
               "DELETE FROM TrabajoAuditoriaSeleccionado WHERE idTrabajoAuditoria BETWEEN 115000 AND 115999",
               "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN 115000 AND 115999")
        Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (115001, 1, 115000, 'J15 Tesoreria'), (115002, 1, 115000, 'J15 Nomina')")
        ' SeleccionTrabajo: the checked jobs
        Dim candidato As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud()
        Dim elegidos As New DsTrabajosAuditoria
        For Each id In {115001, 115002}
            Dim fila = elegidos.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow()
            fila.idTrabajoAuditoria = id : fila.idTipoAuditoria = 115000 : fila.idEmpresa = 1 : fila.seleccionado = True : fila.trabajoSeleccionado = 0
            elegidos.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(fila)
            candidato.InsertarTrabajoAuditoriaSeleccionado(fila, 2115)
        Next
        Dim trabajos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria()
        Assert.Equal({"J15 Nomina", "J15 Tesoreria"}, trabajos.ConsultartrabajosSeleccionados(1, 2115).TblTrabajosAuditoria.Rows.Cast(Of DataRow)().Select(Function(t) CStr(t("NombreTrabajoAuditoria"))).OrderBy(Function(n) n).ToArray())

        ' DetallarPlanInterno: 80 hours at 8 a day from Monday 2115-02-04 and 2 holidays
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim detalle = J14J31.ConFila(New DsTrabajoAudCandidato, "idTrabajoAudCandidato", 115001, "nombreTrabajo", "J15 Tesoreria", "alcance", "Caja y bancos", "cantidadAuditores", 2,
                                     "duracionEstimada", 80D, "fechaInicio", New DateTime(2115, 2, 4), "horasDiariasLab", 8D, "diasFeriados", 2, "responsable", "", "Accion", "Insertar")
        servicio.GuardarDatosbasicosTrabajoCandidatoAudInternas(detalle, 2115, 1)
        Dim guardado = candidato.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(115001, 2115, 1).TblTrabajoAudCandidato(0)
        Assert.Equal(10, guardado.duracionDias)
        Assert.Equal(14, guardado.diasCalendario)
        Assert.Equal(New DateTime(2115, 2, 18), guardado.fechaFin)
        Assert.Equal(New DateTime(2115, 2, 20), guardado.fechaFinConFeriados)

        ' the job with detail stays selected; the other one is taken out of the plan
        Assert.Equal(0, candidato.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(115002, 2115, 1).TblTrabajoAudCandidato.Count)
        servicio.EliminarTrabajosAuditoriaSeleccionados(115000, 1, 2115, 115002)
        Assert.Equal({"J15 Tesoreria"}, trabajos.ConsultartrabajosSeleccionados(1, 2115).TblTrabajosAuditoria.Rows.Cast(Of DataRow)().Select(Function(t) CStr(t("NombreTrabajoAuditoria"))).ToArray())
    End Sub

    ' SeleccionTrabajo: the jobs of the type in order of their risk exposure, from the answers and the category weights
    <Fact>
    Public Sub LosTrabajosSeOrdenanPorSuExposicionSegunRespuestasYPesosDeCategoria()
        J14J31.MatrizInterna(115000, 2115)
        Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria, terminado) VALUES (115001, 1, 2115, 115000, false)")

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        Dim filas = dao.SeleccionDeTrabajosporPrioridad(115000, 2115, 1).TblHistoricoPlan.Rows.Cast(Of DataRow)().ToList()
        Assert.Equal({115002, 115001}, filas.Select(Function(f) CInt(f("idTrabajoAuditoria"))).ToArray())
        ' Nomina: 60% of 80 + 40% of 100 = 88, Tesoreria: 60% of 30 = 18 (half in each of two categories)
        Assert.Equal({88D, 18D}, filas.Select(Function(f) CDec(f("Total"))).ToArray())
        Assert.Equal({1, 2}, filas.Select(Function(f) CInt(f("ranking"))).ToArray())
        Assert.Equal({0, 115001}, filas.Select(Function(f) CInt(f("trabajoSeleccionado"))).ToArray())
        Assert.Equal("Financiera 115000", CStr(filas(0)("nombreAuditoria")))
    End Sub

End Class

' J16 Internal plan: follow-up of planned audits
<Collection("TrabajosJ14_J31")>
Public Class J16_SeguimientoPlanInterno

    Private Shared Sub Seguir(ByVal idTrabajo As Integer, ByVal fecha As DateTime, ByVal avance As Integer, ByVal estado As String)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        servicio.GuardarSeguimientos(J14J31.ConFila(New DsSeguimiento, "idTrabajoAuditoria", idTrabajo, "fechaseguimiento", fecha, "porcentajeAvance", avance,
                                                    "descripcionAvance", "Avance " & avance, "comentarios", "", "idSupervisor", 1, "estado", estado), 1, 2116)
    End Sub

    <Fact>
    Public Sub ElEstadoDeCadaTrabajoEsElDeSuUltimoSeguimientoYLosSinSeguimientoCuentanPorIniciar()
        J14J31.Borrar("DELETE FROM seguimientoTrabajosAuditoria WHERE idTrabajoAuditoria BETWEEN 116000 AND 116999",
               "DELETE FROM TrabajoAudCandidatoInternas WHERE idTrabajoAudCandidato BETWEEN 116000 AND 116999",
               "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN 116000 AND 116999")
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (@p0, 1, 116000, @p1)", 116000 + i, "J16 Trabajo " & i)
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidatoInternas (idTrabajoAudCandidato, nombreTrabajo, annoFiscal, idEmpresaAuditora) VALUES (@p0, @p1, 2116, 1)", 116000 + i, "J16 Trabajo " & i)
        Next
        Seguir(116001, New DateTime(2116, 3, 1), 40, "E")
        Seguir(116001, New DateTime(2116, 4, 1), 100, "T")
        Seguir(116002, New DateTime(2116, 3, 15), 30, "E")

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        Dim ultimos = dao.ReporteEstadoSeguimientos(1, 2116).TblSeguimiento.Rows.Cast(Of DataRow)().Where(Function(s) CInt(s("idTrabajoAuditoria")) \ 1000 = 116).ToDictionary(Function(s) CInt(s("idTrabajoAuditoria")), Function(s) CStr(s("estado")))
        Assert.Equal(2, ultimos.Count)
        Assert.Equal("T", ultimos(116001))
        Assert.Equal("E", ultimos(116002))
        Assert.Equal(30, dao.ReporteEstadoSeguimientos(1, 2116, "116002").TblSeguimiento.Rows.Cast(Of DataRow)().Select(Function(s) CInt(s("porcentajeAvance"))).Single())
        Assert.Equal(2, dao.ConsultarSeguimientos(116001, 1, 2116).TblSeguimiento.Count)

        Dim cantidades = dao.reportecantidadTrabajoAuditoria(1, 2116).TblSeguimiento.Rows.Cast(Of DataRow)().ToDictionary(Function(s) CStr(s("estado")), Function(s) CInt(s("cantidadauditorias")))
        Assert.Equal(1, cantidades("T"))
        Assert.Equal(1, cantidades("E"))
        Assert.Equal(1, cantidades("I"))
    End Sub

End Class
