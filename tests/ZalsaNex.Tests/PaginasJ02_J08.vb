Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

' J02 Inicio: lista de empresas, edición de empresa, empresas auditadas
<Collection("Sitio")>
Public Class J02_Empresas

    Private Shared ReadOnly Servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

    Friend Shared Function Nueva(ByVal nombre As String, ByVal codigo As String) As DsEmpresa
        Dim ds As New DsEmpresa
        Dim fila = ds.TblEmpresa.NewTblEmpresaRow()
        fila.idEmpresa = 0 : fila.nombreEmpresa = nombre : fila.codigo = codigo : fila.descripcionEmpresa = "Prueba"
        fila.idTipoEmpresa = 2 : fila.idSector = 1 : fila.idMetodo = 1 : fila.logo = ""
        fila.fechaConstitucion = New Date(2001, 2, 3) : fila.direccionPrincipal = "Calle 1" : fila.telefono = "555" : fila.ciudad = "Bogotá"
        ds.TblEmpresa.AddTblEmpresaRow(fila)
        Return ds
    End Function

    Private Shared Sub Limpiar()
        Bd.Ejecutar("DELETE FROM AreaOrganizacional WHERE idArea BETWEEN 102000 AND 102999")
        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio BETWEEN 102000 AND 102999")
        Bd.Ejecutar("DELETE FROM Empresa WHERE nombreEmpresa LIKE 'J02 %'")
    End Sub

    ' The user's list opens a company for editing; two new companies are entered through the edit page
    ' (the founding date may stay empty), a repeated name is refused with the service's message.
    <Fact>
    Public Sub LaListaAbreLaEmpresaYLaPaginaGuardaEmpresasNuevasSinRepetirNombre()
        Limpiar()
        Dim b = New Navegador().Entrar().SinFalla()
        Assert.Contains("Empresa principal", b.Filas("gvEmpresa").SelectMany(Function(f) f))
        b.Pulsar("lnkEditar").SinFalla()
        Assert.Contains("EditarEmpresa.aspx?idEmpresa=1", b.Url.ToString())
        Assert.Equal("Empresa principal", b.Campos()("ctl00$ContenidoPrincipal$txtNombreEmpresa"))

        Dim ids As New List(Of Integer)
        For Each nombre In {"J02 Alfa", "J02 Beta"}
            b.Abrir("/Configuracion/EditarEmpresa.aspx?idUsuario=1").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtNombreEmpresa", nombre}, {"txtFechaC", ""}, {"txtCiudad", "Cali"},
                                                             {"drpTipoE", "2"}, {"drpSectorE", "1"}, {"drpMetodo", "1"}}, "btnAgregar").SinFalla()
            Assert.Contains("lblExito", b.Html)
            ids.Add(CInt(Bd.Valor("SELECT idEmpresa FROM Empresa WHERE nombreEmpresa = @p0", nombre)))
        Next
        ' saved again from the page that just created it: the same company, edited
        b.Enviar(New Dictionary(Of String, String) From {{"txtTelefono", "777"}}, "btnAgregar").SinFalla()
        Assert.Equal("777", CStr(Bd.Valor("SELECT telefono FROM Empresa WHERE idEmpresa = @p0", ids(1))))

        b.Abrir("/Configuracion/EditarEmpresa.aspx?idUsuario=1")
        b.Enviar(New Dictionary(Of String, String) From {{"txtNombreEmpresa", "J02 Alfa"}, {"drpTipoE", "2"}, {"drpSectorE", "1"}, {"drpMetodo", "1"}}, "btnAgregar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Contains("lblErrorCargueArchivos", b.Html)
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM Empresa WHERE nombreEmpresa LIKE 'J02 %'")))
    End Sub

    <Fact>
    Public Sub LasEmpresasGuardadasSeListanConSuSectorYNoSeRepitenNombreNiCodigo()
        Limpiar()
        Dim id1 = CInt(Servicio.GuardarEmpresa(Nueva("J02 Alfa", "J02A")))
        Dim id2 = CInt(Servicio.GuardarEmpresa(Nueva("J02 Beta", "J02B")))
        Assert.NotEqual(id1, id2)

        Dim lista = Servicio.ConsultarEmpresaE1()
        Dim mias = lista.TblEmpresa.Select("nombreEmpresa LIKE 'J02 %'")
        Assert.Equal(2, mias.Length)
        Assert.All(mias, Sub(f) Assert.Equal("Financiero", CStr(f("nombreSector"))))
        Assert.Equal("J02B", Servicio.CargarEmpresa(id2).TblEmpresa(0).codigo)

        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(Nueva("J02 Alfa", "J02C")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(Nueva("J02 Gamma", "J02A")))
        ' saving a company again under its own name and code is an edit
        Dim editada = Nueva("J02 Alfa", "J02A")
        editada.TblEmpresa(0).idEmpresa = id1 : editada.TblEmpresa(0).telefono = "777"
        Assert.Equal(id1, CInt(Servicio.GuardarEmpresa(editada)))
        Assert.Equal("777", Servicio.CargarEmpresa(id1).TblEmpresa(0).telefono)
    End Sub

    <Fact>
    Public Sub UnaEmpresaConAreasOEstudiosNoSeEliminaYConEstudiosNoCambiaDeMetodo()
        Limpiar()
        Dim id = CInt(Servicio.GuardarEmpresa(Nueva("J02 Delta", "")))
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (102001, 'Area J02', @p0)", id)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Servicio.EliminarEmpresa(id))
        Bd.Ejecutar("DELETE FROM AreaOrganizacional WHERE idArea = 102001")
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa) VALUES (102001, @p0)", id)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Servicio.EliminarEmpresa(id))
        Dim otroMetodo = Nueva("J02 Delta", "")
        otroMetodo.TblEmpresa(0).idEmpresa = id : otroMetodo.TblEmpresa(0).idMetodo = 2
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(otroMetodo))

        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio = 102001")
        Servicio.EliminarEmpresa(id)
        Assert.Equal(0, Servicio.CargarEmpresa(id).TblEmpresa.Count)
    End Sub

End Class

' J03 Seguridad: usuarios, perfiles por empresa, cambio de contraseña
Public Class J03_Usuarios

    Private Shared ReadOnly Servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

    Private Shared Function Usuario(ByVal id As Integer, ByVal login As String, ByVal clave As String, ByVal ParamArray empresas() As Integer) As DsUsuario
        Dim ds As New DsUsuario
        Dim u = ds.TblUsuario.NewTblUsuarioRow()
        u.idUsuario = id : u.login = login : u.nombreUsuario = "Ana" : u.apellidoUsuario = "Prueba" : u.cedula = "J03-" & login
        u.idPerfil = 0 : u.idEmpresa = 0 : u.idArea = 0 : u.idOficina = 0 : u.email = " " : u.vencimientoPassword = 30
        u.activo = True : u.password = clave
        ds.TblUsuario.AddTblUsuarioRow(u)
        For Each empresa In {1, 103001}
            Dim ue = ds.TblUsuarioEstudio.NewTblUsuarioEstudioRow()
            ue.idEmpresa = empresa : ue.idUsuario = id : ue.idPerfil = 13 : ue.seleccion = empresas.Contains(empresa)
            ds.TblUsuarioEstudio.AddTblUsuarioEstudioRow(ue)
        Next
        Return ds
    End Function

    <Fact>
    Public Sub UnUsuarioNuevoGuardaSuClaveCifradaSusEmpresasYNoRepiteLogin()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login LIKE 'j03%')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login LIKE 'j03%'")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa = 103001")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idRelacionada, pertenecePlan) VALUES (103001, 'Filial J03', 1, false)")

        Dim id = Servicio.GuardarUsuario(Usuario(0, "j03ana", "clave1", 1, 103001), 1)
        Dim guardado = New DaoUsuario().ConsultarUsuarioPoridUsuario(id).TblUsuario(0)
        Assert.NotEqual("clave1", guardado.password)
        Assert.True(guardado.debeCambiarPassword)
        Assert.InRange((Date.Now - guardado.fechaUltimoCambioPassword).TotalDays, 29.9, 30.1)
        ' the companies the user sees: the linked one is 'S', the other (no licence, no relation) 'E'
        Dim relacion = New DaoEmpresa().EmpresaRelacionada(id).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("idEmpresa")), Function(r) CStr(r("Relacion")))
        Assert.Equal("S", relacion(103001))
        Assert.Equal(2, relacion.Count)

        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarUsuario(Usuario(0, "J03ANA", "otra2", 1), 1))

        ' saved again with no password and one company unticked: the password stays, the link goes
        Servicio.GuardarUsuario(Usuario(id, "j03ana", "", 1), 1)
        Assert.Equal(guardado.password, New DaoUsuario().ConsultarUsuarioPoridUsuario(id).TblUsuario(0).password)
        Assert.Equal(0, New DaoUsuario().ConsultarUsuarioEstudio(CStr(id), "103001").Tables(0).Rows.Count)
        Assert.Equal(1, New DaoUsuario().ConsultarUsuarioEstudio(CStr(id), "1").Tables(0).Rows.Count)
    End Sub

    ' Contrasena: a user who changes his own password gets it dated now; an administrator who
    ' resets another's leaves it already expired, so the user must change it at the next login
    <Fact>
    Public Sub LaClavePropiaQuedaVigenteYLaQueCambiaOtroQuedaVencida()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login = 'j03luis')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login = 'j03luis'")
        Dim id = Servicio.GuardarUsuario(Usuario(0, "j03luis", "inicial1", 1), 1)
        Dim leer = Function() New DaoUsuario().ConsultarUsuarioPoridUsuario(id).TblUsuario(0)

        Servicio.GuardarUsuario(Usuario(id, "j03luis", "propia22"), id)
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("propia22", "j03luis"), leer().password)
        Assert.InRange((Date.Now - leer().fechaUltimoCambioPassword).TotalMinutes, -1, 1)

        Servicio.GuardarUsuario(Usuario(id, "j03luis", "reset333"), 1)
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("reset333", "j03luis"), leer().password)
        Assert.InRange((Date.Now - leer().fechaUltimoCambioPassword).TotalDays, 29.9, 30.1)
        Assert.True(leer().debeCambiarPassword)
    End Sub

End Class

' J04 Menús de planeación, años fiscales, estado de las auditorías planeadas
Public Class J04_AnnosFiscales

    <Fact>
    Public Sub LosAnnosFiscalesSeGuardanYTomanElEstadoDeSusTrabajos()
        ' years far in the past, so the next fiscal year the page proposes stays the same
        Bd.Ejecutar("DELETE FROM TrabajoAuditoriaSeleccionado WHERE idEmpresa = 104000")
        Bd.Ejecutar("DELETE FROM anofiscal WHERE AnnoFiscal IN (1904, 1905)")
        Dim dao As New audDaoAnnoFiscal
        Dim siguiente = CInt(dao.ConsultarAnnofiscalSiguiente().Tables(0).Rows(0)("AnnoFiscal"))
        For Each anno In {1904, 1905}
            Dim inicio = New Date(anno, 2, 1)
            dao.InsertarAnnoFiscal(inicio, DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 1, inicio)), CStr(anno))
        Next
        Assert.Equal(siguiente, CInt(dao.ConsultarAnnofiscalSiguiente().Tables(0).Rows(0)("AnnoFiscal")))
        dao.ActualizarAnnoFiscal(1905, New Date(1905, 3, 1), New Date(1906, 2, 28))
        Assert.Equal(New Date(1905, 3, 1), CDate(dao.ConsultarAnnofiscal(1905).Tables(0).Rows(0)("FechaInicio")))
        Assert.Equal(New Date(1905, 1, 31), CDate(dao.ConsultarAnnofiscal(1904).Tables(0).Rows(0)("FechaFin")))
        Assert.True(dao.ConsultarAnnofiscal(0).Tables(0).Rows.Count >= 3)

        ' 1904 has one job still open, 1905 none: the menu marks them EE and PI
        Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idEmpresa, annoFiscal, idTrabajoAuditoria, terminado) VALUES (104000, 1904, 104001, true), (104000, 1904, 104002, false)")
        Dim trabajos = dao.ConsultarEstadoTrabajosAnnofiscal(1904, 104000).Tables(0)
        Assert.Equal(1, trabajos.Rows.Cast(Of DataRow)().Count(Function(r) r("Terminado") = False))
        Assert.Equal(0, dao.ConsultarEstadoTrabajosAnnofiscal(1905, 104000).Tables(0).Rows.Count)
        dao.ActualizarEstadoAnnoFiscal(1904, "EE")
        dao.ActualizarEstadoAnnoFiscal(1905, "PI")
        Dim enEjecucion = dao.ConsultarAnnoFiscalporEstado("EE").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("AnnoFiscal"))).ToList()
        Assert.Contains(1904, enEjecucion)
        Assert.DoesNotContain(1905, enEjecucion)

        Bd.Ejecutar("DELETE FROM TrabajoAuditoriaSeleccionado WHERE idEmpresa = 104000")
        Bd.Ejecutar("DELETE FROM anofiscal WHERE AnnoFiscal IN (1904, 1905)")
    End Sub

End Class

' J05 Plan anual externo: entidades vigiladas por auditar
Public Class J05_EntidadesVigiladas

    Private Shared Function Entidad(ByVal nombre As String, ByVal sector As Integer) As DsEmpresa
        Dim ds As New DsEmpresa
        Dim f = ds.TblEmpresa.NewTblEmpresaRow()
        f.idEmpresa = 0 : f.idTipoEmpresa = 3 : f.idSector = sector : f.idEmpresaAuditora = 105000 : f.idMetodo = 1
        f.nombreEmpresa = nombre : f.descripcionEmpresa = "" : f.fechaConstitucion = New Date(1990, 1, 1)
        f.direccionPrincipal = "" : f.telefono = "" : f.codigo = "" : f.contacto = "Contacto " & nombre
        f.auditora = False : f.pertenecePlan = True
        ds.TblEmpresa.AddTblEmpresaRow(f)
        Return ds
    End Function

    <Fact>
    Public Sub LasEntidadesSeleccionadasParaElAnnoSalenMarcadasYEnElReporte()
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 105000")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresaAuditora = 105000")
        Dim dao As New audDaoEmpresa
        Dim ids As New List(Of Integer)
        For Each nombre In {"J05 Banco Uno", "J05 Banco Dos", "J05 Seguros Tres"}
            Assert.Equal(0, dao.ConsultarNombreEmpresa(nombre).TblEmpresa.Count)
            ids.Add(dao.GuardarEmpresa(Entidad(nombre, If(nombre.Contains("Seguros"), 2, 1))))
        Next
        ' the page refuses a repeated name before saving
        Assert.Equal(1, dao.ConsultarNombreEmpresa("J05 BANCO UNO").TblEmpresa.Count)

        For Each id In {ids(0), ids(2)}
            Dim sel = New DsEmpresa().TblEmpresa.NewTblEmpresaRow()
            sel.idEmpresa = 105000 : sel.idEmpresaSel = id : sel.idSector = 1
            Assert.Equal(1, dao.GuardarEmpresasSeleccionadas(sel, anno))
        Next
        Dim lista = dao.ConsultarEmpresasporAuditar(105000, anno)
        Assert.Equal(3, lista.TblEmpresa.Count)
        Dim marcadas = lista.TblEmpresa.Select("empresaSeleccionPlan <> 0")
        Assert.Equal({"J05 Banco Uno", "J05 Seguros Tres"}, marcadas.Select(Function(r) CStr(r("nombreEmpresa"))).OrderBy(Function(n) n).ToArray())

        Dim reporte As New Com.Alvozo.Reportes.EmpresasporAuditar()
        reporte.IdEmpresa = 105000 : reporte.AnnoFiscal = anno
        Dim html = PlanAnualPruebas.Renderizar(reporte)
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(html, "<tr class=""fila"">").Count)
        Assert.Contains("J05 Seguros Tres", html)

        Assert.Equal(1, dao.EliminarEmpresasSeleccionadas(105000, anno, ids(0)))
        Assert.Equal(1, dao.ConsultarEmpresasporAuditar(105000, anno).TblEmpresa.Select("empresaSeleccionPlan <> 0").Length)
    End Sub

    ' audEditarTipoE: a new kind of entity, whose name is not repeated
    <Fact>
    Public Sub UnTipoDeEntidadNoRepiteNombre()
        Bd.Ejecutar("DELETE FROM TipoEmpresa WHERE nombreTipoEmpresa = 'Cooperativa J05'")
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim tipo = Function(nombre As String)
                       Dim ds As New DsTipoEmpresa
                       Dim f = ds.TblTipoEmpresa.NewTblTipoEmpresaRow()
                       f.idTipoEmpresa = 0 : f.nombreTipoEmpresa = nombre
                       ds.TblTipoEmpresa.AddTblTipoEmpresaRow(f)
                       Return ds
                   End Function
        servicio.GuardarTipoEmpresa(tipo("Cooperativa J05"))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = 'Cooperativa J05'")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarTipoEmpresa(tipo("COOPERATIVA J05")))
    End Sub

End Class

' J06 Plan anual: factores de riesgo, respuestas y cuestionarios
Public Class J06_FactoresRiesgo

    Private Shared ReadOnly Servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

    Private Shared Function Factor(ByVal nombre As String, ByVal unica As Boolean) As DsFactorRiesgo
        Dim ds As New DsFactorRiesgo
        Dim f = ds.TblFactorRiesgo.NewTblFactorRiesgoRow()
        f.idFactorRiesgo = 0 : f.idEmpresa = 106000 : f.descripcionFactor = nombre : f.detalleFactor = "Detalle"
        f.ponderacionFactor = 30 : f.unicaRespuesta = unica
        ds.TblFactorRiesgo.AddTblFactorRiesgoRow(f)
        Return ds
    End Function

    Private Shared Sub Respuesta(ByVal idFactor As Integer, ByVal texto As String, ByVal peso As Integer)
        Dim ds As New DsRespuestaFactor
        Dim r = ds.TblRespuestaFactor.NewTblRespuestaFactorRow()
        r.idRespuestaFactor = 0 : r.idFactorRiesgo = idFactor : r.descripcionRespuesta = texto : r.pesoRespuesta = peso
        ds.TblRespuestaFactor.AddTblRespuestaFactorRow(r)
        Servicio.GuardarRespuestaFactor(ds)
    End Sub

    <Fact>
    Public Sub LosFactoresDelSectorNoRepitenNombreYSusRespuestasNoPasanDeCien()
        Const mios As String = "(SELECT idFactorRiesgo FROM FactorRiesgo WHERE idEmpresa = 106000)"
        Bd.Ejecutar("DELETE FROM RespuestaFactor WHERE idFactorRiesgo IN " & mios)
        Bd.Ejecutar("DELETE FROM factorRiesgoSectorClase WHERE idFactorRiesgo IN " & mios)
        Bd.Ejecutar("DELETE FROM FactorRiesgo WHERE idEmpresa = 106000")

        Dim varias = Servicio.GuardarFactorRiesgoSectorClase(Factor("J06 Solvencia", False), 5)
        Dim unica = Servicio.GuardarFactorRiesgoSectorClase(Factor("J06 Tamaño", True), 5)
        Dim delSector = New audDaoFactorRiesgo().ConsultarFactoresRiesgoPorSectorClase(5).TblFactorRiesgo.Rows.Cast(Of DsFactorRiesgo.TblFactorRiesgoRow)().Select(Function(f) f.idFactorRiesgo).ToList()
        Assert.Contains(varias, delSector)
        Assert.Contains(unica, delSector)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarFactorRiesgoSectorClase(Factor("J06 Solvencia", True), 4))

        Respuesta(varias, "Alta", 40)
        Respuesta(varias, "Media", 50)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Respuesta(varias, "Baja", 20))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Respuesta(varias, "Media", 5))
        Respuesta(varias, "Baja", 10)
        ' a factor with a single answer adds no weights
        Respuesta(unica, "Grande", 80)
        Respuesta(unica, "Pequeña", 80)

        Dim pesos = Servicio.ConsultarRespuestasPorFactorRiesgo(varias).TblRespuestaFactor.Rows.Cast(Of DsRespuestaFactor.TblRespuestaFactorRow)().Select(Function(r) r.pesoRespuesta).ToList()
        Assert.Equal(100, pesos.Sum())
        Assert.Equal(3, pesos.Count)
        Assert.Equal(2, Servicio.ConsultarRespuestasPorFactorRiesgo(unica).TblRespuestaFactor.Count)
    End Sub

End Class

' J07 Plan anual: categorías de riesgo aplicables y relación modelo-categoría
Public Class J07_CategoriasAplicables

    Private Shared Function Categoria(ByVal nombre As String, ByVal codigo As String) As DsCategoriaRiesgo
        Dim ds As New DsCategoriaRiesgo
        Dim c = ds.TblCategoriaRiesgo.NewTblCategoriaRiesgoRow()
        c.idCategoriaRiesgo = 0 : c.idModRiesgo = 107001 : c.idEmpresa = 107000 : c.descripcionCategoria = nombre
        c.detalleCategoria = "" : c.codigo = codigo : c.provision = 0 : c.saldoProvision = 0 : c.idUsuario = 1
        ds.TblCategoriaRiesgo.AddTblCategoriaRiesgoRow(c)
        Return ds
    End Function

    <Fact>
    Public Sub LasCategoriasElegidasParaElPlanExternoQuedanMarcadasSoloEnEseModulo()
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM ModeloCategoria WHERE idEmpresa = 107000")
        Bd.Ejecutar("DELETE FROM CategoriaRiesgo WHERE idEmpresa = 107000")
        Bd.Ejecutar("DELETE FROM ModRiesgo WHERE idModRiesgo = 107001")
        Bd.Ejecutar("INSERT INTO ModRiesgo (idModRiesgo, nombreModalidad, idEmpresa) VALUES (107001, 'Modelo J07', 107000)")
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ids = {"Crédito", "Mercado", "Liquidez"}.Select(Function(n, i) servicio.GuardarCategoria(Categoria(n, "J07C" & i))).ToList()
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarCategoria(Categoria("Mercado", "J07X")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarCategoria(Categoria("Operativo", "J07C1")))

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionElementoSGR.audDaoCategoriaRiesgo
        Dim seleccion = dao.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(107000, anno, 2)
        Assert.Equal(3, seleccion.TblCategoriaRiesgo.Count)
        For Each fila In seleccion.TblCategoriaRiesgo.Rows.Cast(Of DsCategoriaRiesgo.TblCategoriaRiesgoRow)().Where(Function(f) f.idCategoriaRiesgo <> ids(2))
            fila.annoFiscal = anno : fila.idEmpresa = 107000 : fila.idModuloPlaneacion = 2
            dao.InsertarCategoria(fila)
        Next
        Dim externas = dao.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(107000, anno, 2).TblCategoriaRiesgo
        Assert.Equal({ids(0), ids(1)}, externas.Select("seleccionado <> 0", "idCategoriaRiesgo").Select(Function(r) CInt(r("idCategoriaRiesgo"))).ToArray())
        Assert.Equal("Modelo J07", CStr(externas.Rows(0)("nombreModalidad")))
        Assert.Empty(dao.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(107000, anno, 1).TblCategoriaRiesgo.Select("seleccionado <> 0"))

        dao.EliminarCategoriaRiesgoSeleccionada(107000, anno, 2, CStr(ids(0)))
        Assert.Single(dao.ConsultarCategoriaRiesgoPoridEmpresaparaSeleccionar(107000, anno, 2).TblCategoriaRiesgo.Select("seleccionado <> 0"))
    End Sub

End Class

' J08 Plan anual: ponderación de factores por categoría (sector / tipo de auditoría)
Public Class J08_PonderacionFactores

    <Fact>
    Public Sub LosPesosDeCadaFactorPorCategoriaSeGuardanSeCorrigenYSalenEnElReporte()
        Dim anno = PlanAnualPruebas.AnnoActual()
        For Each borrar In {"DELETE FROM FactorRiesgoCategoria WHERE idEmpresaAuditora = 108000", "DELETE FROM factorRiesgoSector WHERE idEmpresa = 108000",
                         "DELETE FROM FactorRiesgo WHERE idEmpresa = 108000", "DELETE FROM ModeloCategoria WHERE idEmpresa = 108000",
                         "DELETE FROM CategoriaRiesgo WHERE idEmpresa = 108000", "DELETE FROM Empresa WHERE idEmpresa = 108000"}
            Bd.Ejecutar(borrar)
        Next
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (108000, 'Auditora J08', false)")
        For i = 1 To 2
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 108000, 108001, @p1)", 108000 + i, "Categoría J08 " & i)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p0, 108001, 108000, @p1, 2)", 108000 + i, anno)
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (@p0, 108000, @p1, false)", 108000 + i, "Factor J08 " & i)
            Bd.Ejecutar("INSERT INTO factorRiesgoSector (idFactorRiesgo, idSector, idEmpresa, annoFiscal) VALUES (@p0, 1, 108000, @p1)", 108000 + i, anno)
        Next
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim categorias = New audDaoModeloRiesgo().ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(108000, anno, 2, "").TblCategoriaRiesgo
        Dim factores = servicio.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(108000, 1, anno).TblFactorRiesgo
        Assert.Equal(2, categorias.Count)
        Assert.Equal(2, factores.Count)

        ' as the page saves the matrix: insert a weight the first time, update it after
        Dim dao As New audDaoFactorRiesgoCategoria
        Dim guardar = Sub(factor As Integer, valores As Integer())
                          Dim ds As New DsFactorRiesgoCategoria
                          For c = 0 To 1
                              Dim f = ds.TblFactorRiesgoCategoria.NewTblFactorRiesgoCategoriaRow()
                              f.idModeloCategoria = categorias(c).idModeloCategoria : f.idFactorRiesgo = factor : f.pesoCategoriaFactor = valores(c) : f.idSector = 1
                              ds.TblFactorRiesgoCategoria.AddTblFactorRiesgoCategoriaRow(f)
                              If dao.ConsultarExistenciaRelacionFactorRiesgoCategoria(f.idModeloCategoria, factor, 1, anno, 108000) = 0 Then
                                  dao.GuardarRelacionFactorRiesgoCategoria(f, 1, anno, 108000)
                              Else
                                  dao.ActualizarRelacionFactorRiesgoCategoria(f, 1, anno, 108000)
                              End If
                          Next
                      End Sub
        guardar(108001, {60, 40})
        guardar(108002, {30, 70})
        guardar(108001, {50, 50})
        Assert.Equal(1, dao.ConsultarExistenciaRelacionFactorRiesgoCategoria(categorias(0).idModeloCategoria, 108001, 1, anno, 108000))
        Assert.Equal(50D, dao.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgo(categorias(0).idModeloCategoria, 108001, 1, anno, 108000).TblFactorRiesgoCategoria(0).pesoCategoriaFactor)

        Dim reporte As New Com.Alvozo.Reportes.pesosfactorCategoriaExternas()
        reporte.IdEmpresa = 108000 : reporte.IdSector = 1 : reporte.AnnoFiscal = anno
        Dim pesos = PlanAnualPruebas.Filas(PlanAnualPruebas.Renderizar(reporte))
        Assert.Equal(4, pesos.Count)
        Assert.Equal("70", pesos.Single(Function(f) f("descripcionFactor") = "Factor J08 2" AndAlso f("descripcionCategoria") = "Categoría J08 2")("pesoCategoriaFactor").Split(","c, "."c)(0))
        Assert.All(pesos.GroupBy(Function(f) f("idFactorRiesgo")), Sub(g) Assert.Equal(100D, g.Sum(Function(f) CDec(f("pesoCategoriaFactor")))))
    End Sub

End Class
