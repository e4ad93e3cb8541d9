Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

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
            carta.GuardarCartaAuditoriaControlInterno("040407", "Ciudad " & s, New Date(2026, 4, 1), "1", 0, 1, estudio, "Grupo A", "SA", s, 0, 0)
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
