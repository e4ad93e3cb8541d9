Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

' J25 Config: control/threat frequencies, loss ranges, impact types, impacted factors
<Collection("TrabajosJ14_J31")>
Public Class J25_FrecuenciasRangosEImpactos

    <Fact>
    Public Sub ElRangoExigeInicialMenorQueFinalYLaFrecuenciaYElFactorNoSeRepiten()
        J14J31.Borrar("DELETE FROM RangoPerdidaEmpresa WHERE descripcion LIKE 'J25 %'",
               "DELETE FROM FrecuenciaOcurrenciaEmpresa WHERE idFrecuencia BETWEEN 125000 AND 125999",
               "DELETE FROM DescripcionModificada WHERE idDescripcion BETWEEN 125000 AND 125999",
               "DELETE FROM FactorImpactado WHERE descripcionFactor LIKE 'J25 %'")
        For i As Integer = 1 To 2
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'FRECUENCIA', 1, @p1)", 125000 + i, If(i = 1, "J25 Mensual", "J25 Anual"))
            Bd.Ejecutar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idFrecuencia, idDescripcion, idEmpresa, idProbabilidad, numeroVecesAno) VALUES (@p0, @p0, 1, @p1, @p2)", 125000 + i, i, If(i = 1, 12, 1))
        Next
        Dim sgr = J14J31.ElementoSGR()
        sgr.GuardarRango(J14J31.ConFila(New DsRangoPerdida, "idRango", 0, "idEmpresa", 1, "idTipoImpacto", 1, "idImpacto", 1, "descripcion", "J25 Menor", "valorInicial", 0, "valorFinal", 1000))
        Dim ex = Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarRango(J14J31.ConFila(New DsRangoPerdida, "idRango", 0, "idEmpresa", 1, "idTipoImpacto", 1, "idImpacto", 2, "descripcion", "J25 Mal", "valorInicial", 5000, "valorFinal", 5000)))
        Assert.Single(ex.getListaErrores())
        Dim rangos = sgr.ConsultarRangos(1, 1).Tables(0).Select("descripcion LIKE 'J25 %'")
        Assert.Equal(1, rangos.Length)

        ' EditarFrecuenciaAmenaza: the text of another frequency is refused, a new text is saved
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarFrecuenciaAmenaza(J14J31.ConFila(New DsFrecuenciaOcurrencia, "idFrecuencia", 125002, "idEmpresa", 1, "idDescripcion", 125002, "numeroVecesAno", 1, "Frecuencia", "J25 Mensual")))
        sgr.GuardarFrecuenciaAmenaza(J14J31.ConFila(New DsFrecuenciaOcurrencia, "idFrecuencia", 125002, "idEmpresa", 1, "idDescripcion", 125002, "numeroVecesAno", 2, "Frecuencia", "J25 Semestral"))
        Dim frecuencias = sgr.ConsultarFrecuenciaAmenaza(1).Tables(0).Rows.Cast(Of DataRow)().Where(Function(f) CInt(f("idFrecuencia")) \ 1000 = 125).ToArray()
        Assert.Equal({"J25 Semestral", "J25 Mensual"}, frecuencias.Select(Function(f) CStr(f("Frecuencia"))).ToArray())
        Assert.Equal(2, CInt(frecuencias(0)("valorProbabilidad")))

        sgr.GuardarFactorI(J14J31.ConFila(New DsFactorImpactado, "idFactorImpactado", 0, "idEmpresa", 1, "descripcionFactor", "J25 Reputacion"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarFactorI(J14J31.ConFila(New DsFactorImpactado, "idFactorImpactado", 0, "idEmpresa", 1, "descripcionFactor", "J25 Reputacion")))
        Assert.Equal(1, sgr.ConsultarFactorI(1).Tables(0).Select("descripcionFactor = 'J25 Reputacion'").Length)
    End Sub

End Class

' J26 Config: audit techniques
<Collection("TrabajosJ14_J31")>
Public Class J26_TecnicasAuditoria

    <Fact>
    Public Sub LaTecnicaNoSeDuplicaPorNombreYSeSabeEnQueEstudioSeUsa()
        J14J31.Borrar("DELETE FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = 126000",
               "DELETE FROM TecnicaAuditoria WHERE nombre LIKE 'J26 %'",
               "DELETE FROM Estudio WHERE idEstudio = 126000")
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio) VALUES (126000, 1, 'J26 Auditoria de caja')")
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim arqueo = CInt(dao.GuardarTecnicaAuditoria("J26 Arqueo", "Conteo de efectivo", "C", 1, 1))
        Dim confirmacion = CInt(dao.GuardarTecnicaAuditoria("J26 Confirmacion", "Con terceros", "S", 1, 1))
        Assert.Equal(arqueo, CInt(dao.GuardarTecnicaAuditoria("J26 Arqueo", "Otra vez", "D", 1, 1)))
        dao.ActualizarTecnicaAuditoria(CStr(confirmacion), "J26 Confirmacion externa", "Con terceros", "D", 1)

        Dim tipos = {"Cumplimiento", "Sustantiva", "Doble"}
        Dim lista = dao.ListarTecnicaAuditoria(1, "", tipos).Tables(0).Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("nombre")).StartsWith("J26 ")).ToDictionary(Function(r) CStr(r("nombre")), Function(r) CStr(r("TipoAuditoria")))
        Assert.Equal(2, lista.Count)
        Assert.Equal("Cumplimiento", lista("J26 Arqueo"))
        Assert.Equal("Doble", lista("J26 Confirmacion externa"))

        dao.AdicionarTecnicaSeleccionada(126000, arqueo, "E6")
        Assert.Equal(126000, CInt(dao.ConsultarExistenciadeTecnicaSeleccionadaEnAlgunEstudio(arqueo, 1).Tables(0).Rows(0)("idEstudio")))
        Assert.Equal(0, dao.ConsultarExistenciadeTecnicaSeleccionadaEnAlgunEstudio(confirmacion, 1).Tables(0).Rows.Count)
        dao.EliminarTecnicaAuditoria(confirmacion)
        Assert.Equal(0, dao.ListarTecnicaAuditoria(1, CStr(confirmacion), tipos).Tables(0).Rows.Count)
    End Sub

End Class

' J27 Config: change trails (rastros de cambios)
<Collection("TrabajosJ14_J31")>
Public Class J27_RastrosCambios

    <Fact>
    Public Sub ElReporteMuestraLosCambiosDeLaTablaPorOperacionYFechas()
        Bd.Ejecutar("DELETE FROM RastroCambios WHERE nombreTabla = 'J27Zona'")
        Dim cambios = {New Object() {"I", New DateTime(2026, 1, 10), "", "Norte"}, New Object() {"U", New DateTime(2026, 2, 15), "Norte", "Norte J27 febrero"},
                       New Object() {"U", New DateTime(2026, 3, 20), "Norte J27 febrero", "Norte J27 marzo"}}
        For Each c In cambios
            Bd.Ejecutar("INSERT INTO RastroCambios (nombreTabla, tipoOperacion, fechaCambio, idUsuario, idEmpresa, idRegistro, valoresAnteriores, valoresNuevos) VALUES ('J27Zona', @p0, @p1, 1, 1, 7, @p2, @p3)", c)
        Next
        Dim reporte As New Com.Alvozo.Reportes.ReporteRastrosCambios()
        reporte.IdEmpresa = 1 : reporte.tabla = "J27Zona" : reporte.tipoOperacion = "U" : reporte.IdEstudio = 0
        Dim filas = J14J31.FilasReporte(J14J31.Renderizar(reporte))
        Assert.Equal(2, filas.Count)

        reporte = New Com.Alvozo.Reportes.ReporteRastrosCambios()
        reporte.IdEmpresa = 1 : reporte.tabla = "J27Zona" : reporte.tipoOperacion = "U" : reporte.IdEstudio = 0
        reporte.opcionFecha = True : reporte.fechaDe = New DateTime(2026, 2, 1) : reporte.fechaHasta = New DateTime(2026, 2, 28)
        filas = J14J31.FilasReporte(J14J31.Renderizar(reporte))
        Assert.Single(filas)
        Assert.Contains("Norte J27 febrero", filas(0))
    End Sub

End Class

' J28 Config: alert e-mail settings and reminder messages
<Collection("TrabajosJ14_J31")>
Public Class J28_CorreosYMensajes

    <Fact>
    Public Sub LaCuentaDeCorreoSeGuardaUnaVezYElMensajeInicialSeReemplazaAlGuardar()
        J14J31.Borrar("DELETE FROM MensajeRecordatorio WHERE idEmpresa = 128000", "DELETE FROM ConfiguraCorreo WHERE idEmpresa = 128000",
               "DELETE FROM UsuarioEstudio WHERE idUsuario = 128000", "DELETE FROM Usuario WHERE idUsuario = 128000", "DELETE FROM Empresa WHERE idEmpresa = 128000")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa) VALUES (128000, 'J28 Empresa')")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, nombreUsuario, apellidoUsuario, login, activo, idEmpresa) VALUES (128000, 'J28', 'Coordinadora', 'j28', true, 128000)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idEmpresa, idUsuario, idPerfil) VALUES (128000, 128000, 18)")

        Dim correos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos
        Assert.Equal(1, correos.InsertarConfiguracioncorreo("smtp.j28.test", 25, "alertas@j28.test", "clave", False, 128000, "Alertas J28"))
        Dim cuenta = correos.ConsultarInformacionConfiguracionCorreoEmpresa(128000, "").Tables(0).Rows(0)
        Assert.Equal(1, correos.ModificarConfiguracioncorreo("smtp2.j28.test", 587, "alertas@j28.test", "clave", True, CInt(cuenta("idConfiguracion")), 128000, "Alertas J28"))
        Dim tabla = correos.ConsultarInformacionConfiguracionCorreoEmpresa(128000, "").Tables(0)
        Assert.Equal(1, tabla.Rows.Count)
        Assert.Equal("smtp2.j28.test", CStr(tabla.Rows(0)("Host")))
        Assert.Equal(587, CInt(tabla.Rows(0)("puerto")))
        Assert.True(CBool(tabla.Rows(0)("HabilitaSSL")))

        ' InsertarMensajesPredefinidos: the first coordinator of the company sends; a second insert does nothing
        Dim usuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario().ConsultarUsuarioParaConfigurarInicialmenteMensajesRecordatorio(128000).Tables(0).Rows(0)
        Assert.Equal(128000, CInt(usuario("idUsuario")))
        Dim mensajes As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEnvioCorreos
        mensajes.InsertarConfiguracionInicialMensajes("RI", "Seguimiento", "Estimado responsable", 128000, CInt(usuario("idUsuario")), CInt(usuario("idPerfil")))
        mensajes.InsertarConfiguracionInicialMensajes("RI", "Otro", "Otro", 128000, CInt(usuario("idUsuario")), CInt(usuario("idPerfil")))
        mensajes.GuardarConfiguracionMensajes("RI", "J28 Recomendaciones por vencer", "Le recordamos", 128000, 128000, 18)
        Dim mensaje = mensajes.ConsultardatosMensajeConfiguracion("RI", 128000).Tables(0)
        Assert.Equal(1, mensaje.Rows.Count)
        Assert.Equal("J28 Recomendaciones por vencer", CStr(mensaje.Rows(0)("asunto")))
        Assert.Equal("J28 Coordinadora", CStr(mensaje.Rows(0)("nombreCompletoUsuario")))
        Assert.Equal(0, mensajes.ConsultardatosMensajeConfiguracion("AA", 128000).Tables(0).Rows.Count)
    End Sub

End Class

' J29 Config: evaluation parameters (control params, probability/impact, answers, audit evaluation, control costs)
<Collection("TrabajosJ14_J31")>
Public Class J29_ParametrosEvaluacion

    <Fact>
    Public Sub LosTextosDeProbabilidadEImpactoSeCambianYUnoRepetidoNoCambiaNada()
        J14J31.Borrar("DELETE FROM ProbabilidadEmpresa WHERE idEmpresa = 129000", "DELETE FROM ImpactoEmpresa WHERE idEmpresa = 129000",
               "DELETE FROM DescripcionModificada WHERE idDescripcion BETWEEN 129000 AND 129999")
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'PROBABILIDAD', 129000, @p1)", 129000 + i, "Probabilidad " & i)
            Bd.Ejecutar("INSERT INTO ProbabilidadEmpresa (idDescripcion, idEmpresa, idProbabilidad) VALUES (@p0, 129000, @p1)", 129000 + i, i)
            Bd.Ejecutar("INSERT INTO DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) VALUES (@p0, 'IMPACTO', 129000, @p1)", 129100 + i, "Impacto " & i)
            Bd.Ejecutar("INSERT INTO ImpactoEmpresa (idDescripcion, idEmpresa, idImpacto) VALUES (@p0, 129000, @p1)", 129100 + i, i)
        Next
        Dim sgr = J14J31.ElementoSGR()
        Dim probabilidad = sgr.ConsultarProbabilidad(129000)
        Dim impacto = sgr.ConsultarImpactoDescendiente(129000)
        Assert.Equal({3, 2, 1}, impacto.TblImpacto.Rows.Cast(Of DataRow)().Select(Function(f) CInt(f("valorImpacto"))).ToArray())
        probabilidad.tblProbabilidad(0).texto = "Rara"
        probabilidad.tblProbabilidad(1).texto = "rara "
        impacto.TblImpacto(0).texto = "Mayor"
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionProbImpacto(probabilidad, impacto))
        Assert.Equal("Impacto 3", sgr.ConsultarImpactoDescendiente(129000).TblImpacto(0).texto)

        probabilidad.tblProbabilidad(1).texto = "Posible"
        sgr.GuardarParametrizacionProbImpacto(probabilidad, impacto)
        Assert.Equal({"Rara", "Posible", "Probabilidad 3"}, sgr.ConsultarProbabilidad(129000).tblProbabilidad.Rows.Cast(Of DataRow)().Select(Function(f) CStr(f("texto"))).ToArray())
        Assert.Equal("Mayor", sgr.ConsultarImpactoDescendiente(129000).TblImpacto(0).texto)

        ' EditarParametrosControles: two classes with one value, or two effectiveness levels with one text, are refused before saving
        Dim clases = sgr.ConsultarClaseControl(129000)
        Dim efectividad = sgr.ConsultarEfectividad(129000)
        Assert.True(clases.TblClaseControl.Count > 1 AndAlso efectividad.TblEfectividadControl.Count > 1)
        Dim valorOriginal = clases.TblClaseControl(1).valorClase
        clases.TblClaseControl(1).valorClase = clases.TblClaseControl(0).valorClase
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionControles(clases, efectividad))
        clases.TblClaseControl(1).valorClase = valorOriginal
        efectividad.TblEfectividadControl(1).texto = efectividad.TblEfectividadControl(0).texto.ToLower() & " "
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarParametrizacionControles(clases, efectividad))
        Assert.Equal(valorOriginal, sgr.ConsultarClaseControl(129000).TblClaseControl(1).valorClase)
    End Sub

End Class

' J30 Config: audit types, audit objectives, permanent-file requirements
<Collection("TrabajosJ14_J31")>
Public Class J30_TiposAuditoriaYArchivoPermanente

    <Fact>
    Public Sub ElTipoDeAuditoriaSeCreaConSuArchivoPermanenteYElRequisitoUsadoSeSabe()
        J14J31.Borrar("DELETE FROM ArchivoPermanenteseleccionado WHERE idEstudio = 130000", "DELETE FROM ObjetivoSeleccionados WHERE idEstudio = 130000",
               "DELETE FROM ArchivoPermanente WHERE idTipoAuditoria IN (SELECT idTipoAuditoria FROM TipoAuditoria WHERE nombreAuditoria LIKE 'J30 %')",
               "DELETE FROM ObjetivoAuditoria WHERE idtipoAuditoria IN (SELECT idTipoAuditoria FROM TipoAuditoria WHERE nombreAuditoria LIKE 'J30 %')",
               "DELETE FROM TipoAuditoria WHERE nombreAuditoria LIKE 'J30 %'")
        Dim servicio As Com.Alvozo.LogicaNegocio.audConfiguracion.IaudConfiguracionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        Dim tipo = J14J31.ConFila(New DsTiposAuditoria, "idTipoAuditoria", 0, "seguimiento", True, "NombreAuditoria", "J30 Sistemas", "descripcionAuditoria", "Auditoria de sistemas")
        servicio.GuardarTipoAuditorias(tipo)
        Dim id = tipo.TipoAuditoria(0).idTipoAuditoria
        Assert.True(id > 0)
        servicio.GuardarTipoAuditorias(J14J31.ConFila(New DsTiposAuditoria, "idTipoAuditoria", id, "seguimiento", True, "NombreAuditoria", "J30 Sistemas de informacion", "descripcionAuditoria", "TI"))
        Dim leido = servicio.ConsultarTipoauditoriaPorId(id).TipoAuditoria(0)
        Assert.Equal("J30 Sistemas de informacion", leido.NombreAuditoria)
        Assert.True(leido.seguimiento)

        Dim archivo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Assert.Equal(1, archivo.InsertarReqArchivoPermanente("J30 Organigrama", "Vigente", id))
        Assert.Equal(1, archivo.InsertarReqArchivoPermanente("J30 Manual de funciones", "", id))
        Dim requisitos = archivo.ConsultarRequerimientosporTipoAuditoria(id).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("descripcion")), Function(r) CInt(r("idRequerimiento")))
        Assert.Equal(2, requisitos.Count)
        Bd.Ejecutar("INSERT INTO ArchivoPermanenteseleccionado (idEmpresa, idEstudio, idRequerimiento) VALUES (1, 130000, @p0)", requisitos("J30 Organigrama"))
        Assert.Equal(1, archivo.ConsultarSiElRequerimientoEstaSeleccionadoEnEstudio(requisitos("J30 Organigrama")).Tables(0).Rows.Count)
        Assert.Equal(0, archivo.ConsultarSiElRequerimientoEstaSeleccionadoEnEstudio(requisitos("J30 Manual de funciones")).Tables(0).Rows.Count)
        Assert.Equal(1, archivo.EliminarReqArchivoPermanente(CStr(requisitos("J30 Manual de funciones"))))
        Assert.Equal(1, archivo.ConsultarRequerimientosporTipoAuditoria(id).Tables(0).Rows.Count)

        ' audListarObjetivosAuditoria: an objective of the type; one chosen in a study is known as used
        Dim objetivos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoObjetivosAuditoria
        Assert.Equal(1, objetivos.InsertarObjetivoAuditoria("J30 Verificar accesos", "Usuarios activos", id, 1, ""))
        Assert.Equal(1, objetivos.InsertarObjetivoAuditoria("J30 Revisar respaldos", "", id, 1, ""))
        Dim lista = objetivos.ConsultarObjetivosAuditoria(id, 1, "").Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(o) CStr(o("descripcionobjetivoaud")), Function(o) o)
        Assert.Equal(2, lista.Count)
        Assert.Equal("J30 Sistemas de informacion", CStr(lista("J30 Verificar accesos")("nombreauditoria")))
        Dim usado = CInt(lista("J30 Verificar accesos")("idObjetivoAuditoria"))
        Bd.Ejecutar("INSERT INTO ObjetivoSeleccionados (IdEmpresa, idEstudio, idObjetivoAuditoria) VALUES (1, 130000, @p0)", usado)
        Assert.Equal(1, objetivos.ConsultarExistenciadeObjetivoSeleccionadoenAuditoria(usado).Tables(0).Rows.Count)
        objetivos.EliminarObjetivoporId(CStr(lista("J30 Revisar respaldos")("idObjetivoAuditoria")))
        Assert.Equal(1, objetivos.ConsultarObjetivosAuditoria(id, 1, "").Tables(0).Rows.Count)

        J14J31.Borrar("DELETE FROM ArchivoPermanenteseleccionado WHERE idEstudio = 130000", "DELETE FROM ArchivoPermanente WHERE idTipoAuditoria = " & id,
                      "DELETE FROM ObjetivoSeleccionados WHERE idEstudio = 130000", "DELETE FROM ObjetivoAuditoria WHERE idtipoAuditoria = " & id)
        servicio.EliminarTipoAuditoria(id)
        Assert.Equal(0, servicio.ConsultarTipoauditoriaPorId(id).TipoAuditoria.Count)
    End Sub

End Class

' J31 Config: COBIT criteria and questions
<Collection("TrabajosJ14_J31")>
Public Class J31_CriteriosCobit

    <Fact>
    Public Sub ElCriterioSeListaConSusPreguntasYAlEliminarloSeVan()
        J14J31.Borrar("DELETE FROM PreguntaCobit WHERE idEmpresa = 131000", "DELETE FROM CriterioCobit WHERE idEmpresa = 131000",
               "DELETE FROM Empresa WHERE idEmpresa = 131000")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa) VALUES (131000, 'J31 Empresa')")
        Dim servicio As Com.Alvozo.LogicaNegocio.audConfiguracion.IaudConfiguracionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        servicio.GuardarCriterioCobit(J14J31.ConFila(New DsCriterioCobit, "idCriterio", 0, "idEmpresa", 131000, "idUsuario", 1, "nombreCriterio", "J31 Eficacia", "descripcionCriterio", "Informacion pertinente"))
        servicio.GuardarCriterioCobit(J14J31.ConFila(New DsCriterioCobit, "idCriterio", 0, "idEmpresa", 131000, "idUsuario", 1, "nombreCriterio", "J31 Integridad", "descripcionCriterio", "Informacion completa"))
        ' ListarCriterioCobit: the company's criteria, as the list and its paging load them
        Dim criterios = servicio.CargarCriterioCobit(131000, "").TblCriterioCobit.Rows.Cast(Of DataRow)().ToDictionary(Function(c) CStr(c("nombreCriterio")), Function(c) CInt(c("idCriterio")))
        Assert.Equal(2, criterios.Count)
        Assert.Equal(2, servicio.ConsultarCriterioCobitPorIdEmpresa(131000, "").TblCriterioCobit.Count)
        Dim eficacia = criterios("J31 Eficacia")
        servicio.GuardarCriterioCobit(J14J31.ConFila(New DsCriterioCobit, "idCriterio", eficacia, "idEmpresa", 131000, "idUsuario", 1, "nombreCriterio", "J31 Efectividad", "descripcionCriterio", "Informacion util"))
        Assert.Equal("J31 Efectividad", servicio.CargarCriterioCobit(131000, CStr(eficacia)).TblCriterioCobit(0).nombreCriterio)

        For Each pregunta In {"Se usa la informacion?", "Llega a tiempo?"}
            servicio.GuardarPreguntaCobit(J14J31.ConFila(New DsPreguntaCobit, "idPregunta", 0, "idCriterio", eficacia, "idEmpresa", 131000, "descripcionPregunta", pregunta, "idRespuesta", 1))
        Next
        Dim preguntas = servicio.ConsultarPreguntaPorid("", CStr(eficacia), 131000).Tables(0)
        Assert.Equal(2, preguntas.Rows.Count)
        Assert.All(preguntas.Rows.Cast(Of DataRow)(), Sub(p) Assert.Equal("J31 Efectividad", CStr(p("nombreCriterio"))))
        servicio.EliminarPreguntaCobit(CInt(preguntas.Rows(0)("idPregunta")))
        Assert.Equal(1, servicio.ConsultarPreguntaPorid("", CStr(eficacia), 131000).Tables(0).Rows.Count)

        servicio.EliminarCriterioCobit(criterios("J31 Integridad"))
        Assert.Equal({"J31 Efectividad"}, servicio.CargarCriterioCobit(131000, "").TblCriterioCobit.Rows.Cast(Of DataRow)().Select(Function(c) CStr(c("nombreCriterio"))).ToArray())
    End Sub

End Class

' J32 Lista de auditorías y herramientas por auditoría
Public Class J32_ListaAuditorias

    <Fact>
    Public Sub UnaAuditoriaNuevaSeListaYOtraConElMismoNombreSeRechaza()
        Dim servicio = EstudiosPrueba.EtapaUno()
        Bd.Ejecutar("DELETE FROM INT_AuditoriaEstudio WHERE idEstudio IN (SELECT idEstudio FROM Estudio WHERE nombreEstudio LIKE 'J32 %')")
        Bd.Ejecutar("DELETE FROM Estudio WHERE nombreEstudio LIKE 'J32 %'")
        Dim ds As New DsEstudio
        ds.TblEstudio.AddTblEstudioRow(ds.TblEstudio.NewTblEstudioRow())
        ds.TblEstudio(0).idEstudio = 0 : ds.TblEstudio(0).idEmpresa = 1 : ds.TblEstudio(0).nombreEstudio = "J32 Auditoría de cartera"
        ds.TblEstudio(0).idTipoEstudio = 1 : ds.TblEstudio(0).idProcesoEmpresa = 0
        servicio.GuardarEstudio(ds)
        Dim idEstudio = ds.TblEstudio(0).idEstudio
        Assert.True(idEstudio > 0)
        Dim daoAuditoria As New SistemaGestionRiesgos.DaoAuditoriaEstudio
        Assert.False(daoAuditoria.ExisteEstudio(1, idEstudio))
        daoAuditoria.InsertarAuditoriaEstudio(1, "C", idEstudio, "", "")
        Assert.True(daoAuditoria.ExisteEstudio(1, idEstudio))

        Dim lista = servicio.ConsultarEstudios(1)
        Dim fila = lista.TblEstudio.Cast(Of DsEstudio.TblEstudioRow)().Single(Function(f) f.idEstudio = idEstudio)
        Assert.Equal("J32 Auditoría de cartera", fila.nombreEstudio)

        Dim otro As New DsEstudio
        otro.TblEstudio.AddTblEstudioRow(otro.TblEstudio.NewTblEstudioRow())
        otro.TblEstudio(0).idEstudio = 0 : otro.TblEstudio(0).idEmpresa = 1 : otro.TblEstudio(0).nombreEstudio = "J32 Auditoría de cartera"
        otro.TblEstudio(0).idTipoEstudio = 1 : otro.TblEstudio(0).idProcesoEmpresa = 0
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarEstudio(otro))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM Estudio WHERE nombreEstudio = @p0", "J32 Auditoría de cartera")))
    End Sub

    <Fact>
    Public Sub LaNotaDelSupervisorLaVeSoloSuAuditorYAlComentarlaQuedaCerrada()
        Bd.Ejecutar("DELETE FROM NotasAuditor WHERE idEstudio = 132000")
        Dim dao As New audDaoNotasauditor
        ' el supervisor (usuario 1) deja una nota a cada auditor en el mismo paso
        dao.InsertarNotasSupervisor("0404010101", "Falta el objetivo general", "P", Date.Today, 1, 132000, 1, 132001)
        dao.InsertarNotasSupervisor("0404010101", "Revisar el alcance", "P", Date.Today, 1, 132000, 1, 132002)
        Assert.Equal(2, dao.ConsultarnotasSupervisor(132000, 1, "0404010101", 0).Tables(0).Rows.Count)
        Dim delAuditor = dao.ConsultarnotasAuditor(132000, 1, "0404010101", 0, 132001).Tables(0).Rows
        Assert.Equal(1, delAuditor.Count)
        Assert.Equal("Falta el objetivo general", CStr(delAuditor(0)("observacion")))
        Assert.Equal(0, dao.ConsultarnotasAuditor(132000, 1, "0404010102", 0, 132001).Tables(0).Rows.Count)

        dao.InsertarComentariosAuditor(CStr(delAuditor(0)("idNotaAuditor")), 132001, "Ya se incluyó", Date.Today)
        Dim nota = dao.ConsultarnotasAuditor(132000, 1, "0404010101", CStr(delAuditor(0)("idNotaAuditor")), 0).Tables(0).Rows(0)
        Assert.Equal("C", CStr(nota("estado")))
        Assert.Equal("Ya se incluyó", CStr(nota("comentario")))
    End Sub

End Class

' J33 Avance de la auditoría y motivos de sobretiempo
Public Class J33_AvanceYMotivosSobretiempo

    <Fact>
    Public Sub LosMotivosElegidosDeUnaEtapaSeMarcanYSeBorranSoloLosDeEsaEtapa()
        Dim dao As New audDaoMotivosSobretiempo
        Bd.Ejecutar("DELETE FROM MotivosAuditoria WHERE idEstudio = 133000")
        Bd.Ejecutar("DELETE FROM MotivosSobretiempo WHERE descripcion LIKE 'J33 %'")
        Assert.Equal(1, dao.InsertarMotivosSobretiempo("J33 Falta de información", "El área no entregó a tiempo"))
        Assert.Equal(1, dao.InsertarMotivosSobretiempo("J33 Cambio de alcance", ""))
        Dim ids = dao.ConsultarMotivosSobreTiempo().Tables(0).Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("descripcion")).StartsWith("J33 ")).ToDictionary(Function(r) CStr(r("descripcion")), Function(r) CInt(r("idMotivo")))
        Assert.Equal(2, ids.Count)

        Dim ds As New DsMotivosSobretiempo
        For Each etapa In {"040401", "040402"}
            Dim fila = ds.TblMotivosSobretiempo.NewTblMotivosSobretiempoRow()
            fila.idEmpresa = 1 : fila.idEstudio = 133000 : fila.idEtapa = etapa : fila.idMotivo = ids("J33 Falta de información") : fila.seleccionado = 0
            ds.TblMotivosSobretiempo.AddTblMotivosSobretiempoRow(fila)
            Assert.Equal(1, dao.GuardarMotivosSeleccionados(fila))
        Next
        Dim seleccion = dao.ConsultarMotivosSeleccionados(1, 133000, "040401").Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idMotivo")), Function(r) CInt(r("seleccionado")))
        Assert.Equal(ids("J33 Falta de información"), seleccion(ids("J33 Falta de información")))
        Assert.Equal(0, seleccion(ids("J33 Cambio de alcance")))

        dao.EliminarMotivosSeleccionados(1, 133000, "040401")
        Assert.Equal(0, dao.ConsultarMotivosporEstudioyEtapa(1, 133000, "040401").Tables(0).Rows.Count)
        Assert.Equal(1, dao.ConsultarMotivosporEstudioyEtapa(1, 133000, "040402").Tables(0).Rows.Count)
    End Sub

End Class
