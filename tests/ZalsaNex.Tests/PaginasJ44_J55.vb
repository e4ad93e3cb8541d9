Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

' Jobs J44 to J55 (stages 5 to 8 of an audit). Rows with explicit ids use 100000 + job*1000 .. +999;
' rows the DAOs number themselves belong to a study id of that range.
Friend Module EtapasFinales

    ''' <summary>The HTML the page's ReportViewer writes for the report.</summary>
    Public Function Renderizar(ByVal reporte As Telerik.Reporting.Report) As String
        Dim visor As New Telerik.ReportViewer.WebForms.ReportViewer()
        visor.Report = reporte
        Dim texto As New IO.StringWriter()
        visor.RenderControl(New System.Web.UI.HtmlTextWriter(texto))
        Return texto.ToString()
    End Function

    ''' <summary>The data rows the report wrote, each by its column names (the columns row before it).</summary>
    Public Function Filas(ByVal html As String) As List(Of Dictionary(Of String, String))
        Dim lista As New List(Of Dictionary(Of String, String))
        Dim columnas As New List(Of String)
        For Each m As Match In Regex.Matches(html, "<tr class=""(columnas|fila)"">(.*?)</tr>", RegexOptions.Singleline)
            Dim celdas = Regex.Matches(m.Groups(2).Value, "<t[hd]>(.*?)</t[hd]>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(c) Net.WebUtility.HtmlDecode(c.Groups(1).Value)).ToList()
            If m.Groups(1).Value = "columnas" Then
                columnas = celdas
            Else
                Dim fila As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To Math.Min(columnas.Count, celdas.Count) - 1
                    fila(columnas(i)) = celdas(i)
                Next
                lista.Add(fila)
            End If
        Next
        Return lista
    End Function

    ''' <summary>A text of the reports' Idioma resources.</summary>
    Public Function Idioma(ByVal nombre As String) As String
        Return New Resources.ResourceManager("Com.Alvozo.Reportes.Idioma", GetType(Com.Alvozo.Reportes.Hallazgos).Assembly).GetString(nombre)
    End Function

    ''' <summary>Deletes the rows of each table (name, id column) whose id falls in the job's range.</summary>
    Public Sub BorrarRango(ByVal desde As Integer, ByVal ParamArray tablasYColumnas() As String)
        For i As Integer = 0 To tablasYColumnas.Length - 1 Step 2
            Bd.Ejecutar("DELETE FROM " & tablasYColumnas(i) & " WHERE " & tablasYColumnas(i + 1) & " BETWEEN @p0 AND @p1", desde, desde + 999)
        Next
    End Sub

    ''' <summary>Deletes the findings of a study with their recommendations and validations.</summary>
    Public Sub BorrarHallazgos(ByVal idEstudio As Integer)
        Bd.Ejecutar("DELETE FROM RecomendacionesHallazgosAuditoria WHERE idHallazgo IN (SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0)", idEstudio)
        Bd.Ejecutar("DELETE FROM ValidacionHallazgoAuditoria WHERE idHallazgo IN (SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0)", idEstudio)
        Bd.Ejecutar("DELETE FROM HallazgosAuditoria WHERE idEstudio = @p0", idEstudio)
    End Sub

    ''' <summary>A study of company 1 with that id, made anew.</summary>
    Public Sub NuevoEstudio(ByVal idEstudio As Integer, ByVal nombre As String)
        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio = @p0", idEstudio)
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, nombreEstudio, idEmpresa, idTipoEstudio, fechaCreacion) VALUES (@p0, @p1, 1, 1, @p2)", idEstudio, nombre, New Date(2026, 1, 15))
    End Sub


    ''' <summary>
    ''' A study whose threat (risk 3, protection 1: both within what compliance tests take) has two controls in
    ''' one scenario, checked by one C technique at one test site of the study's area. All ids are base + 1
    ''' (control 2 and its technique-control link: base + 2). Returns the selected site (SitioCheckList) id.
    ''' </summary>
    Public Function NuevaPruebaCumplimiento(ByVal baseId As Integer, ByVal idEtapa As String) As Integer
        Dim estudio As Integer = baseId + 1
        Bd.Ejecutar("DELETE FROM Sitio WHERE idEstudio = @p0", estudio)
        For Each t In {"MotivosIncumplimientoSeleccionadosE6", "RespuestasCkeckListPruebasCumplimiento", "EvaluacionCumplimientoporAmenazaySitio", "SitiosDebilidad"}
            Bd.Ejecutar("DELETE FROM " & t & " WHERE idSitioSeleccionado BETWEEN @p0 AND @p1", baseId, baseId + 999)
        Next
        Bd.Ejecutar("DELETE FROM MotivosIncumplimientooNoConformidad WHERE idEstudio = @p0", estudio)
        BorrarHallazgos(estudio)
        BorrarRango(baseId, "tecnicaAuditoriaControl", "idTecnicaAuditoriaControl", "TecnicasAuditoriaSeleccionada", "idTecnicaAuditoriaSeleccionada",
                    "TecnicaAuditoria", "id", "SitioCheckList", "idSitioSeleccionado", "Sitio", "idSitio", "EstudioEscenarioAmenazaControl", "idControl",
                    "Control", "idControl", "EstudioAmenazaArea", "idEstudioAmenazaArea", "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario",
                    "EstudioAmenaza", "idEstudioAmenaza", "EstudioEscenario", "idEstudioEscenario", "EstudioArea", "idEstudioArea",
                    "AreaOrganizacional", "idArea", "Amenaza", "idAmenaza", "Escenario", "idEscenario")
        Dim id As Integer = baseId + 1
        NuevoEstudio(estudio, "Auditoria " & baseId)
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, 'Cartera', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Cobranza', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, 'Fraude interno', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, 3, 1)", id, estudio)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p0)", id)
        Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (@p0, @p0, @p1, @p0, @p2)", id, estudio, idEtapa)
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (@p0, @p0)", id)
        Bd.Ejecutar("INSERT INTO TecnicaAuditoria (id, nombre, tipo, idEmpresa) VALUES (@p0, 'Inspeccion', 'C', 1)", id)
        Bd.Ejecutar("INSERT INTO TecnicasAuditoriaSeleccionada (idTecnicaAuditoriaSeleccionada, idEstudio, idTecnica, Etapa) VALUES (@p0, @p1, @p0, @p2)", id, estudio, idEtapa)
        For Each control In {id, id + 1}
            Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, idClase, idTipo, idEmpresa) VALUES (@p0, @p1, 1, 1, 1)", control, "Control " & control)
            Bd.Ejecutar("INSERT INTO EstudioEscenarioAmenazaControl (idControl, idEstudioAmenazaEscenario) VALUES (@p0, @p1)", control, id)
            Bd.Ejecutar("INSERT INTO tecnicaAuditoriaControl (idTecnicaAuditoriaControl, idControl, idTecnicaauditoriaseleccionada) VALUES (@p0, @p0, @p1)", control, id)
        Next
        Return id
    End Function


    ''' <summary>
    ''' A study (base + 1) with one internal-control finding in scenario base + 1 and its two
    ''' recommendations ("Conciliar saldos", high; "Capacitar al personal", medium); area, post and
    ''' official base + 1 answer for them. Returns the finding and the two recommendation ids.
    ''' </summary>
    Public Function NuevoSeguimiento(ByVal baseId As Integer) As Integer()
        Dim estudio As Integer = baseId + 1
        Bd.Ejecutar("DELETE FROM EjecucionSeguimiento WHERE idPlanResponsablesSeguimiento IN (SELECT idPlanResponsableSeguimiento FROM PlanResponsablesSeguimiento WHERE idEstudio = @p0)", estudio)
        Bd.Ejecutar("DELETE FROM PlanResponsablesSeguimiento WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM FechaCorte WHERE idEstudio = @p0", estudio)
        BorrarHallazgos(estudio)
        BorrarRango(baseId, "Funcionario", "idFuncionario", "Cargo", "idCargo", "AreaOrganizacional", "idArea", "Escenario", "idEscenario")
        NuevoEstudio(estudio, "Auditoria " & baseId)
        Dim id As Integer = baseId + 1
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Tesoreria', 1)", id)
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, 'Contabilidad', 1)", id)
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (@p0, 'Contador', @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idCargo, idEmpresa) VALUES (@p0, 'Marta Diaz', @p0, 1)", id)
        Dim hallazgos As New audDaoHallazgos
        hallazgos.GuardarHallazgoControlInterno(id, estudio, id, "Saldos sin conciliar", "C", "040405", 0, 0, 0, 1)
        Dim idHallazgo = CInt(Bd.Valor("SELECT idHallazgo FROM HallazgosAuditoria WHERE idEstudio = @p0", estudio))
        hallazgos.GuardarAnalisisdeHallazgoControlInterno("Falta de control", 1, "Perdidas", "", "", "1", Today, idHallazgo, "")
        Call New audDaoValidacionHallazgo().GuardarValidacionHallazgoAuditoria(idHallazgo, Today, "1", "", id, id)
        Dim recomendaciones As New audDaoRecomendacionesHallazgos
        recomendaciones.GuardarRecomendacionHallazgoAuditoria(0, idHallazgo, "Conciliar saldos", "Conciliar cada mes", 1, 1, 1)
        recomendaciones.GuardarRecomendacionHallazgoAuditoria(0, idHallazgo, "Capacitar al personal", "Capacitar", 2, 1, 1)
        Dim ids = recomendaciones.ConsultarrecomendacionesHallazgos(CStr(idHallazgo)).Tables(0).Rows.Cast(Of DataRow)().OrderBy(Function(r) CInt(r("idRecomendacion"))).Select(Function(r) CInt(r("idRecomendacion"))).ToList()
        Return {idHallazgo, ids(0), ids(1)}
    End Function

End Module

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

' J50 Audit stage 7 (substantive tests): sites, threats/critical figures, techniques, scope, test design, checklist
Public Class J50_PreparacionPruebasSustantivas

    <Fact>
    Public Sub SoloLosSitiosConHallazgoEnCumplimientoPasanUnaVezALasPruebasSustantivas()
        Dim sitioDebil = EtapasFinales.NuevaPruebaCumplimiento(150000, "040406")
        Const estudio As Integer = 150001
        Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (150002, 150001, @p0, 150001, '040406')", estudio)
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio, EstadoRespondidoCheck) VALUES (150002, 150002, 'T')")
        Dim sitios As New DaoSitio
        sitios.ActualizaEstadoSitio(sitioDebil, "T")
        Call New audDaoHallazgos().GuardarHallazgoPruebas(150001, estudio, sitioDebil, "Cumplimiento 30%", "PC", "040406", "", 1)

        ' what EvaluarResultadosCumplimientoEtapaSeis does after evaluating, run twice
        Dim evaluacion As New audDaoEvaluacionCumplimiento
        For vez As Integer = 1 To 2
            For Each s As DataRow In sitios.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(estudio, "040406").Tables(0).Rows
                If evaluacion.ConsultarExistenciadeSitioConDebilidad(CInt(s("idSitioSeleccionado"))).Tables(0).Rows.Count = 0 Then
                    evaluacion.InsertarSitioCondebilidad(CInt(s("idSitioSeleccionado")))
                End If
            Next
            For Each d As DataRow In evaluacion.ConsultarSitiosConDebilidad("040406", estudio).Tables(0).Rows
                If evaluacion.ConsultarExistenciaSitiosConDebilidadenTablaSitio(CInt(d("idSitioDebilidad"))).Tables(0).Rows.Count = 0 Then
                    Assert.Equal(1, evaluacion.InsertarSitioCondebilidad("040406", estudio, CInt(d("idSitioDebilidad"))))
                End If
            Next
        Next

        ' SitioPruebaE7 lists them as the weak sites of stage 6
        Dim debiles = New audDaoAreasE6yE7().ConsultarAreaEtapa6(estudio).Tables(0).Rows.Cast(Of DataRow)().ToList()
        Assert.Single(debiles)
        Assert.Equal("150001 - Cartera", CStr(debiles(0)("identificadorNombre")))
        Assert.Equal(0, CInt(debiles(0)("idSitioSeleccionado")))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM Sitio WHERE idEstudio = @p0 AND idEtapa = '040407'", estudio)))
    End Sub

End Class

' J51 Audit stage 7: execute substantive tests, accuracy evaluation by threat/area, residual-risk comparison
Public Class J51_EjecucionPruebasSustantivas

    <Fact>
    Public Sub LasCifrasRespondidasYJustificadasDanLaExactitudDelSitioEnElReporte()
        Dim sitio = EtapasFinales.NuevaPruebaCumplimiento(151000, "040407")
        Const estudio As Integer = 151001
        Bd.Ejecutar("DELETE FROM NoConformidadPruebaSustantiva WHERE idRespuesta IN (SELECT idRespuesta FROM RespuestaPruebaSustantiva WHERE idSitioSeleccionado = @p0)", sitio)
        Bd.Ejecutar("DELETE FROM RespuestaPruebaSustantiva WHERE idSitioSeleccionado = @p0", sitio)
        Bd.Ejecutar("DELETE FROM SitioAmenaza WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(151000, "TecnicaAuditoriaCifraCritica", "idCifraAmenazaEstudio", "CifrasCriticasPorAmenaza", "idCifraCriticaAmenaza", "CifrasCriticas", "idCifra")
        Bd.Ejecutar("UPDATE TecnicaAuditoria SET tipo = 'S' WHERE id = 151001")
        For Each c In {({151001, "Saldo de cartera"}), ({151002, "Intereses causados"})}
            Bd.Ejecutar("INSERT INTO CifrasCriticas (idCifra, descripcion, idEmpresa, idEstudio, tipoDato) VALUES (@p0, @p1, 1, @p2, 'N')", c(0), c(1), estudio)
            Bd.Ejecutar("INSERT INTO CifrasCriticasPorAmenaza (idCifraCriticaAmenaza, idCifraCritica, idAmenaza) VALUES (@p0, @p0, 151001)", c(0))
            Bd.Ejecutar("INSERT INTO TecnicaAuditoriaCifraCritica (idCifraAmenazaEstudio, idTecnicaAuditoriaSeleccionada) VALUES (@p0, 151001)", c(0))
            Bd.Ejecutar("INSERT INTO SitioAmenaza (idArea, idCifra, idEstudio, idEtapa, idTecnica) VALUES (151001, @p0, @p1, '040405', 151001)", c(0), estudio)
        Next
        Dim cuestionario As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoCuestionario
        Dim pendientes = Function() cuestionario.SitioTecnicaCifraSinMotivo(1, estudio, CStr(sitio)).Tables(0).Rows.Count
        Assert.Equal(2, pendientes())

        ' Cuestionario: the first figure is right ("S", 5); the second is not ("NS", 0) and needs its reason
        Dim respuestas As New Com.Alvozo.LogicaNegocio.DSRespuestaPruebaSustantiva
        For Each r In {({151001, 1}), ({151002, 4})}
            Dim fila = respuestas.TblRespuestaPruebaSustantiva.NewTblRespuestaPruebaSustantivaRow()
            fila.idTecnicaAuditoria = 151001 : fila.idCifraCritica = r(0) : fila.idSitio = sitio : fila.idRespuestaEmpresa = r(1) : fila.Comentario = ""
            cuestionario.AgregaRespuesta(fila)
        Next
        Assert.Equal(1, pendientes())
        Dim idMotivo = New audDaoMotivosIncumplimiento().AgregarMotivosdeincumplimientoporEstudioyEtapa(estudio, "040407", "Registro tardio")
        Assert.Equal("Registro tardio", CStr(cuestionario.ConsultaMotivoNoConformidad(estudio).Tables(0).Rows(0)("Motivo")))
        Dim idRespuesta = CInt(cuestionario.ConsultaRespuestaSustantiva(151001, 151002, sitio).Tables(0).Rows(0)("idRespuesta"))
        cuestionario.AgregaNoConformidad(idMotivo, idRespuesta)
        Assert.Equal(0, pendientes())
        Call New DaoSitio().ActualizaEstadoSitio(sitio, "T")

        ' EvaluarExactitud
        Dim amenaza = cuestionario.AmenazaPorSitio(1, estudio, CStr(sitio)).Tables(0).Rows.Cast(Of DataRow)().Single()
        Dim cifras = cuestionario.CifraPorAmenaza(1, estudio, CStr(sitio), CStr(amenaza("idEstudioAmenaza"))).Tables(0)
        Assert.Equal(2, cifras.Rows.Count)
        Assert.Equal(5, CInt(cifras.Compute("Sum(valorRespuesta)", "").ToString()))
        Dim ev = New Com.Alvozo.LogicaNegocio.DsEvaluacionCumplimiento().TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow()
        ev.idSitioSeleccionado = sitio : ev.idEstudioAmenaza = CInt(amenaza("idEstudioAmenaza")) : ev.puntajeMaximoposible = 10 : ev.puntajeobtenido = 5
        ev.porcentajeCumplimiento = 50 : ev.idRangoPorcentaje = 3 : ev.idEtapa = "040407"
        Assert.Equal(1, New audDaoEvaluacionCumplimiento().GuardarEvaluacion(ev))

        Dim reporte As New Com.Alvozo.Reportes.ResultadoEvaluacion()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = estudio
        Dim filas = EtapasFinales.Filas(EtapasFinales.Renderizar(reporte))
        Assert.Equal(2, filas.Count)
        Assert.All(filas, Sub(f)
                              Assert.Equal(50D, CDec(f("porcentajeCumplimiento")))
                              Assert.Equal("Aceptable", f("descripcionPE"))
                              Assert.Equal("151001 - Cartera", f("nombreSitio"))
                          End Sub)
        Assert.Equal({0, 5}, filas.Select(Function(f) CInt(f("valorRespuesta"))).OrderBy(Function(v) v).ToArray())
    End Sub

End Class

' J52 Audit stage 7: COBIT information-criteria evaluation
Public Class J52_EvaluacionCriteriosCobit

    <Fact>
    Public Sub CadaCriterioElegidoSeCalificaPorElPuntajeDeSusPreguntasRespondidas()
        Const estudio As Integer = 152001
        Bd.Ejecutar("DELETE FROM CuestionarioCriterioCobit WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM CriteriosPorEstudio WHERE idEstudio = @p0", estudio)
        EtapasFinales.BorrarRango(152000, "PreguntaCobit", "idPregunta", "CriterioCobit", "idCriterio")
        EtapasFinales.NuevoEstudio(estudio, "Auditoria J52")
        For Each c In {({152001, "Confidencialidad"}), ({152002, "Integridad"})}
            Bd.Ejecutar("INSERT INTO CriterioCobit (idCriterio, nombreCriterio, idEmpresa) VALUES (@p0, @p1, 1)", c(0), c(1))
        Next
        For Each p In {({152001, 152001}), ({152002, 152001}), ({152003, 152002})}
            Bd.Ejecutar("INSERT INTO PreguntaCobit (idPregunta, descripcionPregunta, idCriterio, idEmpresa) VALUES (@p0, @p1, @p2, 1)", p(0), "Pregunta " & p(0), p(1))
        Next
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit

        ' SeleccionCriterio: both characteristics, then their questions; choosing one twice keeps one
        Dim criterios As New Dictionary(Of Integer, Integer)
        For Each idCriterio In {152001, 152002}
            criterios(idCriterio) = dao.AgregarCaracteristicaEstudio(1, estudio, idCriterio)
        Next
        Assert.Equal(152001, dao.AgregarCaracteristicaEstudio(1, estudio, 152001))
        Assert.DoesNotContain(dao.ConsultarCaracteristicaPorSeleccionar(1, estudio).Tables(0).Rows.Cast(Of DataRow)(), Function(r) CInt(r("idCriterio")) >= 152000 AndAlso CInt(r("idCriterio")) < 153000)
        Assert.Equal(2, dao.CriterioElegible(1, estudio, "152001").Tables(0).Rows.Count)
        Dim cuestionario As New Dictionary(Of Integer, Integer)
        For Each p In {({152001, 152001}), ({152002, 152001}), ({152003, 152002})}
            cuestionario(p(0)) = dao.AgregarCriterioEstudio(1, estudio, criterios(p(1)), p(0))
        Next
        Assert.Equal(cuestionario(152002), dao.AgregarCriterioEstudio(1, estudio, criterios(152001), 152002))
        Assert.Equal(0, dao.CriterioElegible(1, estudio, "152001").Tables(0).Rows.Count)
        Assert.Equal(0, dao.ConsultarCaracteristicaSinPregunta(estudio).Tables(0).Rows.Count)

        ' CuestionarioCriterio: answers S (5) and CS (4) for the first, NS (0) for the second
        Assert.Equal(3, dao.PreguntaSinRespuesta(1, CStr(estudio)).Tables(0).Rows.Count)
        dao.ActualizaCuestionario(1, "", cuestionario(152001))
        dao.ActualizaCuestionario(2, "Parcial", cuestionario(152002))
        dao.ActualizaCuestionario(4, "", cuestionario(152003))
        Assert.Equal(0, dao.PreguntaSinRespuesta(1, CStr(estudio)).Tables(0).Rows.Count)

        ' ResultadoEvaluacionCriterio
        Dim resultado = dao.ResultadoEvaluacion(1, CStr(estudio)).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idCriterio")))
        Assert.Equal(10, CInt(resultado(152001)("Pmp")))
        Assert.Equal(9, CInt(resultado(152001)("Puntos")))
        Assert.Equal(90D, CDec(resultado(152001)("Porcentaje")))
        Assert.Equal("1", CStr(resultado(152001)("valorProteccion")))
        Assert.Equal("Excelente", CStr(resultado(152001)("descripcionProteccion")))
        Assert.Equal(0D, CDec(resultado(152002)("Porcentaje")))
        Assert.Equal("rojo", CStr(resultado(152002)("colorProteccion")))
    End Sub

End Class

' J53 Audit report (informe de auditoria) and cover pages
Public Class J53_InformeAuditoria

    <Fact>
    Public Sub ElInformeDeLosSitiosElegidosLlevaSuCartaDeEntregaYSusHallazgos()
        Dim sitio = EtapasFinales.NuevaPruebaCumplimiento(153000, "040407")
        Const estudio As Integer = 153001
        Bd.Ejecutar("DELETE FROM CartadeEntrega WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (153002, 153001, @p0, 153001, '040407')", estudio)
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio, EstadoRespondidoCheck) VALUES (153002, 153002, 'T')")
        Call New DaoSitio().ActualizaEstadoSitio(sitio, "T")
        Dim carta As New audDaoCartaAuditoria
        For Each s In {sitio, 153002}
            carta.GuardarCartaAuditoriaControlInterno("040407", "Ciudad " & s, New Date(2026, 4, 1), "Ana", 0, 1, estudio, "Grupo A", "SA", s, 0, 0)
            carta.GuardarCartaAuditoriaDestinoControlInterno("040407", "2", 0, 0, "Cali", "1", 1, estudio, "SA", s, 0, 0)
        Next
        Dim hallazgos As New audDaoHallazgos
        hallazgos.GuardarHallazgoPruebas(153001, estudio, sitio, "Exactitud 50%", "PS", "040407", "", 1)
        Dim idHallazgo = CInt(hallazgos.ConsultarHallazgosporSitioyAmenaza(sitio, estudio, "040407").Tables(0).Rows(0)("idHallazgo"))
        hallazgos.GuardarAnalisisdeHallazgoControlInterno("", 2, "Saldos errados", "", "", "1", Today, idHallazgo, "")
        Call New audDaoRecomendacionesHallazgos().GuardarRecomendacionHallazgoAuditoria(0, idHallazgo, "Conciliar", "Conciliar los saldos", 1, 1, 1)

        ' InformeAuditoria: both finished sites are offered; the report takes the chosen one
        Assert.Equal(2, carta.ConsultarSitiosParaInforme(estudio, "040407").Tables(0).Rows.Count)
        Dim reporte As New Com.Alvozo.Reportes.ReporteInformeAuditoria()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = estudio : reporte.IdEtapa = "040407" : reporte.NivelInforme = "SA"
        reporte.IdSitioSeleccionado = CStr(sitio)
        Dim html = EtapasFinales.Renderizar(reporte)
        Dim filas = EtapasFinales.Filas(html)
        Assert.Equal("153001-Cartera", filas.First(Function(f) f.ContainsKey("nombresitio"))("nombresitio"))
        Assert.Contains(Com.Alvozo.Reportes.CartaEntrega.doctor(), html)
        Assert.Contains("Ciudad 153001, 01/04/2026", html)
        Assert.DoesNotContain("Ciudad 153002", html)
        Assert.Contains("Exactitud 50%", html)
        Assert.Contains(vbCrLf & "1) Conciliar los saldos", html)
    End Sub

End Class

' J54 Audit stage 8: follow-up plan and execution of findings/recommendations
Public Class J54_PlanYEjecucionSeguimiento

    <Fact>
    Public Sub CadaCorteSigueLasRecomendacionesVencidasHastaQueSeImplantan()
        Dim ids = EtapasFinales.NuevoSeguimiento(154000)
        Const estudio As Integer = 154001
        Dim plan As New audDaoPlanSeguimiento
        ' PlanSeguimiento: who implants each recommendation and by when; saving again only moves the date
        Assert.Equal(1, plan.GuardarresponsablesPlanEjecucion(estudio, ids(1), 154001, 154001, 0, New Date(2026, 2, 1), "RI", "CI"))
        Assert.Equal(1, plan.GuardarresponsablesPlanEjecucion(estudio, ids(1), 154001, 154001, 0, New Date(2026, 2, 10), "RI", "CI"))
        Assert.Equal(1, plan.GuardarresponsablesPlanEjecucion(estudio, ids(2), 154001, 154001, 0, New Date(2026, 6, 30), "RI", "CI"))
        Assert.Equal(1, plan.GuardarresponsablesPlanEjecucion(estudio, ids(1), 0, 0, 1, New Date(2026, 3, 15), "AA", "CI"))
        Dim encargado = plan.ConsultarEncargadosImplantarRecomendacion(CStr(estudio), CStr(ids(1)), "CI", "RI").Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(New Date(2026, 2, 10), CDate(encargado("fechaCompromiso")))
        Assert.Equal(154001, CInt(encargado("idCargo")))

        ' EjecucionSeguimiento at the first cut-off: only the first recommendation is due
        Dim ejecucion As New audDaoEjecucionSeguimiento
        Dim corte1 As New Date(2026, 3, 31)
        Assert.Equal(1, ejecucion.GuardarFechadeCorte(estudio, corte1, "I", "040405"))
        Dim idCorte1 = CInt(ejecucion.ConsultarMaximaFechadeCorte(estudio, "040405").Tables(0).Rows(0)("idFechaCorte"))
        Assert.Equal("154001 - Tesoreria", CStr(ejecucion.ConsultarEscenariosConRecomendacionespendientes(estudio, "RI", "CI", corte1, idCorte1).Tables(0).Rows(0)("descripcionLista")))
        Dim pendientes = ejecucion.ConsultarDatosSeguimiento(154001, estudio, "RI", "CI", corte1, idCorte1).Tables(0).Rows.Cast(Of DataRow)().ToList()
        Assert.Equal({ids(1)}, pendientes.Select(Function(r) CInt(r("idRecomendacion"))).ToArray())
        Assert.Equal(0, CInt(pendientes(0)("Respuesta")))
        ' AsignarMotivosE8: in process, then implanted at the same cut-off
        Dim respuesta = New Com.Alvozo.LogicaNegocio.DsRespuestasSeguimiento().TblRespuestasSeguimiento.NewTblRespuestasSeguimientoRow()
        respuesta.idPlanResponsablesSeguimiento = CInt(pendientes(0)("idPlanResponsableSeguimiento")) : respuesta.idFechaCorte = idCorte1
        respuesta.EstadoAtencion = 3 : respuesta.comentario = "Avanza"
        Assert.Equal(1, ejecucion.GuardarRespuestaEstadoAtencion(respuesta))
        respuesta.EstadoAtencion = 1 : respuesta.comentario = "Lista"
        Assert.Equal(1, ejecucion.GuardarRespuestaEstadoAtencion(respuesta))
        Assert.Equal(1, CInt(ejecucion.ConsultarDatosSeguimiento(154001, estudio, "RI", "CI", corte1, idCorte1).Tables(0).Rows(0)("Respuesta")))

        ' the next cut-off also asks for the second one; the first shows when it was last followed
        Dim corte2 As New Date(2026, 7, 31)
        ejecucion.GuardarFechadeCorte(estudio, corte2, "I", "040405")
        Dim idCorte2 = CInt(ejecucion.ConsultarMaximaFechadeCorte(estudio, "040405").Tables(0).Rows(0)("idFechaCorte"))
        Assert.NotEqual(idCorte1, idCorte2)
        Dim siguientes = ejecucion.ConsultarDatosSeguimiento(154001, estudio, "RI", "CI", corte2, idCorte2).Tables(0).Rows.Cast(Of DataRow)()
        Assert.Equal({ids(1), ids(2)}, siguientes.Select(Function(r) CInt(r("idRecomendacion"))).OrderBy(Function(i) i).ToArray())
        Assert.Single(ejecucion.ConsultarEscenariosConRecomendacionespendientes(estudio, "RI", "CI", corte2, idCorte2).Tables(0).Rows)
        Assert.Equal(corte1, CDate(siguientes.First(Function(r) CInt(r("idRecomendacion")) = ids(1))("FechaUltimoSeguimiento")))
    End Sub

End Class

''' <summary>
''' A small SMTP server on 127.0.0.1 (a free port) for the alert tests: it answers the dialogue and keeps the
''' recipients and the data of each message it receives.
''' </summary>
Friend Class ReceptorSmtp
    Implements IDisposable

    Private ReadOnly escucha As Net.Sockets.TcpListener
    Public ReadOnly Mensajes As New List(Of String)
    Public ReadOnly Destinatarios As New List(Of String)
    Public ReadOnly Puerto As Integer

    Public Sub New()
        escucha = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        escucha.Start()
        Puerto = CType(escucha.LocalEndpoint, Net.IPEndPoint).Port
        Dim hilo As New Threading.Thread(AddressOf Atender)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    Private Sub Atender()
        Try
            Do
                Using cliente = escucha.AcceptTcpClient()
                    Dim flujo = cliente.GetStream()
                    Dim lector As New IO.StreamReader(flujo, Text.Encoding.ASCII)
                    Dim escritor As New IO.StreamWriter(flujo, Text.Encoding.ASCII)
                    escritor.NewLine = vbCrLf
                    escritor.AutoFlush = True
                    escritor.WriteLine("220 prueba ESMTP")
                    Do
                        Dim linea = lector.ReadLine()
                        If linea Is Nothing Then Exit Do
                        Dim orden = linea.ToUpperInvariant()
                        If orden.StartsWith("RCPT TO:") Then
                            SyncLock Mensajes
                                Destinatarios.Add(linea.Substring(8).Trim().Trim("<"c, ">"c))
                            End SyncLock
                            escritor.WriteLine("250 OK")
                        ElseIf orden = "DATA" Then
                            escritor.WriteLine("354 Termine con <CRLF>.<CRLF>")
                            Dim datos As New Text.StringBuilder()
                            Do
                                Dim l = lector.ReadLine()
                                If l Is Nothing OrElse l = "." Then Exit Do
                                datos.Append(If(l.StartsWith(".."), l.Substring(1), l)).Append(vbCrLf)
                            Loop
                            SyncLock Mensajes
                                Mensajes.Add(datos.ToString())
                            End SyncLock
                            escritor.WriteLine("250 OK")
                        ElseIf orden = "QUIT" Then
                            escritor.WriteLine("221 Adios")
                            Exit Do
                        Else
                            escritor.WriteLine("250 OK")
                        End If
                    Loop
                End Using
            Loop
        Catch ex As Net.Sockets.SocketException
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        Catch ex As IO.IOException
        End Try
    End Sub

    ''' <summary>A header of a received message, its encoded words decoded.</summary>
    Public Shared Function Encabezado(ByVal mensaje As String, ByVal nombre As String) As String
        Dim cabecera = Regex.Replace(mensaje.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)(0), "\r\n[ \t]+", " ")
        Dim m = Regex.Match(cabecera, "^" & nombre & ":\s*(.*)$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Dim valor = Regex.Replace(m.Groups(1).Value.TrimEnd(), "\?=\s+=\?", "?==?")
        Return Regex.Replace(valor, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=",
                             Function(p) If(p.Groups(2).Value.ToUpperInvariant() = "B",
                                            Text.Encoding.GetEncoding(p.Groups(1).Value).GetString(Convert.FromBase64String(p.Groups(3).Value)),
                                            ComillasImprimibles(p.Groups(3).Value.Replace("_", " "), Text.Encoding.GetEncoding(p.Groups(1).Value))))
    End Function

    ''' <summary>The body of a received message, decoded from its transfer encoding (UTF-8 text).</summary>
    Public Shared Function Cuerpo(ByVal mensaje As String) As String
        Dim partes = mensaje.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        Dim codificacion = Encabezado(mensaje, "Content-Transfer-Encoding").ToLowerInvariant()
        If codificacion = "base64" Then Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(partes(1), "\s", "")))
        If codificacion = "quoted-printable" Then Return ComillasImprimibles(Regex.Replace(partes(1), "=\r\n", ""), Text.Encoding.UTF8).TrimEnd()
        Return partes(1).TrimEnd()
    End Function

    Private Shared Function ComillasImprimibles(ByVal texto As String, ByVal codificacion As Text.Encoding) As String
        Dim bytes As New List(Of Byte)
        Dim i As Integer = 0
        While i < texto.Length
            If texto(i) = "="c AndAlso i + 2 < texto.Length AndAlso Uri.IsHexDigit(texto(i + 1)) AndAlso Uri.IsHexDigit(texto(i + 2)) Then
                bytes.Add(Convert.ToByte(texto.Substring(i + 1, 2), 16))
                i += 3
            Else
                bytes.AddRange(codificacion.GetBytes(texto(i).ToString()))
                i += 1
            End If
        End While
        Return codificacion.GetString(bytes.ToArray())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        escucha.Stop()
    End Sub

End Class

' J55 Audit stage 8: recommendation status/statistics, overdue items, responsible persons, e-mail alerts
Public Class J55_AlertasYEstadoRecomendaciones

    <Fact>
    Public Sub ElRecordatorioVencidoLlegaPorCorreoALasDireccionesDelFuncionarioUnaSolaVez()
        Bd.Ejecutar("DELETE FROM RecordatorioAuditoriaFuncionario WHERE idRecordatorioAuditoria BETWEEN 155000 AND 155999")
        EtapasFinales.BorrarRango(155000, "RecordatorioAuditoria", "idRecordatorioAuditoria", "Correo", "idCorreo", "Funcionario", "idFuncionario")
        Bd.Ejecutar("DELETE FROM ConfiguraCorreo WHERE idEmpresa = 155001")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idEmpresa) VALUES (155001, 'Marta Diaz', 155001), (155002, 'Sin correo', 155001)")
        Bd.Ejecutar("INSERT INTO Correo (idCorreo, idFuncionario, direccionCorreo) VALUES (155001, 155001, 'marta@empresa.test'), (155002, 155001, 'mdiaz@casa.test')")
        ' due on the day: one to the official with addresses, one to the official without; one due later
        For Each r In {({155001, 155001, 1}), ({155002, 155002, 1}), ({155003, 155001, 20})}
            Bd.Ejecutar("INSERT INTO RecordatorioAuditoria (idRecordatorioAuditoria, asuntoAlerta, mensajeAlerta, fechaAlerta) VALUES (@p0, @p1, @p2, @p3)",
                        r(0), "Vence la recomendación " & r(0), "Debe implantar la recomendación " & r(0) & " del plan de mejoramiento.", New Date(2001, 5, r(2), 9, 0, 0))
            Bd.Ejecutar("INSERT INTO RecordatorioAuditoriaFuncionario (idRecordatorioAuditoria, idFuncionario) VALUES (@p0, @p1)", r(0), r(1))
        Next

        Using receptor As New ReceptorSmtp()
            ' ConfiguracionCorreos: the company's mail server is the local receiver
            Assert.Equal(1, New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos().InsertarConfiguracioncorreo("127.0.0.1", receptor.Puerto, "alertas@zalsanex.test", "", False, 155001, "Alertas ZalsaNex"))
            Dim gestor = Com.Alvozo.LogicaNegocioImpl.GestorEnvioDeAlertas.GestorEnvioAlertas.getInstance()
            gestor.envioRecordatorios(New Date(2001, 5, 1))
            gestor.envioRecordatorios(New Date(2001, 5, 1))

            Dim mensaje = receptor.Mensajes.Single()
            Assert.Equal({"marta@empresa.test", "mdiaz@casa.test"}, receptor.Destinatarios.OrderBy(Function(d) d).ToArray())
            Assert.Equal("Vence la recomendación 155001", ReceptorSmtp.Encabezado(mensaje, "Subject"))
            Assert.Contains("alertas@zalsanex.test", ReceptorSmtp.Encabezado(mensaje, "From"))
            Assert.Contains("Alertas ZalsaNex", ReceptorSmtp.Encabezado(mensaje, "From"))
            Assert.Equal("Debe implantar la recomendación 155001 del plan de mejoramiento.", ReceptorSmtp.Cuerpo(mensaje))
        End Using
        Dim enviadas = Function(id As Integer) Bd.Valor("SELECT enviada FROM RecordatorioAuditoria WHERE idRecordatorioAuditoria = @p0", id)
        Assert.True(CBool(enviadas(155001)))
        Assert.True(IsDBNull(enviadas(155002)))
        Assert.True(IsDBNull(enviadas(155003)))
    End Sub

    <Fact>
    Public Sub LosResponsablesQueVencenEnTreintaDiasSalenConLaFechaDelAuditorAsignado()
        Dim ids = EtapasFinales.NuevoSeguimiento(155500)
        Const estudio As Integer = 155501
        Dim plan As New audDaoPlanSeguimiento
        plan.GuardarresponsablesPlanEjecucion(estudio, ids(1), 155501, 155501, 0, Today.AddDays(10), "RI", "CI")
        plan.GuardarresponsablesPlanEjecucion(estudio, ids(1), 0, 0, 1, Today.AddDays(5), "AA", "CI")
        plan.GuardarresponsablesPlanEjecucion(estudio, ids(2), 155501, 155501, 0, Today.AddDays(60), "RI", "CI")

        Dim reporte As New Com.Alvozo.Reportes.ResponsablesdeImplantarVenceTreintadias()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = estudio : reporte.TipoSeguimiento = "CI" : reporte.TipoResponsabilidad = "RI"
        Dim fila = EtapasFinales.Filas(EtapasFinales.Renderizar(reporte)).Single()
        Assert.Equal(ids(1), CInt(fila("idRecomendacion")))
        Assert.Equal("Marta Diaz", fila("nombreFuncionario"))
        Assert.Equal("Contador", fila("NombreCargo"))
        Assert.Equal(Today.AddDays(5), CDate(fila("FechaCompromisoAuditorAsignado")).Date)
    End Sub

End Class
