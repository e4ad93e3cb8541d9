Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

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
