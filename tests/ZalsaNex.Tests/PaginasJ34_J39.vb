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
