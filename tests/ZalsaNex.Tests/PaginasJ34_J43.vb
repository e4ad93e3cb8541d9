Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

' J34 Etapa 1, planeación: objetivos, escenarios, puntos de interés, duración, responsabilidades
Public Class J34_PlaneacionEtapaUno

    <Fact>
    Public Sub LaDuracionEstimadaSeGuardaUnaSolaVezPorEstudioYSinLaHora()
        Bd.Ejecutar("DELETE FROM DuracionEstimadaAuditoria WHERE idEstudio = 134000")
        Dim dao As New audDaoDuracionEstimada
        Assert.Equal(1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 2, 14, 30, 0), New DateTime(2026, 4, 30), "120", 1, 134000))
        Assert.Equal(1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 9), New DateTime(2026, 5, 15, 18, 0, 0), "96", 1, 134000))
        Dim filas = dao.ConsultarHorasEstimadas(1, 134000).Tables(0).Rows
        Assert.Equal(1, filas.Count)
        Assert.Equal(New DateTime(2026, 3, 9), CDate(filas(0)("fechainicial")))
        Assert.Equal(New DateTime(2026, 5, 15), CDate(filas(0)("fechafinal")))
        Assert.Equal(96, CInt(filas(0)("horasestimadas")))
        ' unas horas que no son un número no se guardan
        Assert.Equal(-1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 9), New DateTime(2026, 5, 15), "cien", 1, 134000))
        Assert.Equal(0, dao.ConsultarHorasEstimadas(1, 135999).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub LosPuntosDeInteresSonLosDelEstudio()
        Bd.Ejecutar("DELETE FROM PuntoInteres WHERE idEstudio IN (134000, 134001)")
        Dim dao As New audDaoPuntoInteres
        Assert.Equal(1, dao.InsertarPuntoInteres("Conciliaciones bancarias", 1, 134000))
        Assert.Equal(1, dao.InsertarPuntoInteres("Cuentas inactivas", 1, 134000))
        Assert.Equal(1, dao.InsertarPuntoInteres("Otro estudio", 1, 134001))
        Dim puntos = dao.ConsultarPuntosdeInteres(1, 134000).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("descripcionPunto")), Function(r) CInt(r("idPuntoInteres")))
        Assert.Equal({"Conciliaciones bancarias", "Cuentas inactivas"}, puntos.Keys.OrderBy(Function(k) k).ToArray())
        dao.ActualizarPuntoInteres(puntos("Cuentas inactivas"), "Cuentas inactivas sin movimiento", 1, 134000)
        dao.EliminarPuntoInteres(puntos("Conciliaciones bancarias"))
        Dim quedan = dao.ConsultarPuntosdeInteres(1, 134000).Tables(0).Rows
        Assert.Equal(1, quedan.Count)
        Assert.Equal("Cuentas inactivas sin movimiento", CStr(quedan(0)("descripcionPunto")))
    End Sub

End Class

' J35 Etapa 1, recursos: tiempo, costo de personal, otros recursos
Public Class J35_RecursosEtapaUno

    <Fact>
    Public Sub LasEtapasRepartenLasHorasEstimadasYSeAjustanUnaAUna()
        Bd.Ejecutar("DELETE FROM Etapa WHERE idEstudio = 135000")
        Bd.Ejecutar("DELETE FROM DuracionEstimadaAuditoria WHERE idEstudio = 135000")
        Call New audDaoDuracionEstimada().InsertarDuracionEstimada(New DateTime(2026, 2, 1), New DateTime(2026, 3, 1), "80", 1, 135000)
        Dim dao As New audDaoRecursosTiempo
        Assert.Equal(8, dao.GuardarEtapasInicialmente(1, 135000, "80"))
        Dim etapas = dao.ConsultarEtapas(1, 135000).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("idEtapa")))
        Assert.Equal(8, etapas.Count)
        Assert.Equal(100D, etapas.Values.Sum(Function(r) CDec(r("porcentaje"))))
        Assert.Equal(16D, CDec(etapas("040401")("horas")))
        Assert.Equal(12D, CDec(etapas("040402")("horas")))
        Assert.Equal(0D, CDec(etapas("040408")("horas")))
        Assert.Equal(80, CInt(etapas("040401")("horasestimadas")))

        Dim ds As New DsEtapa
        Dim fila = ds.tblEtapa.NewtblEtapaRow()
        fila.idEtapa = "040402" : fila.idEmpresa = 1 : fila.idEstudio = 135000 : fila.porcentaje = 25 : fila.Horas = 20
        ds.tblEtapa.AddtblEtapaRow(fila)
        Assert.Equal(1, dao.GuardarRecursosTiempo(fila))
        Assert.Equal(20D, CDec(dao.ConsultarEtapas(1, 135000).Tables(0).Select("idEtapa = '040402'")(0)("horas")))
    End Sub

End Class

' J36 Etapa 2: requerimientos de archivo permanente y referencias de papeles de trabajo
Public Class J36_ArchivoPermanente

    <Fact>
    Public Sub UnRequerimientoElegidoSaleDeLosCandidatosYSoloEntraUnaVez()
        Bd.Ejecutar("DELETE FROM ArchivoPermanenteSeleccionado WHERE idEstudio = 136000")
        Bd.Ejecutar("DELETE FROM ArchivoPermanente WHERE idRequerimiento BETWEEN 136000 AND 136999")
        Bd.Ejecutar("INSERT INTO ArchivoPermanente (idRequerimiento, descripcion, detalle, idTipoAuditoria) VALUES (136001, 'Organigrama', '', 2), (136002, 'Manual de usuario', '', 2), (136003, 'Mapa de procesos', '', 1)")
        Dim dao As New audDaoArchivoPermanente
        Dim candidatos = Function() dao.CargarRequerimientosArchivoPermanente(2, 1, 136000).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("idRequerimiento"))).Where(Function(id) id >= 136000 AndAlso id < 137000).OrderBy(Function(id) id).ToArray()
        Assert.Equal({136001, 136002}, candidatos())

        ' la página borra y vuelve a insertar cada requerimiento marcado
        For i As Integer = 1 To 2
            dao.EliminarReqArchivoPermanenteSeleccion(136001, 1, 136000)
            dao.InsertarReqArchivoPermaenteSeleccionados(136001, 1, 136000)
        Next
        Assert.Equal({136002}, candidatos())
        Dim elegidos = dao.CargarRequerimientosSeleccionados(1, 136000).Tables(0).Rows
        Assert.Equal(1, elegidos.Count)
        Assert.Equal("Organigrama", CStr(elegidos(0)("descripcion")))
    End Sub

End Class

' J37 Etapa 2: caracterización de la aplicación o del proceso y cifras críticas
Public Class J37_CaracterizacionYCifrasCriticas

    <Fact>
    Public Sub LasCifrasCriticasSonDelEstudioYSoloSeEditanDesdeEl()
        Bd.Ejecutar("DELETE FROM CifrasCriticas WHERE idEstudio IN (137000, 137001)")
        Dim dao As New audDaoCifrasCriticas
        Assert.Equal(1, dao.InsertarCifraCritica("Saldo de cartera", "Al cierre del mes", "N", 137000, 1))
        Assert.Equal(1, dao.InsertarCifraCritica("Fecha de corte", "", "F", 137000, 1))
        Assert.Equal(1, dao.InsertarCifraCritica("Otra auditoría", "", "N", 137001, 1))
        Dim cifras = dao.ConsultarCifrasCriticas(137000, 1).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("descripcion")))
        Assert.Equal(2, cifras.Count)
        Assert.Equal("F", CStr(cifras("Fecha de corte")("tipoDato")))
        Dim idSaldo = CStr(cifras("Saldo de cartera")("idCifra"))
        ' desde otro estudio no se cambia nada
        Assert.Equal(0, dao.ActualizarCifraCritica(1, 137001, idSaldo, "Cambiada", "", "N"))
        Assert.Equal(1, dao.ActualizarCifraCritica(1, 137000, idSaldo, "Saldo de cartera vencida", "Más de 30 días", "N"))
        Assert.Equal("Saldo de cartera vencida", CStr(dao.ConsultarCifrasCriticasporId(idSaldo).Tables(0).Rows(0)("descripcion")))
        Assert.Equal(1, dao.EliminarCifraCriticaporId(idSaldo))
        Assert.Equal(1, dao.ConsultarCifrasCriticas(137000, 1).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub LaCaracterizacionDelProcesoEsUnaPorEstudioYSeActualiza()
        Bd.Ejecutar("DELETE FROM Proceso WHERE idEstudio = 137100")
        EstudiosPrueba.Crear(137100, 1)
        Dim servicio = EstudiosPrueba.EtapaUno()
        Assert.False(servicio.ConsultarExistenciaCaracterizacionProceso(137100))
        ' como la página: el primer guardado va con id 0
        Dim proceso = Function(id As Integer, nombre As String)
                          Dim ds As New DsProceso
                          ds.TblProceso.AddTblProcesoRow(ds.TblProceso.NewTblProcesoRow())
                          With ds.TblProceso(0)
                              .idProceso = id : .idEstudio = 137100 : .nombreProceso = nombre : .objetivoEstudio = "Otorgar créditos"
                              .entradaEstudio = "Solicitud" : .salidaEstudio = "Desembolso" : .inicioEstudio = "Radicación" : .finEstudio = "Pago"
                              .clienteEstudio = "Asociados" : .proveedorEstudio = "Centrales de riesgo" : .idTipoEstudio = 1
                          End With
                          Return ds
                      End Function
        Dim idProceso = servicio.GuardarProceso(proceso(0, "Crédito de consumo"), New DsEstudioEscenario)
        Assert.True(idProceso > 0)
        Assert.True(servicio.ConsultarExistenciaCaracterizacionProceso(137100))
        servicio.GuardarProceso(proceso(idProceso, "Crédito de consumo y libranza"), New DsEstudioEscenario)
        Dim guardados = servicio.ConsultarProceso(137100).TblProceso
        Assert.Equal(1, guardados.Count)
        Assert.Equal("Crédito de consumo y libranza", guardados(0).nombreProceso)
        Assert.Equal("Centrales de riesgo", servicio.CargarProceso(idProceso).TblProceso(0).proveedorEstudio)
        ' un estudio ya caracterizado no se elimina
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarEstudio(137100))
    End Sub

End Class

' J38 Etapa 3: riesgos aplicables, método Delphi, riesgos críticos, relación amenaza-riesgo
Public Class J38_RiesgosAplicablesYDelphi

    <Fact>
    Public Sub LasCategoriasMarcadasSeGuardanYLasDesmarcadasSeQuitan()
        Bd.Ejecutar("DELETE FROM EstudioCategoria WHERE idEstudio = 138000")
        Bd.Ejecutar("DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN 138000 AND 138999")
        EstudiosPrueba.Crear(138000, 1)
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (138001, 'Riesgo de crédito', 1), (138002, 'Riesgo operativo', 1), (138003, 'Riesgo legal', 1)")
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim lista = Function() servicio.ConsultarCategoriasRiesgoEmpresa(1, 138000).TblEstudioCategoria.Cast(Of DsEstudioCategoria.TblEstudioCategoriaRow)().Where(Function(f) f.idCategoriaRiesgo >= 138000 AndAlso f.idCategoriaRiesgo < 139000).ToDictionary(Function(f) f.idCategoriaRiesgo, Function(f) f.idEstudioCategoria)
        Assert.Equal({0, 0, 0}, lista().Values.ToArray())

        ' como la página: una fila por categoría marcada o ya guardada
        Dim guardar = Sub(marcadas As Integer(), guardadas As Dictionary(Of Integer, Integer))
                          Dim ds As New DsEstudioCategoria
                          For Each id In guardadas.Keys.Where(Function(k) marcadas.Contains(k) OrElse guardadas(k) <> 0)
                              Dim fila = ds.TblEstudioCategoria.NewTblEstudioCategoriaRow()
                              fila.idEstudioCategoria = guardadas(id) : fila.idEmpresa = 1 : fila.idCategoriaRiesgo = id
                              fila.idEstudio = 138000 : fila.seleccionado = marcadas.Contains(id) : fila.idUsuario = 1
                              ds.TblEstudioCategoria.AddTblEstudioCategoriaRow(fila)
                          Next
                          servicio.GuardarRiesgosAplicables(ds)
                      End Sub
        guardar({138001, 138002}, lista())
        Dim primera = lista()
        Assert.True(primera(138001) > 0 AndAlso primera(138002) > 0)
        Assert.Equal(0, primera(138003))

        guardar({138002, 138003}, primera)
        Dim segunda = lista()
        Assert.Equal(0, segunda(138001))
        Assert.Equal(primera(138002), segunda(138002))
        Assert.True(segunda(138003) > 0)
        Assert.Equal(2, CInt(Bd.Valor("SELECT COUNT(*) FROM EstudioCategoria WHERE idEstudio = 138000")))
    End Sub

    <Fact>
    Public Sub ElDelphiGuardadoDaLosPorcentajesDeLasCategoriasYSeReemplazaAlGuardarOtraVez()
        Bd.Ejecutar("DELETE FROM Delphy WHERE idEstudio = 138100")
        Bd.Ejecutar("DELETE FROM EstudioCategoria WHERE idEstudio = 138100")
        EstudiosPrueba.Crear(138100, 1)
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio) VALUES (138101, 138001, 138100), (138102, 138002, 138100)")
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        ' cuatro participantes: tres ponen la primera categoría sobre la segunda, como la página
        Dim delphi As New Com.Alvozo.Modelo.DsDelphy
        For i As Integer = 1 To 2
            delphi.TblDelphy.Clear() : delphi.TblEstudioCategoria.Clear()
            Dim voto = delphi.TblDelphy.NewTblDelphyRow()
            voto.idEstudio = 138100 : voto.estIdEstudioCategoria = 138101 : voto.idEstudioCategoria = 138102 : voto.valorHorizontal = 3 : voto.valorVertical = 1
            delphi.TblDelphy.AddTblDelphyRow(voto)
            For Each c In {({138101, 3, 1}), ({138102, 1, 2})}
                Dim cat = delphi.TblEstudioCategoria.NewTblEstudioCategoriaRow()
                cat.idEstudioCategoria = c(0) : cat.puntajeObtenido = c(1) : cat.porcentajeObtenido = c(1) / ((2 - 1) * 4) * 100 : cat.posicionCategoria = c(2)
                delphi.TblEstudioCategoria.AddTblEstudioCategoriaRow(cat)
            Next
            servicio.GuardarDelphy(delphi)
        Next
        Dim guardado = servicio.ConsultarDelphy(138100).TblDelphy
        Assert.Equal(1, guardado.Count)
        Assert.Equal(3D, guardado(0).valorHorizontal)
        Assert.Equal(75D, CDec(Bd.Valor("SELECT porcentajeObtenido FROM EstudioCategoria WHERE idEstudioCategoria = 138101")))
        Assert.True(CBool(Bd.Valor("SELECT evaluacionDelphy FROM Estudio WHERE idEstudio = 138100")))
    End Sub

End Class

' J39 Etapa 3: documentación de amenazas (incidentes, segmentos, tipos de riesgo)
Public Class J39_DocumentarAmenazas

    ' Estudio 139000 con la amenaza 139001 de la empresa 1, una vulnerabilidad, una frecuencia
    ' (probabilidad 4) y un rango de pérdida (impacto 5) propios.
    Private Shared Sub Preparar()
        Bd.Ejecutar("DELETE FROM IncidenteSeguridad WHERE idEstudioAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM Amenaza WHERE idAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM Vulnerabilidad WHERE idVulnerabilidad = 139001")
        Bd.Ejecutar("DELETE FROM FrecuenciaOcurrenciaEmpresa WHERE idFrecuencia = 139001")
        Bd.Ejecutar("DELETE FROM RangoPerdidaEmpresa WHERE idRango = 139001")
        EstudiosPrueba.Crear(139000, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (139001, 'Fraude interno', 1)")
        Bd.Ejecutar("INSERT INTO Vulnerabilidad (idVulnerabilidad, descripcionVulnerabilidad, idEmpresa) VALUES (139001, 'Claves compartidas', 1)")
        Bd.Ejecutar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idFrecuencia, idEmpresa, idProbabilidad, numeroVecesAno) VALUES (139001, 1, 4, 12)")
        Bd.Ejecutar("INSERT INTO RangoPerdidaEmpresa (idRango, idEmpresa, idImpacto, valorInicial, valorFinal) VALUES (139001, 1, 5, 0, 100)")
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa) VALUES (139001, 139000, 139001, 1)")
    End Sub

    <Fact>
    Public Sub LaFrecuenciaYElRangoDanElRiesgoInherenteDeLaMatrizYSinVulnerabilidadNoSeGuarda()
        Preparar()
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim amenaza As New DsEstudioAmenaza
        Dim fila = amenaza.TblEstudioAmenaza.NewTblEstudioAmenazaRow()
        fila.idEstudioAmenaza = 139001 : fila.idEstudio = 139000 : fila.idAmenaza = 139001 : fila.idEmpresa = 1
        fila.consecuenciaOrganizacion = "Pérdida de recursos" : fila.idRiesgoInherente = 0 : fila.idFrecuencia = 139001
        fila.idRango = 139001 : fila.valorTotalActivo = 0 : fila.idTipoRiesgo = 0
        amenaza.TblEstudioAmenaza.AddTblEstudioAmenazaRow(fila)
        Dim vulnerabilidades As New DsEstudioAmenazaVulnerabilidad
        Dim guardar = Sub() servicio.GuardarDocumentacionAmenaza(amenaza, vulnerabilidades, New DsEstudioAmenazaAgente, New DsEstudioAmenazaActivo, New DsEstudioAmenazaArea, New DsEstudioAmenazaEscenario, "Vulnerabilidad")

        Assert.Throws(Of ExceptionLogicaNegocio)(guardar)
        Assert.True(IsDBNull(Bd.Valor("SELECT idRiesgoInherente FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))

        Dim v = vulnerabilidades.TblEstudioAmenazaVulnerabilidad.NewTblEstudioAmenazaVulnerabilidadRow()
        v.idEstudioAmenazaVulnerabilidad = 0 : v.idVulnerabilidad = 139001 : v.idEstudioAmenaza = 139001 : v.seleccionado = True
        vulnerabilidades.TblEstudioAmenazaVulnerabilidad.AddTblEstudioAmenazaVulnerabilidadRow(v)
        guardar()
        ' probabilidad 4 e impacto 5 dan el riesgo 4 de la matriz de criticidad
        Assert.Equal(4, CInt(Bd.Valor("SELECT idRiesgoInherente FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))
        Assert.Equal(139001, CInt(Bd.Valor("SELECT idFrecuencia FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = 139001")))
    End Sub

    <Fact>
    Public Sub UnIncidenteRepetidoEnLaMismaAmenazaSeRechaza()
        Preparar()
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim nuevo = Function(descripcion As String, id As Integer)
                        Dim ds As New DsIncidenteSeguridad
                        ds.TblIncidenteSeguridad.AddTblIncidenteSeguridadRow(ds.TblIncidenteSeguridad.NewTblIncidenteSeguridadRow())
                        ds.TblIncidenteSeguridad(0).idIncidenteSeguridad = id : ds.TblIncidenteSeguridad(0).idEstudioAmenaza = 139001
                        ds.TblIncidenteSeguridad(0).descripcionIncidente = descripcion : ds.TblIncidenteSeguridad(0).fechaOcurrencia = New DateTime(2025, 11, 3)
                        Return ds
                    End Function
        servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", 0))
        servicio.GuardarIncidenteSeguridad(nuevo("Cheque adulterado", 0))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", 0)))

        Dim incidentes = servicio.ConsultarIncidentesAmenaza(139001).TblIncidenteSeguridad
        Assert.Equal(2, incidentes.Count)
        ' el mismo incidente se puede guardar otra vez con su descripción
        servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", incidentes(0).idIncidenteSeguridad))
        servicio.EliminarIncidenteSeguridad(incidentes(1).idIncidenteSeguridad)
        Dim quedan = servicio.ConsultarIncidentesAmenaza(139001).TblIncidenteSeguridad
        Assert.Equal(1, quedan.Count)
        Assert.Equal("Retiro no autorizado", quedan(0).descripcionIncidente)
    End Sub

End Class

' J40 Etapa 3: reportes de riesgo inherente y perfiles de riesgo
Public Class J40_PerfilesRiesgoInherente

    <Fact>
    Public Sub ElPerfilPorCategoriaTomaElMayorRiesgoDeSusAmenazasYLoGrafica()
        For Each borrar In {"DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria BETWEEN 140000 AND 140999",
                         "DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza BETWEEN 140000 AND 140999",
                         "DELETE FROM EstudioCategoria WHERE idEstudio = 140000",
                         "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN 140000 AND 140999",
                         "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 140000 AND 140999"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(140000, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (140001, 'Riesgo de liquidez', 1), (140002, 'Riesgo reputacional', 1), (140003, 'Riesgo no crítico', 1)")
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (140001, 140001, 140000, true), (140002, 140002, 140000, true), (140003, 140003, 140000, false)")
        ' amenazas 140001 y 140002 en liquidez (riesgo 2 y 5), 140003 en reputacional y en la no crítica (riesgo 3)
        For Each r In {({140001, 140001, 140001}), ({140002, 140002, 140001}), ({140003, 140003, 140002}), ({140004, 140003, 140003})}
            Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (@p0, @p1, @p2)", r(0), r(1), r(2))
            Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (@p0, @p1, @p0)", r(0), r(2))
        Next
        For Each a In {140001, 140002, 140003}
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a, "Amenaza " & a)
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, idRiesgoInherente) VALUES (@p0, 140000, @p0, 1, @p1)", a, If(a = 140001, 2, If(a = 140002, 5, 3)))
        Next

        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim perfil = servicio.ConsultarRiesgoInherentePorCategoriaRiesgo(140000).TblRiesgoAmenazaEstudio
        Assert.Equal(2, perfil.Count)
        Assert.Equal("Riesgo de liquidez", perfil(0).descripcionCategoria)
        Assert.Equal(5, CInt(perfil(0).RInherente))
        Assert.Equal(2, CInt(perfil(0)("TotalAmenazas")))
        Assert.Equal(3, CInt(perfil(1).RInherente))

        Dim reporte As New Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo()
        reporte.IdEstudio = 140000
        Dim html = EstudiosPrueba.Mostrar(reporte)
        Assert.Contains("<td>Riesgo de liquidez</td><td>5</td>", html)
        Assert.Contains("<td>Riesgo reputacional</td><td>3</td>", html)
        Assert.DoesNotContain("Riesgo no crítico", html)
    End Sub

    <Fact>
    Public Sub LasAmenazasDeRiesgoMayorQuedanElegidasYLaDeRiesgoUnoSoloSiSeElige()
        For Each borrar In {"DELETE FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza BETWEEN 140100 AND 140199",
                            "DELETE FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenazaEstudio BETWEEN 140100 AND 140199",
                            "DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza BETWEEN 140100 AND 140199",
                            "DELETE FROM EstudioCategoria WHERE idEstudio = 140100",
                            "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo = 140101",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 140100 AND 140199"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(140100, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (140101, 'Riesgo de mercado', 1)")
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (140101, 140101, 140100, true)")
        For Each a In {({140101, 1}), ({140102, 4})}
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), "Amenaza " & a(0))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, idRiesgoInherente, seleccion) VALUES (@p0, 140100, @p0, 1, @p1, false)", a(0), a(1))
            Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (@p0, @p0, 140101)", a(0))
            Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (@p0, 140101, @p0)", a(0))
        Next
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        Dim seleccion = Function(id As Integer) CBool(Bd.Valor("SELECT seleccion FROM EstudioAmenaza WHERE idEstudioAmenaza = @p0", id))

        Assert.Equal(2, servicio.ConsultarAmenazasAndRiesgoInherentePorEstudio(1, 140100, False).TblEstudioAmenaza.Count)
        Assert.True(seleccion(140102))
        Assert.False(seleccion(140101))

        ' como la página: una fila por amenaza de la lista, marcada o no
        Dim elegidas As New DsEstudioAmenaza
        For Each a In {140101, 140102}
            Dim fila = elegidas.TblEstudioAmenaza.NewTblEstudioAmenazaRow()
            fila.idEstudioAmenaza = a : fila.seleccion = True
            elegidas.TblEstudioAmenaza.AddTblEstudioAmenazaRow(fila)
        Next
        servicio.GuardarSeleccionAmenazas(elegidas)
        Assert.True(seleccion(140101))

        ' una alternativa de tratamiento marcada deja la amenaza terminada
        Dim alternativas As New DsEstudioAmenazaAlternativa
        For Each alt In {({1, 1}), ({2, 0})}
            Dim fila = alternativas.TblEstudioAmenazaAlternativa.NewTblEstudioAmenazaAlternativaRow()
            fila.idEstudioAmenaza = 140101 : fila.idAlternativa = alt(0) : fila.seleccion = alt(1) = 1
            alternativas.TblEstudioAmenazaAlternativa.AddTblEstudioAmenazaAlternativaRow(fila)
        Next
        servicio.GuardarAlternativaTratamientoAmenaza(alternativas)
        servicio.GuardarAlternativaTratamientoAmenaza(alternativas)
        Assert.Equal(1, servicio.ConsultarAlternativasTratamientoPorAmenaza(140101).TblEstudioAmenazaAlternativa.Count)
        Dim terminadas = servicio.ConsultarAmenazasAndRiesgoInherentePorEstudio(1, 140100, False).TblEstudioAmenaza.Cast(Of DsEstudioAmenaza.TblEstudioAmenazaRow)().ToDictionary(Function(f) f.idEstudioAmenaza, Function(f) f.terminado)
        Assert.True(terminadas(140101))
        Assert.False(terminadas(140102))
    End Sub

End Class

' J41 Etapa 4: matrices de localización de amenazas (escenario x área x categoría de riesgo)
Public Class J41_MatricesLocalizacion

    <Fact>
    Public Sub LaMatrizEscenarioAreaSoloRelacionaLasCeldasConAmenazasElegidasYGuardaSuOcurrencia()
        For Each borrar In {"DELETE FROM EscenarioArea WHERE idEstudioEscenario BETWEEN 141000 AND 141999",
                            "DELETE FROM EstudioAmenazaEscenario WHERE idEstudioEscenario BETWEEN 141000 AND 141999",
                            "DELETE FROM EstudioAmenazaArea WHERE idEstudioArea BETWEEN 141000 AND 141999",
                            "DELETE FROM EstudioEscenario WHERE idEstudio = 141000", "DELETE FROM EstudioArea WHERE idEstudio = 141000",
                            "DELETE FROM Escenario WHERE idEscenario BETWEEN 141000 AND 141999",
                            "DELETE FROM AreaOrganizacional WHERE idArea BETWEEN 141000 AND 141999",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 141000 AND 141999"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(141000, 1, "EstudioAmenaza")
        For Each id In {141001, 141002}
            Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, @p1, 1)", id, "Escenario " & id)
            Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, 141000)", id)
            Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", id, "Área " & id)
            Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, 141000)", id)
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", id, "Amenaza " & id)
            ' solo la amenaza 141001 quedó elegida en el estudio
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion) VALUES (@p0, 141000, @p0, 1, @p1)", id, id = 141001)
            Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenaza, idEstudioEscenario) VALUES (@p0, @p0)", id)
            Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0)", id)
        Next
        ' una relación que ya no tiene amenazas
        Bd.Ejecutar("INSERT INTO EscenarioArea (idEstudioEscenario, idEstudioArea) VALUES (141002, 141002)")

        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        Dim areas = servicio.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(141000).TblEstudioArea
        Dim escenarios = servicio.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(141000).TblEstudioEscenario
        Assert.Equal(1, areas.Count)
        Assert.Equal(1, escenarios.Count)

        ' como la página al armar la matriz con todas las celdas del estudio
        For Each idEscenario In {141001, 141002}
            For Each idArea In {141001, 141002}
                Dim relacion = servicio.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(idEscenario, idArea)
                If servicio.ConsultarAmenazasEnEscenarioAndDependencia(idEscenario, idArea).TblEscenarioArea.Count <> 0 Then
                    If relacion.TblEscenarioArea.Count = 0 Then
                        relacion.TblEscenarioArea.AddTblEscenarioAreaRow(relacion.TblEscenarioArea.NewTblEscenarioAreaRow())
                        relacion.TblEscenarioArea(0).idEscenarioArea = 0 : relacion.TblEscenarioArea(0).idEstudioEscenario = idEscenario : relacion.TblEscenarioArea(0).idEstudioArea = idArea
                        servicio.GuardarEscenarioArea(relacion)
                    End If
                ElseIf relacion.TblEscenarioArea.Count <> 0 Then
                    servicio.EliminarEscenarioArea(relacion.TblEscenarioArea(0).idEscenarioArea)
                End If
            Next
        Next
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM EscenarioArea WHERE idEstudioEscenario BETWEEN 141000 AND 141999")))
        Dim celda = servicio.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(141001, 141001)
        Assert.Equal(1, celda.TblEscenarioArea.Count)

        celda.TblEscenarioArea(0).ocurrencia = 3
        servicio.GuardarOcurrenciaEscenarioArea(celda)
        Assert.Equal(3, CInt(servicio.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(141001, 141001).TblEscenarioArea(0).ocurrencia))
    End Sub

    <Fact>
    Public Sub LaMatrizAreaCategoriaSoloRelacionaLasCategoriasCriticasConAmenazasEnElArea()
        For Each borrar In {"DELETE FROM AreaCategoria WHERE idEstudioArea BETWEEN 141100 AND 141199",
                            "DELETE FROM EstudioAmenazaArea WHERE idEstudioArea BETWEEN 141100 AND 141199",
                            "DELETE FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenazaEstudio BETWEEN 141100 AND 141199",
                            "DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza BETWEEN 141100 AND 141199",
                            "DELETE FROM EstudioCategoria WHERE idEstudio = 141100", "DELETE FROM EstudioArea WHERE idEstudio = 141100",
                            "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN 141100 AND 141199",
                            "DELETE FROM AreaOrganizacional WHERE idArea BETWEEN 141100 AND 141199",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 141100 AND 141199"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(141100, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (141101, 'Tesorería', 1)")
        Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (141101, 141101, 141100)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (141101, 'Pago duplicado', 1)")
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion) VALUES (141101, 141100, 141101, 1, true)")
        Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenaza, idEstudioArea) VALUES (141101, 141101)")
        ' dos categorías críticas: solo la de liquidez tiene la amenaza
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (141101, 'Liquidez', 1), (141102, 'Legal', 1)")
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (141101, 141101, 141100, true), (141102, 141102, 141100, true)")
        Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (141101, 141101, 141101)")
        Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (141101, 141101, 141101)")
        Bd.Ejecutar("INSERT INTO AreaCategoria (idEstudioArea, idEstudioCategoria) VALUES (141101, 141102)")

        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        Dim categorias = servicio.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(141100).TblEstudioCategoria
        Assert.Equal(1, categorias.Count)
        Assert.Equal(141101, categorias(0).idEstudioCategoria)

        ' como la página con cada categoría crítica del estudio
        For Each idCategoria In {141101, 141102}
            Dim relacion = servicio.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(141101, idCategoria)
            If servicio.ConsultarAmenazasEnAreaAndCategoria(141101, idCategoria).TblAreaCategoria.Count <> 0 Then
                If relacion.TblAreaCategoria.Count = 0 Then
                    relacion.TblAreaCategoria.AddTblAreaCategoriaRow(relacion.TblAreaCategoria.NewTblAreaCategoriaRow())
                    relacion.TblAreaCategoria(0).idAreaCategoria = 0 : relacion.TblAreaCategoria(0).idEstudioArea = 141101 : relacion.TblAreaCategoria(0).idEstudioCategoria = idCategoria
                    servicio.GuardarAreaCategoria(relacion)
                End If
            ElseIf relacion.TblAreaCategoria.Count <> 0 Then
                servicio.EliminarAreaCategoria(relacion.TblAreaCategoria(0).idAreaCategoria)
            End If
        Next
        Assert.Equal(0, servicio.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(141101, 141102).TblAreaCategoria.Count)
        Dim celda = servicio.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(141101, 141101)
        Assert.Equal(1, celda.TblAreaCategoria.Count)

        Dim ocurrencia As New DsAreaCategoria
        ocurrencia.TblAreaCategoria.AddTblAreaCategoriaRow(ocurrencia.TblAreaCategoria.NewTblAreaCategoriaRow())
        ocurrencia.TblAreaCategoria(0).idAreaCategoria = celda.TblAreaCategoria(0).idAreaCategoria
        ocurrencia.TblAreaCategoria(0).idEstudioArea = 141101 : ocurrencia.TblAreaCategoria(0).idEstudioCategoria = 141101 : ocurrencia.TblAreaCategoria(0).ocurrencia = 2
        servicio.GuardarOcurrenciaAreaCategoria(ocurrencia)
        Assert.Equal(2, CInt(servicio.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(141101, 141101).TblAreaCategoria(0).ocurrencia))
    End Sub

End Class

' J42 Etapa 4: objetivos de control por escenario y por amenaza
Public Class J42_ObjetivosControlEstudio

    <Fact>
    Public Sub LosObjetivosElegidosSalenDeLosDisponiblesYUnoConAmenazasNoSeQuita()
        For Each borrar In {"DELETE FROM EstudioAmenazaObjetivo WHERE idEstudioAmenazaEscenario BETWEEN 142000 AND 142999",
                            "DELETE FROM EscenarioObjetivoEstudio WHERE idEstudioEscenario BETWEEN 142000 AND 142999",
                            "DELETE FROM EscenarioObjetivo WHERE idEscenarioObjetivo BETWEEN 142000 AND 142999",
                            "DELETE FROM ObjetivoControl WHERE idObjetivo BETWEEN 142000 AND 142999",
                            "DELETE FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario BETWEEN 142000 AND 142999",
                            "DELETE FROM EstudioEscenario WHERE idEstudio = 142000",
                            "DELETE FROM Escenario WHERE idEscenario BETWEEN 142000 AND 142999",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 142000 AND 142999"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(142000, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (142001, 'Cajeros automáticos', 1)")
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (142001, 142001, 142000)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (142001, 'Clonación de tarjetas', 1)")
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion) VALUES (142001, 142000, 142001, 1, true)")
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario) VALUES (142001, 142001, 142001)")
        For Each id In {142001, 142002, 142003}
            Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (@p0, @p1, 1)", id, "Objetivo " & id)
            Bd.Ejecutar("INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (@p0, 142001, @p0)", id)
        Next
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        Assert.Equal(3, servicio.ConsultarRelacionEscenarioObjetivoYNoEstudio(142001, 142001).Tables(0).Rows.Count)

        Dim elegidos As New DsEscenarioObjetivoEstudio
        For Each id In {142001, 142002}
            Dim fila = elegidos.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow()
            fila.idEscenarioObjetivoEstudio = 0 : fila.idEstudioEscenario = 142001 : fila.idEscenarioObjetivo = id
            elegidos.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(fila)
        Next
        servicio.GuardarRelacionEscenarioObjetivoEnEstudio(elegidos)
        Dim disponibles = servicio.ConsultarRelacionEscenarioObjetivoYNoEstudio(142001, 142001).Tables(0).Rows
        Assert.Equal(1, disponibles.Count)
        Assert.Equal(142003, CInt(disponibles(0)("idObjetivo")))
        Dim delEstudio = servicio.ConsultarObjetivosPorIdEstudioEscenario(142001).TblEscenarioObjetivoEstudio
        Assert.Equal(2, delEstudio.Count)

        ' el primer objetivo cubre la amenaza del escenario
        Dim relacion As New DsEstudioAmenazaObjetivo
        Dim r = relacion.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow()
        r.idEstudioAmenazaObjetivo = 0 : r.idEstudioAmenazaEscenario = 142001 : r.idEscenarioObjetivoEstudio = elegidos.TblEscenarioObjetivoEstudio(0).idEscenarioObjetivoEstudio
        relacion.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(r)
        servicio.GuardarRelacionObjetivoAmenazaEnEstudio(relacion)
        Assert.Equal(1, servicio.ConsultarAmenazasPorIdEscenarioObjetivoEstudio(elegidos.TblEscenarioObjetivoEstudio(0).idEscenarioObjetivoEstudio).Tables(0).Rows.Count)

        ' quitar los dos se rechaza entero porque uno ya tiene amenazas
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarObjetivosEstudio(elegidos))
        Assert.Equal(2, servicio.ConsultarObjetivosPorIdEstudioEscenario(142001).TblEscenarioObjetivoEstudio.Count)
    End Sub

End Class

' J43 Etapa 5: controles necesarios, protección ofrecida y vistas SAPE (riesgo residual)
Public Class J43_ProteccionOfrecida

    <Fact>
    Public Sub LaEvaluacionGuardaLosControlesMarcadosConSuFrecuenciaYSuPromedioDeClase()
        For Each borrar In {"DELETE FROM EstudioEscenarioAmenazaControl WHERE idEstudioAmenazaEscenario = 143001",
                            "DELETE FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario = 143001",
                            "DELETE FROM EstudioEscenario WHERE idEstudio = 143000",
                            "DELETE FROM Escenario WHERE idEscenario = 143001", "DELETE FROM Amenaza WHERE idAmenaza = 143001",
                            "DELETE FROM Control WHERE idControl BETWEEN 143000 AND 143999",
                            "DELETE FROM FrecuenciaAplicacionControl WHERE idFrecuenciaAplicacion = 143001"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(143000, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (143001, 'Banca por internet', 1)")
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (143001, 143001, 143000)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (143001, 'Suplantación de clientes', 1)")
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion, idRiesgoInherente) VALUES (143001, 143000, 143001, 1, true, 4)")
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario) VALUES (143001, 143001, 143001)")
        Bd.Ejecutar("INSERT INTO FrecuenciaAplicacionControl (idFrecuenciaAplicacion, nombrefrecuencia, idEmpresa) VALUES (143001, 'Diaria', 1)")
        ' un control preventivo manual (clase de valor 3), uno detectivo semiautomático (valor 4) y uno que no se marca
        Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, idClase, idTipo, idEmpresa) VALUES (143001, 'Segundo factor', 1, 1, 1), (143002, 'Alertas de fraude', 2, 2, 1), (143003, 'Sin marcar', 3, 3, 1)")

        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro), ISistemaGestionRiesgosEtapaCuatro)
        Assert.False(servicio.ConsultarAmenazasPorEscenarioConSeleccion(143001).TblEstudioAmenazaEscenario(0).seleccionado)

        ' como la página con la lista de controles: los marcados llevan frecuencia, costo y beneficio
        Dim ds As New DsEvaluacionProteccionOfrecida
        For Each c In {({143001, 1}), ({143002, 2}), ({143003, 0})}
            Dim fila = ds.TblEvaluacionProteccionOfrecida.NewTblEvaluacionProteccionOfrecidaRow()
            fila.idEstudioAmenaza = 143001 : fila.idEstudioEscenario = 143001 : fila.idControl = c(0) : fila.tieneControl = True : fila.idUsuario = 1
            fila.seleccion = c(1) <> 0
            If fila.seleccion Then
                fila.idFrecuenciaAplicacion = 143001 : fila.idTipo = c(1) : fila.valorClase = 4 - c(1)
                fila.idCosto = 2 : fila.idBeneficio = 1 : fila.idEmpresa = 1
            Else
                fila.idFrecuenciaAplicacion = 0
            End If
            ds.TblEvaluacionProteccionOfrecida.AddTblEvaluacionProteccionOfrecidaRow(fila)
        Next
        servicio.GuardarProteccionOfrecidaAmenaza(ds)

        Dim controles = servicio.ConsultarControlesEscenarioPorIdEstudioAmenaza(143001, 143001).Tables(0).Rows
        Assert.Equal({143001, 143002}, controles.Cast(Of DataRow)().Select(Function(r) CInt(r("idControl"))).ToArray())
        Assert.All(controles.Cast(Of DataRow)(), Sub(r) Assert.Equal(143001, CInt(r("idFrecuenciaAplicacion"))))
        Dim evaluacion = servicio.ConsultarEvaluacionAmenaza(143001, 143001).TblEstudioAmenazaEscenario(0)
        Assert.Equal(3.5, CDbl(evaluacion.promedioClaseControl))
        Assert.Equal(2, evaluacion.idCosto)
        Assert.Equal(1, evaluacion.idBeneficio)
        ' falta el correctivo; el promedio llega a 3.5 y el costo-beneficio es razonable
        Dim criterio = Function(n As Integer) CBool(Bd.Valor("SELECT criterio" & n & " FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario = 143001"))
        Assert.Equal({False, True, True}, {criterio(1), criterio(2), criterio(3)})
        Assert.True(CBool(Bd.Valor("SELECT tieneControl FROM EstudioAmenaza WHERE idEstudioAmenaza = 143001")))

        ' guardar otra vez sin controles deja la amenaza sin ninguno
        Dim sinControl As New DsEvaluacionProteccionOfrecida
        Dim s = sinControl.TblEvaluacionProteccionOfrecida.NewTblEvaluacionProteccionOfrecidaRow()
        s.idEstudioAmenaza = 143001 : s.idFrecuenciaAplicacion = 0 : s.seleccion = False : s.idTipo = 0 : s.valorClase = 0 : s.idCosto = 1 : s.idBeneficio = 1
        s.idEstudioEscenario = 143001 : s.idEstudioAmenazaControl = 0 : s.idControl = 0 : s.idEmpresa = 1 : s.tieneControl = False : s.idUsuario = 1
        sinControl.TblEvaluacionProteccionOfrecida.AddTblEvaluacionProteccionOfrecidaRow(s)
        servicio.GuardarProteccionOfrecidaAmenaza(sinControl)
        Assert.Equal(0, servicio.ConsultarControlesEscenarioPorIdEstudioAmenaza(143001, 143001).Tables(0).Rows.Count)
        Assert.False(CBool(Bd.Valor("SELECT tieneControl FROM EstudioAmenaza WHERE idEstudioAmenaza = 143001")))
    End Sub

    <Fact>
    Public Sub ElSAPEPorCategoriaCruzaElRiesgoInherenteConLaProteccionParaDarElResidual()
        For Each borrar In {"DELETE FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenazaEstudio BETWEEN 143100 AND 143199",
                            "DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza BETWEEN 143100 AND 143199",
                            "DELETE FROM EstudioCategoria WHERE idEstudio = 143100",
                            "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo = 143101",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 143100 AND 143199"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(143100, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (143101, 'Riesgo tecnológico', 1)")
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (143101, 143101, 143100, true)")
        ' amenaza: riesgo inherente, protección de la empresa, elegida
        For Each a In {({143101, 4, 2, 1}), ({143102, 5, 5, 1}), ({143103, 5, 1, 0})}
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), "Amenaza " & a(0))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, idRiesgoInherente, idProteccionEmpresa, seleccion) VALUES (@p0, 143100, @p0, 1, @p1, @p2, @p3)", a(0), a(1), a(2), a(3) = 1)
            Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (@p0, @p0, 143101)", a(0))
            Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (@p0, 143101, @p0)", a(0))
        Next

        Dim sape = New SistemaGestionRiesgos.DaoEstudioAmenaza().ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgoyCombinadoConRIyPE(143101).TblEstudioAmenaza
        Dim porAmenaza = sape.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idAmenaza")))
        Assert.Equal(2, porAmenaza.Count)
        ' inherente 4 con protección 2 queda en residual 2; inherente 5 con protección 5 en 5
        Assert.Equal(2, CInt(porAmenaza(143101)("valorriesgoresidual")))
        Assert.Equal("Bajo", CStr(porAmenaza(143101)("riesgoResidual")))
        Assert.Equal(5, CInt(porAmenaza(143102)("valorriesgoresidual")))
        Assert.Equal("rojo", CStr(porAmenaza(143102)("colorNivelRR")))
    End Sub

End Class
