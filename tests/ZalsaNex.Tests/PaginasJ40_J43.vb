Imports Xunit
Imports System.Net
Imports System.Text.RegularExpressions
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

' J40 Etapa 3: reportes de riesgo inherente, perfiles y alternativas de tratamiento
<Collection("Sitio")>
Public Class J40_PerfilesRiesgoInherente

    ' Del reporte por categoría a las amenazas de la categoría con su riesgo; el perfil toma el mayor riesgo de
    ' cada categoría crítica; las amenazas de riesgo uno se eligen a mano y cada amenaza guarda sus
    ' alternativas de tratamiento, que no pueden quedar vacías.
    <Fact>
    Public Sub ElReporteYElPerfilMuestranElRiesgoYCadaAmenazaGuardaSusAlternativas()
        Const estudio As Integer = 140001
        EstudioRiesgos.Crear(140000)
        Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, texto) VALUES (140001, 'ALTERNATIVA', 'Evitar J40'), (140002, 'ALTERNATIVA', 'Mitigar J40')")
        Bd.Ejecutar("INSERT INTO AlternativaTratamiento (idAlternativa, idDescripcion) VALUES (140001, 140001), (140002, 140002)")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("SeleccionarReporteRI.aspx", estudio, "04040306")).SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"rblReporteRI", "1"}}, "btnAceptar").SinFalla()
        Dim categorias = b.Filas("gvListaCategoria").Skip(1).Select(Function(f) f(1)).ToList()
        Assert.Equal({"Riesgo legal", "Riesgo operativo"}, categorias.OrderBy(Function(c) c))
        b.Pulsar("lnkVerReporte", "", categorias.IndexOf("Riesgo operativo")).SinFalla()
        Assert.Contains("IdEstudioCategoria=140001", b.Url.ToString())
        Dim amenazas = b.Filas("gvListaAmenaza").Skip(1).ToList()
        Assert.Equal({"Fraude interno", "Caída del sistema"}, amenazas.Select(Function(f) f(1)))
        Assert.Equal({"5", "5"}, {amenazas(0)(3), amenazas(0)(5)})
        ' la celda del riesgo toma el color de su nivel
        Assert.Equal(2, Regex.Matches(EstudioRiesgos.Tabla(b, "gvListaAmenaza"), "<td style=""background-color:").Count)

        b.Abrir(EstudioRiesgos.Ruta("PerfilRICategoriaRiesgo.aspx", estudio, "0404030701")).SinFalla()
        Dim perfil = b.Filas("gvPerfilRICategoria").Skip(1).ToDictionary(Function(f) f(1), Function(f) f(3))
        Assert.Equal(2, perfil.Count)
        Assert.Equal("5", perfil("Riesgo operativo"))
        Assert.Equal("4", perfil("Riesgo legal"))
        b.Pulsar("gvPerfilRICategoria", "", perfil.Keys.ToList().IndexOf("Riesgo legal")).SinFalla()
        Assert.Contains("IdCategoriaRiesgo=140002", b.Url.ToString())

        b.Abrir(EstudioRiesgos.Ruta("SeleccionarAlternativaTratamientoEtapa2.aspx", estudio, "04040308")).SinFalla()
        Dim filas = b.Filas("gvListaAmenazas").Skip(1).Select(Function(f) f(1)).ToList()
        Assert.Equal(4, filas.Count)
        ' solo la amenaza de riesgo uno se puede desmarcar; se elige
        Dim casilla = Regex.Matches(b.Html, "name=""([^""]*chkAmenaza)""").Cast(Of Match)().Single().Groups(1).Value
        b.Enviar(New Dictionary(Of String, String) From {{casilla, "on"}}, "btnGuardar").SinFalla()
        Assert.True(CBool(Bd.Valor("SELECT seleccion FROM EstudioAmenaza WHERE idEstudioAmenaza = 140004")))

        For Each a In {({"Fraude interno", "140002"}), ({"Robo de efectivo", "140001,140002"}), ({"Caída del sistema", ""})}
            b.Abrir(EstudioRiesgos.Ruta("SeleccionarAlternativaTratamientoEtapa2.aspx", estudio, "04040308"))
            b.Pulsar("lnkEditar", "", filas.IndexOf(a(0))).SinFalla()
            Dim marcadas As New Dictionary(Of String, String)
            For Each alternativa In a(1).Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                marcadas(Regex.Match(b.Html, "name=""([^""]*chkAlternativa\$\d+)""[^>]*value=""" & alternativa & """").Groups(1).Value) = alternativa
            Next
            b.Enviar(marcadas, "btnGuardarAlternativa").SinFalla()
            Assert.Equal(a(1) <> "", EstudioRiesgos.Visible(b, "lblExito"))
            Assert.Equal(a(1) = "", EstudioRiesgos.Visible(b, "lblSinSeleccion"))
        Next
        Dim guardadas = Function(id As Integer) String.Join(",", Enumerable.Range(140001, 2).Where(Function(alt) CInt(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaAlternativa WHERE idEstudioAmenaza = @p0 AND idAlternativa = @p1", id, alt)) = 1))
        Assert.Equal({"140002", "140001,140002", ""}, {guardadas(140001), guardadas(140003), guardadas(140002)})
    End Sub

    ' Una auditoría que aún no tiene amenazas con riesgo inherente guarda su selección vacía sin fallar.
    <Fact>
    Public Sub SinAmenazasLaSeleccionSeGuardaSinFallar()
        Const estudio As Integer = 140501
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", estudio)
        EstudiosPrueba.Crear(estudio, 1, "EstudioAmenaza")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', terminado = false WHERE idEstudio = @p0", estudio)
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("SeleccionarAlternativaTratamientoEtapa2.aspx", estudio, "04040308")).SinFalla()
        b.Enviar(boton:="btnGuardar").SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblExito"))
    End Sub

End Class

' J41 Etapa 4: matrices de localización de amenazas (escenario x área x categoría de riesgo)
<Collection("Sitio")>
Public Class J41_MatricesLocalizacion

    ' La matriz de escenarios y áreas solo ofrece las celdas con amenazas elegidas; cada una lleva a documentar
    ' su ocurrencia, que no admite más cifras de las que caben.
    <Fact>
    Public Sub LaMatrizOfreceLasCeldasConAmenazasYCadaUnaGuardaSuOcurrencia()
        Const estudio As Integer = 141001
        EstudioRiesgos.Crear(141000)
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("DocumentarMatrizEscenariosVsAreas.aspx", estudio, "04040401")).SinFalla()
        Assert.Equal(3, b.Filas("gvMatriz").Count)
        ' celdas: (escenario, área) con amenazas elegidas; la del escenario y el área 2 solo tiene una sin elegir
        Dim celdas = Regex.Matches(b.Html, "WebForm_DoPostback\(&quot;ctl00\$ContenidoPrincipal\$gvMatriz[^&]*&quot;,&quot;&quot;,&quot;(.*?)&quot;").Cast(Of Match)() _
            .Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
        Assert.Equal(3, celdas.Count)
        Assert.Equal(3L, CLng(Bd.Valor("SELECT COUNT(*) FROM EscenarioArea WHERE idEstudioEscenario BETWEEN 141001 AND 141002")))
        Dim celda = Function(esc As Integer, area As Integer) celdas.Single(Function(c) c.Contains("IdEstudioEscenario=" & esc & "&IdEstudioArea=" & area & "&"))

        For Each o In {({141001, 141001, "3"}), ({141002, 141001, "2"}), ({141001, 141002, "1234567890"})}
            b.Abrir("/" & celda(CInt(o(0)), CInt(o(1)))).SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtOcurrencia", CStr(o(2))}}, "btnAgregar").SinFalla()
            Assert.Equal(CStr(o(2)).Length < 10, EstudioRiesgos.Visible(b, "lblExito"))
        Next
        Dim ocurrencia = Function(esc As Integer, area As Integer) Bd.Valor("SELECT ocurrencia FROM EscenarioArea WHERE idEstudioEscenario = @p0 AND idEstudioArea = @p1", esc, area)
        Assert.Equal(3, CInt(ocurrencia(141001, 141001)))
        Assert.Equal(2, CInt(ocurrencia(141002, 141001)))
        Assert.True(IsDBNull(ocurrencia(141001, 141002)))
    End Sub

    ' Un estudio que aún no tiene escenarios ni áreas con amenazas elegidas abre sus tres matrices vacías.
    <Fact>
    Public Sub LasMatricesDeUnEstudioSinAmenazasElegidasSeAbrenVacias()
        Const estudio As Integer = 141501
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", estudio)
        EstudiosPrueba.Crear(estudio, 1)
        Dim b = New Navegador().Entrar()
        For Each m In {({"DocumentarMatrizEscenariosVsAreas.aspx", "04040401"}), ({"DocumentarMatrizEscenariosVsRiesgos.aspx", "04040402"}), ({"DocumentarMatrizAreasVsRiesgos.aspx", "04040403"})}
            b.Abrir(EstudioRiesgos.Ruta(m(0), estudio, m(1))).SinFalla()
            Assert.Empty(b.Filas("gvMatriz"))
        Next
    End Sub

    ' El reporte de localización que el visor vuelve a generar (un postback) lleva cada categoría una vez.
    <Fact>
    Public Sub ElReporteDeLocalizacionGeneradoDosVecesNoRepiteLasCategorias()
        EstudioRiesgos.Crear(141000)
        Dim reporte As New Com.Alvozo.Reportes.ReporteLocalizacionAmenazasAreasCategorias()
        reporte.IdEmpresa = 1 : reporte.IdEstudio = 141001
        EtapasFinales.Renderizar(reporte)
        Assert.Single(Regex.Matches(EtapasFinales.Renderizar(reporte), ">Riesgo operativo</td>"))
    End Sub

    ' El reporte de escenarios y áreas que el visor vuelve a generar en un postback lleva cada área una vez.
    <Fact>
    Public Sub ElReporteDeEscenariosYAreasEnUnPostbackNoRepiteLasAreas()
        EstudioRiesgos.Crear(141000)
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("ReporteLocalizacionAmenazasEscenariosAreas.aspx", 141001, "0404040402")).SinFalla()
        Assert.Single(Regex.Matches(b.Html, ">Tesorería</td>"))
        Assert.Single(Regex.Matches(b.Enviar().SinFalla().Html, ">Tesorería</td>"))
    End Sub

End Class

' J42 Etapa 4: objetivos de control por escenario y por amenaza
<Collection("Sitio")>
Public Class J42_ObjetivosControlEstudio

    ' El escenario toma dos de sus objetivos de control (asignar sin marcar ninguno no hace nada) y queda
    ' con objetivos; el objetivo cubre una amenaza del escenario y queda relacionado.
    <Fact>
    Public Sub ElEscenarioTomaSusObjetivosYElObjetivoLasAmenazasQueCubre()
        Const estudio As Integer = 142001
        EstudioRiesgos.Crear(142000)
        For Each o In {({142001, "Proteger el efectivo"}), ({142002, "Asegurar la disponibilidad"}), ({142003, "Detectar fraudes"})}
            Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, detalleObjetivo, idEmpresa) VALUES (@p0, @p1, '', 1)", o(0), o(1))
            Bd.Ejecutar("INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (@p0, 142001, @p0)", o(0))
        Next
        Dim si = EstudioRiesgos.Recurso("lblSi"), no = EstudioRiesgos.Recurso("lblNo")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("ListarEscenariosEstudio.aspx", estudio, "04040405")).SinFalla()
        Assert.Equal({no, no}, b.Filas("gvListaEscenario").Skip(1).Select(Function(f) f(2)))
        b.Pulsar("lnkRelacionar", "", 0).SinFalla()
        Assert.Contains("IdEstudioEscenario=142001", b.Url.ToString())
        Assert.Equal(3, b.Filas("gvListaEscenarioObjetivos").Count - 1)

        b.Enviar(boton:="btnAsignarObjetivo").SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblNoSeleccion"))
        Assert.Empty(b.Filas("gvListaEstudioEscenarioObjetivo"))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaEscenarioObjetivos$ctl02$chkSeleccionarObjetivo", "on"}, {"gvListaEscenarioObjetivos$ctl04$chkSeleccionarObjetivo", "on"}}, "btnAsignarObjetivo").SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblExito"))
        Assert.Equal({"Proteger el efectivo", "Detectar fraudes"}, b.Filas("gvListaEstudioEscenarioObjetivo").Skip(1).Select(Function(f) f(2)))
        Assert.Equal({"Asegurar la disponibilidad"}, b.Filas("gvListaEscenarioObjetivos").Skip(1).Select(Function(f) f(2)))
        b.Abrir(EstudioRiesgos.Ruta("ListarEscenariosEstudio.aspx", estudio, "04040405")).SinFalla()
        Assert.Equal({si, no}, b.Filas("gvListaEscenario").Skip(1).Select(Function(f) f(2)))

        b.Abrir(EstudioRiesgos.Ruta("ListarEscenariosObjetivosEstudio.aspx", estudio, "04040406")).SinFalla()
        Assert.Equal({"142001", "142002"}, b.Opciones("drpEscenarios").Select(Function(o) o.Item1))
        Assert.Equal({"Proteger el efectivo", "Detectar fraudes"}, b.Filas("gvListaObjetivos").Skip(1).Select(Function(f) f(1)))
        b.Pulsar("lnkRelacionar", "", 0).SinFalla()
        Assert.Equal({"Fraude interno", "Robo de efectivo"}, b.Filas("gvListaEscenarioAmenazas").Skip(1).Select(Function(f) f(2)))
        b.Enviar(New Dictionary(Of String, String) From {{"gvListaEscenarioAmenazas$ctl03$chkSeleccionarAmenaza", "on"}}, "btnAsignarAmenaza").SinFalla()
        Assert.Equal({"Robo de efectivo"}, b.Filas("gvListaEstudioAmenazaObjetivo").Skip(1).Select(Function(f) f(2)))
        b.Abrir(EstudioRiesgos.Ruta("ListarEscenariosObjetivosEstudio.aspx", estudio, "04040406")).SinFalla()
        Assert.Equal({si, no}, b.Filas("gvListaObjetivos").Skip(1).Select(Function(f) f(2)))
    End Sub

    <Fact>
    Public Sub LosObjetivosElegidosSalenDeLosDisponiblesYUnoConAmenazasNoSeQuita()
        For Each borrar In {"DELETE FROM EstudioAmenazaObjetivo WHERE idEstudioAmenazaEscenario BETWEEN 142500 AND 142999",
                            "DELETE FROM EscenarioObjetivoEstudio WHERE idEstudioEscenario BETWEEN 142500 AND 142999",
                            "DELETE FROM EscenarioObjetivo WHERE idEscenarioObjetivo BETWEEN 142500 AND 142999",
                            "DELETE FROM ObjetivoControl WHERE idObjetivo BETWEEN 142500 AND 142999",
                            "DELETE FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario BETWEEN 142500 AND 142999",
                            "DELETE FROM EstudioEscenario WHERE idEstudio = 142500",
                            "DELETE FROM Escenario WHERE idEscenario BETWEEN 142500 AND 142999",
                            "DELETE FROM Amenaza WHERE idAmenaza BETWEEN 142500 AND 142999"}
            Bd.Ejecutar(borrar)
        Next
        EstudiosPrueba.Crear(142500, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (142501, 'Cajeros automáticos', 1)")
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (142501, 142501, 142500)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (142501, 'Clonación de tarjetas', 1)")
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion) VALUES (142501, 142500, 142501, 1, true)")
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario) VALUES (142501, 142501, 142501)")
        For Each id In {142501, 142502, 142503}
            Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (@p0, @p1, 1)", id, "Objetivo " & id)
            Bd.Ejecutar("INSERT INTO EscenarioObjetivo (idEscenarioObjetivo, idEscenario, idObjetivo) VALUES (@p0, 142501, @p0)", id)
        Next
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres), ISistemaGestionRiesgosEtapaTres)
        Dim elegidos As New DsEscenarioObjetivoEstudio
        For Each id In {142501, 142502}
            Dim fila = elegidos.TblEscenarioObjetivoEstudio.NewTblEscenarioObjetivoEstudioRow()
            fila.idEscenarioObjetivoEstudio = 0 : fila.idEstudioEscenario = 142501 : fila.idEscenarioObjetivo = id
            elegidos.TblEscenarioObjetivoEstudio.AddTblEscenarioObjetivoEstudioRow(fila)
        Next
        servicio.GuardarRelacionEscenarioObjetivoEnEstudio(elegidos)
        Dim disponibles = servicio.ConsultarRelacionEscenarioObjetivoYNoEstudio(142501, 142501).Tables(0).Rows
        Assert.Equal(142503, CInt(disponibles.Cast(Of DataRow)().Single()("idObjetivo")))

        ' el primer objetivo cubre la amenaza del escenario
        Dim relacion As New DsEstudioAmenazaObjetivo
        Dim r = relacion.TblEstudioAmenazaObjetivo.NewTblEstudioAmenazaObjetivoRow()
        r.idEstudioAmenazaObjetivo = 0 : r.idEstudioAmenazaEscenario = 142501 : r.idEscenarioObjetivoEstudio = elegidos.TblEscenarioObjetivoEstudio(0).idEscenarioObjetivoEstudio
        relacion.TblEstudioAmenazaObjetivo.AddTblEstudioAmenazaObjetivoRow(r)
        servicio.GuardarRelacionObjetivoAmenazaEnEstudio(relacion)

        ' quitar los dos se rechaza entero porque uno ya tiene amenazas
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarObjetivosEstudio(elegidos))
        Assert.Equal(2, servicio.ConsultarObjetivosPorIdEstudioEscenario(142501).TblEscenarioObjetivoEstudio.Count)
    End Sub

End Class

' J43 Etapa 5: controles necesarios, protección ofrecida y vistas SAPE (riesgo residual)
<Collection("Sitio")>
Public Class J43_ProteccionOfrecida

    ' Se identifican dos controles para una amenaza del escenario; la evaluación de esa amenaza no se guarda
    ' sin la frecuencia de los controles marcados y con ella da la protección de los criterios que cumplen
    ' (preventivo y detectivo, promedio 3,5, costo razonable); la otra amenaza, sin controles, queda con
    ' protección inexistente. El SAPE del escenario cruza cada riesgo inherente con su protección.
    <Fact>
    Public Sub LosControlesIdentificadosSeEvaluanYElSAPEDaElRiesgoResidual()
        Const estudio As Integer = 143001
        EstudioRiesgos.Crear(143000)
        Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEmpresa) VALUES (143001, 'Doble firma J43', '', 1, 1, 1), (143002, 'Conciliación J43', '', 2, 2, 1)")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("IdentificarControlesNecesarios.aspx", estudio, "04040501")).SinFalla()
        Assert.Equal("143001", b.Campos()("ctl00$ContenidoPrincipal$drpEscenario"))
        Assert.Equal({"Fraude interno", "Robo de efectivo"}, b.Filas("gvAmenaza").Skip(1).Select(Function(f) f(2)))
        Dim controles = b.Filas("gvListaControles").Skip(1).Select(Function(f) f(1)).ToList()
        Dim marcar = {"143001", "143002"}.ToDictionary(Function(c) String.Format("gvListaControles$ctl{0:00}$chkControl", controles.IndexOf(c) + 2), Function(c) "on")
        b.Enviar(marcar, "btnGuardar").SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblExito"))
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM ByPass_EstudioEscenarioAmenazaControl WHERE idEstudioAmenaza = 143001 AND idEstudioEscenario = 143001")))

        b.Abrir(EstudioRiesgos.Ruta("ListarAmenazasPorEscenario.aspx", estudio, "0404050201")).SinFalla()
        b.Pulsar("gvLitaAmenazas", "", 0).SinFalla()
        Assert.Contains("IdEstudioAmenaza=143001&IdEstudioEscenario=143001", b.Url.ToString())
        Dim evaluados = b.Filas("gvListaControles").Skip(1).ToList()
        Assert.Equal({"Doble firma J43", "Conciliación J43"}, evaluados.Select(Function(f) f(1)))
        Dim frecuencia = b.Opciones("gvListaControles$ctl02$drpFrecuencia").First(Function(o) o.Item1 <> "").Item1
        Dim evaluacion As New Dictionary(Of String, String) From {{"gvListaControles$ctl02$chkControl", "on"}, {"gvListaControles$ctl03$chkControl", "on"}, {"rblCosto", "2"}, {"rblBeneficio", "1"}}
        b.Enviar(evaluacion, "btnGuardar").SinFalla()
        Assert.False(EstudioRiesgos.Visible(b, "lblExito"))
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioEscenarioAmenazaControl WHERE idEstudioAmenazaEscenario = 143001")))
        evaluacion("gvListaControles$ctl02$drpFrecuencia") = frecuencia : evaluacion("gvListaControles$ctl03$drpFrecuencia") = frecuencia
        b.Enviar(evaluacion, "btnGuardar").SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblExito"))
        Assert.Equal("3,5", EstudioRiesgos.Mensaje(b, "lblCalificacion").Replace(".", ","))
        Dim criterio = Function(n As Integer) CBool(Bd.Valor("SELECT criterio" & n & " FROM EstudioAmenazaEscenario WHERE idEstudioAmenazaEscenario = 143001"))
        Assert.Equal({False, True, True}, {criterio(1), criterio(2), criterio(3)})

        b.Abrir(EstudioRiesgos.Ruta("ListarAmenazasPorEscenario.aspx", estudio, "0404050201")).SinFalla()
        b.Pulsar("gvLitaAmenazas", "", 1).SinFalla()
        Assert.True(EstudioRiesgos.Visible(b, "lblNoControl"))
        b.Abrir(EstudioRiesgos.Ruta("ListarAmenazasPorEscenario.aspx", estudio, "0404050201")).SinFalla()
        Assert.Equal(EstudioRiesgos.Recurso("lblSi"), b.Filas("gvListaEscenarios")(1)(2))

        ' inherente 5 con protección 2 (dos criterios) da residual 2; inherente 4 sin controles (5) da 4
        b.Abrir(EstudioRiesgos.Ruta("VerSAPEporEscenario.aspx", estudio, "040405020202")).SinFalla()
        Dim sape = b.Filas("gvListaAmenaza").Skip(1).Take(2).ToList()
        Assert.Equal({"Fraude interno", "5", "2", "2"}, {sape(0)(1), sape(0)(2), sape(0)(5), sape(0)(7)})
        Assert.Equal({"Robo de efectivo", "4", "5", "4"}, {sape(1)(1), sape(1)(2), sape(1)(5), sape(1)(7)})
    End Sub

    ' A study with no scenario in it opens its threats by scenario with none to show.
    <Fact>
    Public Sub LasAmenazasPorEscenarioDeUnEstudioSinEscenariosSeAbren()
        EstudioRiesgos.Crear(143000)
        Bd.Ejecutar("DELETE FROM EstudioEscenario WHERE idEstudio = 143001")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("ListarAmenazasPorEscenario.aspx", 143001, "0404050201")).SinFalla()
        Assert.Empty(b.Filas("gvLitaAmenazas").Skip(1))
    End Sub

    ' Las vistas SAPE dan a las opiniones del estudio la fila de su escenario y de su área en el estudio; la
    ' opinión de otro estudio sobre el mismo escenario y la misma área conserva las suyas.
    <Fact>
    Public Sub ElSAPEDelEstudioNoCambiaLasOpinionesDeOtroEstudio()
        Const estudio As Integer = 143001
        EstudioRiesgos.Crear(143000)
        Bd.Ejecutar("DELETE FROM OpinionAuditorControlInterno WHERE idEstudio = 143900")
        Bd.Ejecutar("INSERT INTO OpinionAuditorControlInterno (idEstudio, idMenu, TipoOpinion, opinionpara, idEscenario, idDependencia, idEstudioEscenario, idEstudioArea) " &
                    "VALUES (@p0, '040405', 'P', 'AO', 143001, 143001, NULL, NULL), (143900, '040405', 'P', 'AO', 143001, 143001, 143901, 143902)", estudio)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        dao.ActualizarEstudioEscenarioEnlaTablaOpinion(estudio)
        dao.ActualizarEstudioAreaEnlaTablaOpinion(estudio)
        Dim filas = Function(id As Integer) CStr(Bd.Valor("SELECT idEstudioEscenario FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", id)) & "/" &
                                            CStr(Bd.Valor("SELECT idEstudioArea FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", id))
        Assert.Equal("143001/143001", filas(estudio))
        Assert.Equal("143901/143902", filas(143900))
    End Sub

    ' Con la etapa 5 cerrada la página solo se consulta: buscar controles después de marcar uno no lo guarda.
    <Fact>
    Public Sub ConLaEtapaCerradaBuscarControlesNoGuardaLosMarcados()
        Const estudio As Integer = 143001
        EstudioRiesgos.Crear(143000)
        Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEmpresa) VALUES (143001, 'Doble firma J43', '', 1, 1, 1)")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'T' WHERE idEstudio = @p0", estudio)
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("IdentificarControlesNecesarios.aspx", estudio, "04040501")).SinFalla()
        Dim fila = b.Filas("gvListaControles").Skip(1).Select(Function(f) f(1)).ToList().IndexOf("143001")
        b.Enviar(V(String.Format("gvListaControles$ctl{0:00}$chkControl", fila + 2), "on", "rblCriterio", "descripcion", "txtCriterio", "J43"), "btnBuscarControles").SinFalla()
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM ByPass_EstudioEscenarioAmenazaControl WHERE idEstudioAmenaza = 143001")))
    End Sub

    ' Un estudio que aún no tiene escenarios abre su SAPE por escenario, con la lista de escenarios vacía.
    <Fact>
    Public Sub ElSAPEPorEscenarioAbreUnEstudioSinEscenarios()
        Const estudio As Integer = 143501
        EstudiosPrueba.Crear(estudio, 1, "MenuEstados", "OpinionAuditorControlInterno")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', terminado = false WHERE idEstudio = @p0", estudio)
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, estudio, "T", "040401", "04040408")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("VerSAPEporEscenario.aspx", estudio, "040405020202")).SinFalla()
        Assert.Empty(b.Opciones("drpEscenarios"))
    End Sub

    ' A study with no area yet opens its SAPE by area with the list of areas empty; saving there writes no opinion.
    <Fact>
    Public Sub ElSAPEPorAreaAbreUnEstudioSinAreas()
        Const estudio As Integer = 143502
        EstudiosPrueba.Crear(estudio, 1, "MenuEstados", "OpinionAuditorControlInterno", "EstudioArea")
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', terminado = false WHERE idEstudio = @p0", estudio)
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, estudio, "T", "040401", "04040408")
        Dim b = New Navegador().Entrar().Abrir(EstudioRiesgos.Ruta("VerSAPEporArea.aspx", estudio, "040405020203")).SinFalla()
        Assert.Empty(b.Opciones("drpAreas"))
        b.Enviar(V("txtopinionAuditor", "Sin areas"), "btnguardar").SinFalla()
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", estudio)))
    End Sub

    ' A consultant who opens the SAPE by area from a link carrying another user's id saves the area's
    ' opinion under her own id.
    <Fact>
    Public Sub LaOpinionDelSAPEPorAreaQuedaANombreDelUsuarioQueEntro()
        Const estudio As Integer = 143001
        EstudioRiesgos.Crear(143000)
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 143901", "DELETE FROM Usuario WHERE idUsuario = 143901")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (143901, 'j43ana', 'Ana', 'Rios', true, 1, 19)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (143901, 143901, 1, 19)")
        Dim b = New Navegador().Entrar("j43ana").Abrir(EstudioRiesgos.Ruta("VerSAPEporArea.aspx", estudio, "040405020203")).SinFalla()
        b.Enviar(V("drpAreas", "143001", "txtopinionAuditor", "Controles suficientes"), "btnguardar").SinFalla()
        Assert.Equal(143901, CInt(Bd.Valor("SELECT idAuditor FROM OpinionAuditorControlInterno WHERE idEstudio = @p0 AND idDependencia = 143001", estudio)))
    End Sub

End Class

''' <summary>
''' An audit of company 1 (base + 1) through stage 3 of the risk study, as J40 to J43 find it: two critical
''' risk categories (base + 1 "Riesgo operativo", base + 2 "Riesgo legal") and one that is not (base + 3),
''' areas base + 1 "Tesorería" and base + 2 "Cartera", scenarios base + 1 "Cajeros automáticos" and base + 2
''' "Banca móvil", and the threats (probability, impact, inherent risk; category, area, scenario):
''' base + 1 "Fraude interno" (5, 5, 5; 1, 1, 1), base + 2 "Caída del sistema" (3, 4, 2; 1, 1, 2),
''' base + 3 "Robo de efectivo" (4, 5, 4; 2 and 3, 2, 1), all chosen, and base + 4 "Error de digitación"
''' (1, 1, 1; 2, 2, 2), not chosen. Its menu is done up to the last option of stage 4.
''' </summary>
Friend NotInheritable Class EstudioRiesgos

    Public Shared Function Ruta(ByVal pagina As String, ByVal idEstudio As Integer, ByVal idMenu As String) As String
        Return "/" & pagina & "?idEmpresa=1&idUsuario=1&idEstudio=" & idEstudio & "&id=" & idMenu
    End Function

    Public Shared Sub Crear(ByVal baseId As Integer)
        Dim estudio As Integer = baseId + 1
        EtapasFinales.BorrarHallazgos(estudio)
        Bd.Ejecutar("DELETE FROM OpinionAuditorControlInterno WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", estudio)
        Dim tablas = {"EstudioAmenazaAlternativa", "idEstudioAmenaza", "AlternativaTratamiento", "idAlternativa", "DescripcionModificada", "idDescripcion",
                       "EscenarioArea", "idEstudioEscenario", "EscenarioCategoria", "idEstudioEscenario", "AreaCategoria", "idEstudioArea",
                       "EstudioAmenazaObjetivo", "idEstudioAmenazaEscenario", "EscenarioObjetivoEstudio", "idEstudioEscenario",
                       "EscenarioObjetivo", "idEscenarioObjetivo", "ObjetivoControl", "idObjetivo",
                       "EstudioEscenarioAmenazaControl", "idEstudioAmenazaEscenario", "ByPass_EstudioEscenarioAmenazaControl", "idEstudioAmenaza",
                       "EstudioAmenazaControl", "idEstudioAmenaza", "AmenazaControl", "idAmenaza", "Control", "idControl",
                       "RiesgoAmenazaEstudio", "idRiesgoAmenazaEstudio", "RiesgoAmenaza", "idRiesgoAmenaza", "EstudioAmenazaArea", "idEstudioAmenazaArea",
                       "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario", "EstudioAmenaza", "idEstudioAmenaza", "Amenaza", "idAmenaza",
                       "EstudioCategoria", "idEstudioCategoria", "CategoriaRiesgo", "idCategoriaRiesgo", "EstudioArea", "idEstudioArea",
                       "AreaOrganizacional", "idArea", "EstudioEscenario", "idEstudioEscenario", "Escenario", "idEscenario",
                       "FrecuenciaOcurrenciaEmpresa", "idFrecuencia", "RangoPerdidaEmpresa", "idRango"}
        For i As Integer = 0 To tablas.Length - 1 Step 2
            Bd.Ejecutar("DELETE FROM " & tablas(i) & " WHERE " & tablas(i + 1) & " BETWEEN @p0 AND @p1", baseId, baseId + 999)
        Next
        EstudiosPrueba.Crear(estudio, 1)
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', terminado = false WHERE idEstudio = @p0", estudio)
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, estudio, "T", "040401", "04040408")
        For i As Integer = 1 To 5
            Bd.Ejecutar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idFrecuencia, idDescripcion, idEmpresa, idProbabilidad, numeroVecesAno) VALUES (@p0, 140 + @p1, 1, @p1, @p1)", baseId + i, i)
            Bd.Ejecutar("INSERT INTO RangoPerdidaEmpresa (idRango, idEmpresa, idImpacto, valorInicial, valorFinal, idTipoImpacto, descripcion) VALUES (@p0, 1, @p1, 0, 1000 * @p1, 1, @p2)", baseId + i, i, "Hasta " & 1000 * i)
        Next
        For Each c In {({1, "Riesgo operativo", True}), ({2, "Riesgo legal", True}), ({3, "Riesgo de imagen", False})}
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (@p0, @p1, 1)", baseId + CInt(c(0)), c(1))
            Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (@p0, @p0, @p1, @p2)", baseId + CInt(c(0)), estudio, c(2))
        Next
        For Each e In {({1, "Tesorería", "Cajeros automáticos"}), ({2, "Cartera", "Banca móvil"})}
            Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", baseId + CInt(e(0)), e(1))
            Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, @p1)", baseId + CInt(e(0)), estudio)
            Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, @p1, 1)", baseId + CInt(e(0)), e(2))
            Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", baseId + CInt(e(0)), estudio)
        Next
        ' amenaza, nombre, probabilidad, impacto, categoría, área, escenario, elegida
        For Each a In {({1, "Fraude interno", 5, 5, 1, 1, 1, True}), ({2, "Caída del sistema", 3, 4, 1, 1, 2, True}),
                       ({3, "Robo de efectivo", 4, 5, 2, 2, 1, True}), ({4, "Error de digitación", 1, 1, 2, 2, 2, False})}
            Dim id As Integer = baseId + CInt(a(0))
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, detalleAmenaza, idEmpresa) VALUES (@p0, @p1, '', 1)", id, a(1))
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, idFrecuencia, idRango, idRiesgoInherente, seleccion) " &
                        "SELECT @p0, @p1, @p0, 1, @p2, @p3, idRiesgo, @p6 FROM Criticidad WHERE idProbabilidad = @p4 AND idImpacto = @p5",
                        id, estudio, baseId + CInt(a(2)), baseId + CInt(a(3)), a(2), a(3), a(7))
            Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (@p0, @p0, @p1)", id, baseId + CInt(a(4)))
            Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (@p0, @p1, @p0)", id, baseId + CInt(a(4)))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p1)", id, baseId + CInt(a(5)))
            Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario) VALUES (@p0, @p0, @p1)", id, baseId + CInt(a(6)))
        Next
        ' el robo también pertenece a la categoría que no es crítica
        Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (@p0, @p1, @p2)", baseId + 5, baseId + 3, baseId + 3)
        Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (@p0, @p1, @p0)", baseId + 5, baseId + 3)
    End Sub

    ''' <summary>The HTML of a grid of the page, by its control id.</summary>
    Public Shared Function Tabla(ByVal b As Navegador, ByVal id As String) As String
        Return Regex.Match(b.Html, "<table[^>]*id=""[^""]*_" & id & """.*?</table>", RegexOptions.Singleline).Value
    End Function

    ''' <summary>Whether a message label of the page is shown.</summary>
    Public Shared Function Visible(ByVal b As Navegador, ByVal id As String) As Boolean
        Return Regex.IsMatch(b.Html, "<span id=""[^""]*_" & id & """")
    End Function

    ''' <summary>The text a label of the page shows.</summary>
    Public Shared Function Mensaje(ByVal b As Navegador, ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(b.Html, "<span id=""[^""]*_" & id & """[^>]*>(.*?)</span>", RegexOptions.Singleline).Groups(1).Value).Trim()
    End Function

    ''' <summary>A text of the site's Idioma resources, as the pages show it.</summary>
    Public Shared Function Recurso(ByVal nombre As String) As String
        Dim resx = IO.File.ReadAllText(IO.Path.Combine(SitioPrueba.Raiz, "005_ZalsaNex", "src", "App_GlobalResources", "Idioma.resx"))
        Return WebUtility.HtmlDecode(Regex.Match(resx, "<data name=""" & nombre & """[^>]*>\s*<value>(.*?)</value>", RegexOptions.Singleline).Groups(1).Value)
    End Function

End Class
