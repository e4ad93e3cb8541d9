Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

' Jobs J02 to J13 (home, security, annual plan). Rows with explicit ids use 100000 + job*1000 .. +999.
Friend NotInheritable Class PlanAnualPruebas

    ' The HTML the page's ReportViewer writes for the report.
    Public Shared Function Renderizar(ByVal reporte As Telerik.Reporting.Report) As String
        Dim visor As New Telerik.ReportViewer.WebForms.ReportViewer()
        visor.Report = reporte
        Dim texto As New IO.StringWriter()
        visor.RenderControl(New System.Web.UI.HtmlTextWriter(texto))
        Return texto.ToString()
    End Function

    ' The data rows the report wrote, each by its column names.
    Public Shared Function Filas(ByVal html As String) As List(Of Dictionary(Of String, String))
        Dim columnas = Text.RegularExpressions.Regex.Matches(html, "<tr class=""columnas"">(.*?)</tr>")
        Dim nombres = Celdas(columnas(0).Groups(1).Value)
        Return Text.RegularExpressions.Regex.Matches(html, "<tr class=""fila"">(.*?)</tr>").Cast(Of Text.RegularExpressions.Match)() _
            .Select(Function(m) Celdas(m.Groups(1).Value).Select(Function(v, i) New With {.k = nombres(i), .v = v}).ToDictionary(Function(x) x.k, Function(x) x.v, StringComparer.OrdinalIgnoreCase)).ToList()
    End Function

    Private Shared Function Celdas(ByVal fila As String) As List(Of String)
        Return Text.RegularExpressions.Regex.Matches(fila, "<t[hd]>(.*?)</t[hd]>").Cast(Of Text.RegularExpressions.Match)().Select(Function(c) Net.WebUtility.HtmlDecode(c.Groups(1).Value)).ToList()
    End Function

    Public Shared Function AnnoActual() As Integer
        Return CInt(Bd.Valor("SELECT MAX(AnnoFiscal) FROM anofiscal WHERE Estado = 'A'"))
    End Function

End Class

' J02 Inicio: lista de empresas, edición de empresa, empresas auditadas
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
