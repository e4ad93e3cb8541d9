Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

' J17 Configuration menu and bulk data load (Excel/XML)
<Collection("TrabajosJ14_J31")>
Public Class J17_CargaMasiva

    Private Shared Function RaizSitio() As String
        Dim carpeta = New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(carpeta.FullName, "005_ZalsaNex"))
            carpeta = carpeta.Parent
        End While
        Return IO.Path.Combine(carpeta.FullName, "005_ZalsaNex", "src")
    End Function

    Private Shared Sub Preparar()
        Com.Alvozo.Core.CargaMasiva.CargadorMasivo.CargarEstrucuturasTablas(RaizSitio())
        J14J31.Borrar("DELETE FROM Cargo WHERE idArea = 117000", "DELETE FROM AreaOrganizacional WHERE idArea = 117000")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, idEmpresa, nombreArea, tieneOficinas) VALUES (117000, 1, 'J17 Compras', true)")
    End Sub

    ' A workbook of one sheet, written as the parts of an .xlsx and zipped
    Private Shared Function LibroExcel(ByVal hoja As String, ByVal filas As String()()) As String
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "j17_" & Guid.NewGuid().ToString("N"))
        Dim partes As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""" & hoja & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}}
        Dim datos As New Text.StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
        For i As Integer = 0 To filas.Length - 1
            datos.AppendFormat("<row r=""{0}"">", i + 1)
            For j As Integer = 0 To filas(i).Length - 1
                datos.AppendFormat("<c r=""{0}{1}"" t=""inlineStr""><is><t>{2}</t></is></c>", ChrW(65 + j), i + 1, Security.SecurityElement.Escape(filas(i)(j)))
            Next
            datos.Append("</row>")
        Next
        partes.Add("xl/worksheets/sheet1.xml", datos.Append("</sheetData></worksheet>").ToString())
        For Each parte In partes
            Dim ruta = IO.Path.Combine(carpeta, parte.Key)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ruta))
            IO.File.WriteAllText(ruta, parte.Value)
        Next
        Dim archivo = carpeta & ".xlsx"
        IO.Compression.ZipFile.CreateFromDirectory(carpeta, archivo)
        IO.Directory.Delete(carpeta, True)
        Return archivo
    End Function

    <Fact>
    Public Sub LosCargosDeUnXmlYDeUnaHojaExcelSeCarganConSuAreaYEmpresa()
        Preparar()
        Dim tablas = Com.Alvozo.Core.CargaMasiva.CargadorMasivo.hashTablas
        Assert.True(tablas.ContainsKey("Cargo") AndAlso tablas.ContainsKey("Oficina"))
        Dim xml = IO.Path.GetTempFileName()
        IO.File.WriteAllText(xml, "<Cargos><Cargo><NombreEmpresa>Empresa principal</NombreEmpresa><NombreArea>J17 Compras</NombreArea><NombreCargo>J17 Comprador</NombreCargo><CodigoCargo>J17A</CodigoCargo></Cargo>" &
                                  "<Cargo><NombreEmpresa>Empresa principal</NombreEmpresa><NombreArea>J17 Compras</NombreArea><NombreCargo>J17 Jefe de compras</NombreCargo><DescripcionCargo>Aprueba</DescripcionCargo></Cargo></Cargos>")
        Dim cargador As New Com.Alvozo.Core.CargaMasiva.CargadorMasivo()
        cargador.CargarDatos(xml, Com.Alvozo.Core.CargaMasiva.TipoArchivo.XML, "Cargo")
        IO.File.Delete(xml)

        Dim libro = LibroExcel("Hoja1", {New String() {"NombreEmpresa", "NombreArea", "NombreCargo", "DescripcionCargo"},
                                        New String() {"Empresa principal", "J17 Compras", "J17 Almacenista", "Recibe"}})
        Dim cargadorExcel As New Com.Alvozo.Core.CargaMasiva.CargadorMasivo()
        cargadorExcel.Ctx.NombreHojaExcel = "Hoja1"
        cargadorExcel.CargarDatos(libro, Com.Alvozo.Core.CargaMasiva.TipoArchivo.Excel, "Cargo")
        IO.File.Delete(libro)

        Dim cargos = J14J31.Empresa().ConsultarCargoPoridArea(117000)
        Dim nombres = cargos.TblCargo.Rows.Cast(Of DataRow)().Select(Function(c) CStr(c("nombreCargo"))).OrderBy(Function(n) n).ToList()
        Assert.Equal({"J17 Almacenista", "J17 Comprador", "J17 Jefe de compras"}, nombres)
        Assert.All(cargos.TblCargo.Rows.Cast(Of DataRow)(), Sub(c) Assert.Equal(1, CInt(c("idEmpresa"))))
    End Sub

    <Fact>
    Public Sub UnaFilaConUnAreaQueNoExisteNoDejaCargarNingunaYDiceSuNumero()
        Preparar()
        Dim libro = LibroExcel("Cargos", {New String() {"NombreEmpresa", "NombreArea", "NombreCargo"},
                                         New String() {"Empresa principal", "J17 Compras", "J17 Cajero"},
                                         New String() {"Empresa principal", "J17 No existe", "J17 Mensajero"},
                                         New String() {"Empresa principal", "J17 Compras", ""}})
        Dim cargador As New Com.Alvozo.Core.CargaMasiva.CargadorMasivo()
        cargador.Ctx.NombreHojaExcel = "Cargos"
        Dim ex = Assert.Throws(Of Com.Alvozo.Core.CargaMasiva.Excepcion.ExceptionCargaMasiva)(Sub() cargador.CargarDatos(libro, Com.Alvozo.Core.CargaMasiva.TipoArchivo.Excel, "Cargo"))
        Dim errores = ex.getListaErrores().Select(Function(e) e.Descripcion).ToList()
        Assert.Contains(errores, Function(e) e.StartsWith("Fila 3") AndAlso e.Contains("J17 No existe"))
        Assert.Contains(errores, Function(e) e.StartsWith("Fila 4") AndAlso e.Contains("NombreCargo"))
        ' a sheet that is not in the book
        cargador.Ctx.NombreHojaExcel = "Otra"
        Assert.Throws(Of Com.Alvozo.Core.CargaMasiva.Excepcion.ExceptionCargaMasiva)(Sub() cargador.CargarDatos(libro, Com.Alvozo.Core.CargaMasiva.TipoArchivo.Excel, "Cargo"))
        IO.File.Delete(libro)
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM Cargo WHERE idArea = 117000")))
    End Sub

End Class

' J18 Config: organisation catalogs - process types, macroprocesses, processes, zones, areas, offices
<Collection("TrabajosJ14_J31")>
Public Class J18_CatalogosOrganizacion

    <Fact>
    Public Sub UnAreaSinOficinasQuedaConSuOficinaFicticiaYLosNombresRepetidosSeRechazan()
        J14J31.Borrar("DELETE FROM Oficina WHERE idArea IN (SELECT idArea FROM AreaOrganizacional WHERE nombreArea LIKE 'J18 %')",
               "DELETE FROM AreaOrganizacional WHERE nombreArea LIKE 'J18 %'",
               "DELETE FROM ZonaGeografica WHERE nombreZona LIKE 'J18 %'",
               "DELETE FROM Estudio WHERE idEstudio = 118000",
               "DELETE FROM ProcesoEmpresa WHERE descripcionProceso LIKE 'J18 %'",
               "DELETE FROM Macroproceso WHERE descripcionMacroproceso LIKE 'J18 %'",
               "DELETE FROM TipoMacroproceso WHERE NOMBRETIPO LIKE 'J18 %'")
        Dim servicio = J14J31.Empresa()
        servicio.GuardarZona(J14J31.ConFila(New DsZonaGeografica, "idZona", 0, "idEmpresa", 1, "nombreZona", "J18 Zona norte", "codigo", "J18Z"))
        Dim idZona = CInt(servicio.ConsultarZonas(1).TblZonaGeografica.Rows.Cast(Of DataRow)().First(Function(z) CStr(z("nombreZona")) = "J18 Zona norte")("idZona"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarZona(J14J31.ConFila(New DsZonaGeografica, "idZona", 0, "idEmpresa", 1, "nombreZona", "J18 Zona sur", "codigo", "J18Z")))

        Dim idArea = servicio.GuardarAreaOrganizacional(J14J31.ConFila(New DsAreaOrganizacional, "idArea", 0, "idEmpresa", 1, "nombreArea", "J18 Tesoreria",
                                                                "descripcionArea", "Caja", "codigo", "", "interna", True, "tieneOficinas", False, "idZona", idZona, "idUsuario", 1))
        Dim oficinas = servicio.ConsultarOficinasRealesYFicticias(idArea)
        Assert.Equal(1, oficinas.TblOficina.Count)
        Assert.Equal("J18 Tesoreria", oficinas.TblOficina(0).nombreOficina)
        Assert.False(oficinas.TblOficina(0).creadaPorUsuario)
        Assert.Equal(idZona, oficinas.TblOficina(0).idZona)

        Dim ex = Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarAreaOrganizacional(J14J31.ConFila(New DsAreaOrganizacional, "idArea", 0, "idEmpresa", 1, "nombreArea", "J18 Tesoreria", "idUsuario", 1)))
        Assert.Contains("J18 Tesoreria", ex.getListaErrores()(0).Descripcion)

        servicio.GuardarOficina(J14J31.ConFila(New DsOficina, "idOficina", 0, "idArea", idArea, "idZona", idZona, "nombreOficina", "J18 Sucursal centro", "creadaPorUsuario", True))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarOficina(J14J31.ConFila(New DsOficina, "idOficina", 0, "idArea", idArea, "idZona", idZona, "nombreOficina", "J18 Sucursal centro", "creadaPorUsuario", True)))
        ' the zone has offices now: it cannot be deleted
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarZonaGeografica(idZona))

        ' process type, macroprocess of that type and a process in both
        servicio.GuardarTipoMacroproceso(J14J31.ConFila(New DsTipoMacroproceso, "IDTIPOMACRO", 0, "NOMBRETIPO", "J18 Apoyo", "idEmpresa", 1))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarTipoMacroproceso(J14J31.ConFila(New DsTipoMacroproceso, "IDTIPOMACRO", 0, "NOMBRETIPO", "J18 Apoyo", "idEmpresa", 1)))
        Dim idTipo = CInt(servicio.ObtenerTipoMacroproceso(1).Rows.Cast(Of DataRow)().Single(Function(t) CStr(t("NOMBRETIPO")) = "J18 Apoyo")("IDTIPOMACRO"))
        servicio.GuardarMacroproceso(J14J31.ConFila(New DsMacroproceso, "IDMACROPROCESO", 0, "IDEMPRESA", 1, "IDTIPOMACRO", idTipo, "DESCRIPCIONMACROPROCESO", "J18 Gestion financiera"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarMacroproceso(J14J31.ConFila(New DsMacroproceso, "IDMACROPROCESO", 0, "IDEMPRESA", 1, "IDTIPOMACRO", idTipo, "DESCRIPCIONMACROPROCESO", "J18 Gestion financiera")))
        Dim macro = servicio.ConsultarMacroprocesos(1).TblMacroproceso.Rows.Cast(Of DataRow)().Single(Function(m) CStr(m("DESCRIPCIONMACROPROCESO")) = "J18 Gestion financiera")
        Assert.Equal("J18 Apoyo", CStr(macro("NOMBRETIPO")))
        Dim proceso = J14J31.ConFila(New DsProcesoEmpresa, "idProcesoEmpresa", 0, "idEmpresa", 1, "idMacroproceso", macro("IDMACROPROCESO"), "idTipoMacroproceso", idTipo, "descripcionProceso", "J18 Pagos", "detalleProceso", "")
        Dim idProceso = CInt(servicio.GuardarProceso(proceso))
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarProceso(J14J31.ConFila(New DsProcesoEmpresa, "idProcesoEmpresa", 0, "idEmpresa", 1, "idTipoMacroproceso", idTipo, "descripcionProceso", "J18 Pagos")))
        ' a study of the process keeps it from being deleted
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio, idProcesoEmpresa) VALUES (118000, 1, 'J18 Estudio', @p0)", idProceso)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarProcesoDeEmpresa(idProceso))
        Assert.Equal("J18 Pagos", servicio.ConsultarProcesoPorIdProcesoEmpresa(idProceso).TblProcesoEmpresa(0).descripcionProceso)
    End Sub

End Class

' J19 Config: positions (cargos), staff (funcionarios) and their e-mails
<Collection("TrabajosJ14_J31")>
Public Class J19_CargosYFuncionarios

    <Fact>
    Public Sub ElFuncionarioSeGuardaConSuCorreoEnSuCargoYUnNombreRepetidoSeRechaza()
        J14J31.Borrar("DELETE FROM Correo WHERE idFuncionario IN (SELECT idFuncionario FROM Funcionario WHERE nombreFuncionario LIKE 'J19 %')",
               "DELETE FROM Funcionario WHERE nombreFuncionario LIKE 'J19 %'",
               "DELETE FROM Cargo WHERE nombreCargo LIKE 'J19 %'",
               "DELETE FROM AreaOrganizacional WHERE idArea = 119000")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, idEmpresa, nombreArea, tieneOficinas) VALUES (119000, 1, 'J19 Contabilidad', true)")
        Dim servicio = J14J31.Empresa()
        servicio.Guardarcargo(J14J31.ConFila(New DsCargo, "idCargo", 0, "idEmpresa", 1, "idArea", 119000, "nombreCargo", "J19 Contador", "descripcionCargo", "Lleva libros", "codigo", "J19C"))
        servicio.Guardarcargo(J14J31.ConFila(New DsCargo, "idCargo", 0, "idEmpresa", 1, "idArea", 119000, "nombreCargo", "J19 Auxiliar", "descripcionCargo", "Apoyo", "codigo", ""))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.Guardarcargo(J14J31.ConFila(New DsCargo, "idCargo", 0, "idEmpresa", 1, "idArea", 119000, "nombreCargo", "J19 Contador", "codigo", "")))
        Dim cargos = servicio.ConsultarCargoPoridArea(119000)
        Assert.Equal(2, cargos.TblCargo.Count)
        Dim idCargo = CInt(cargos.TblCargo.Rows.Cast(Of DataRow)().First(Function(c) CStr(c("nombreCargo")) = "J19 Contador")("idCargo"))

        Dim correo = J14J31.ConFila(New DsCorreo, "idCorreo", 0, "idFuncionario", 0, "direccionCorreo", "ana@j19.test")
        Dim idFuncionario = CInt(servicio.GuardarFuncionario(J14J31.ConFila(New DsFuncionario, "idFuncionario", 0, "idEmpresa", 1, "idCargo", idCargo, "nombreFuncionario", "J19 Ana Ruiz", "codigo", "J19F"), correo))
        Assert.True(idFuncionario > 0)
        Assert.Equal("ana@j19.test", CStr(servicio.ConsultarCorreos(idFuncionario).TblCorreo.Rows.Cast(Of DataRow)().Single()("direccionCorreo")))
        Assert.Equal("J19 Ana Ruiz", CStr(servicio.ConsultarFuncionariosPorIdCargo(idCargo).TblFuncionario.Rows.Cast(Of DataRow)().Single()("nombreFuncionario")))

        Dim ex = Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarFuncionario(J14J31.ConFila(New DsFuncionario, "idFuncionario", 0, "idEmpresa", 1, "idCargo", idCargo, "nombreFuncionario", "J19 Ana Ruiz", "codigo", ""), New DsCorreo))
        Assert.Contains("J19 Ana Ruiz", ex.getListaErrores()(0).Descripcion)
        ' EditarCorreo: a second address; the same address twice for one person is refused
        Dim idCorreo = CInt(servicio.GuardarCorreo(J14J31.ConFila(New DsCorreo, "idCorreo", 0, "idFuncionario", idFuncionario, "direccionCorreo", "ana.ruiz@j19.test")))
        Assert.Equal(idFuncionario, servicio.ConsultarCorreoPorIdCorreo(idCorreo).TblCorreo(0).idFuncionario)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarCorreo(J14J31.ConFila(New DsCorreo, "idCorreo", 0, "idFuncionario", idFuncionario, "direccionCorreo", "ana.ruiz@j19.test")))
        Assert.Equal(2, servicio.ConsultarCorreos(idFuncionario).TblCorreo.Count)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarFuncionario(J14J31.ConFila(New DsFuncionario, "idFuncionario", idFuncionario, "idEmpresa", 1, "idCargo", idCargo, "nombreFuncionario", "J19 Ana Ruiz", "codigo", "J19F"),
                                                                                        J14J31.ConFila(New DsCorreo, "idCorreo", 0, "idFuncionario", idFuncionario, "direccionCorreo", "ana@j19.test")))
    End Sub

End Class

' J20 Config: computer applications catalog
<Collection("TrabajosJ14_J31")>
Public Class J20_AplicacionesComputador

    <Fact>
    Public Sub UnNombreYaGuardadoDevuelveLaMismaAplicacionYSeActualizaYElimina()
        Bd.Ejecutar("DELETE FROM AplicacionComputador WHERE nombreAplicativo LIKE 'J20 %'")
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoAplicacionComputador
        Dim id = dao.GuardarAplicacionComputador("J20 Nomina", "Pagar salarios", "L", "Empleados", 1)
        Dim id2 = dao.GuardarAplicacionComputador("J20 Cartera", "Cobros", "B", "Clientes", 1)
        Assert.NotEqual(id, id2)
        Assert.Equal(id, dao.GuardarAplicacionComputador("J20 Nomina", "Otro", "B", "Otros", 1))
        Assert.Equal("1", dao.ActualizarAplicacionComputador("J20 Nomina web", "Pagar salarios", "L", "Empleados", CInt(id)))
        Dim fila = dao.ListarAplicacionComputador(id).Tables(0).Rows(0)
        Assert.Equal("J20 Nomina web", CStr(fila("NombreAplicativo")))
        Assert.Equal("L", CStr(fila("TipoProcesamiento")))
        Assert.Equal(2, dao.ConsultarAplicacionComputadorPorNombre("J20 ").Tables(0).Rows.Count)
        dao.EliminarAplicacionComputador(CInt(id2))
        Assert.Equal(0, dao.ListarAplicacionComputador(id2).Tables(0).Rows.Count)
    End Sub

End Class

' J21 Config: scenarios and control objectives (+ scenario-objective relation)
<Collection("TrabajosJ14_J31")>
Public Class J21_EscenariosYObjetivosControl

    <Fact>
    Public Sub ElEscenarioYElObjetivoSeRelacionanUnaVezYRelacionadosNoSeEliminan()
        J14J31.Borrar("DELETE FROM EscenarioObjetivo WHERE idEscenario IN (SELECT idEscenario FROM Escenario WHERE descripcionEscenario LIKE 'J21 %')",
               "DELETE FROM Escenario WHERE descripcionEscenario LIKE 'J21 %'",
               "DELETE FROM ObjetivoControl WHERE descripcionObjetivo LIKE 'J21 %'")
        Dim sgr = J14J31.ElementoSGR()
        sgr.GuardarEscenario(J14J31.ConFila(New DsEscenario, "idEscenario", 0, "idEmpresa", 1, "idTipoEscenario", 1, "descripcionEscenario", "J21 Cajeros", "detalleEscenario", "Red de cajeros", "codigo", "J21E"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarEscenario(J14J31.ConFila(New DsEscenario, "idEscenario", 0, "idEmpresa", 1, "idTipoEscenario", 1, "descripcionEscenario", "J21 Otro", "codigo", "J21E")))
        Dim idEscenario = CInt(sgr.ConsultarEscenarios(1, 1).TblEscenario.Rows.Cast(Of DataRow)().Single(Function(e) CStr(e("descripcionEscenario")) = "J21 Cajeros")("idEscenario"))

        Dim idObjetivo = CInt(sgr.GuardarObjetivoControl(J14J31.ConFila(New DsObjetivoControl, "idObjetivo", 0, "idEmpresa", 1, "descripcionObjetivo", "J21 Integridad", "detalleObjetivo", "Datos completos", "codigo", "J21O", "idUsuario", 1)))
        Assert.True(idObjetivo > 0)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() sgr.GuardarObjetivoControl(J14J31.ConFila(New DsObjetivoControl, "idObjetivo", 0, "idEmpresa", 1, "descripcionObjetivo", "J21 Integridad", "idUsuario", 1)))

        sgr.EstablecerRelacionEscenarioObjetivo(J14J31.ConFila(New DsEscenarioObjetivo, "idEscenarioObjetivo", 0, "idEscenario", idEscenario, "idObjetivo", idObjetivo))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EstablecerRelacionEscenarioObjetivo(J14J31.ConFila(New DsEscenarioObjetivo, "idEscenarioObjetivo", 0, "idEscenario", idEscenario, "idObjetivo", idObjetivo)))
        Assert.Equal(idObjetivo, CInt(sgr.ConsultarRelacionEscenarioObjetivo(idEscenario).TblEscenarioObjetivo.Rows.Cast(Of DataRow)().Single()("idObjetivo")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EliminarEscenario(idEscenario))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EliminarObjetivoControl(idObjetivo, 1))
    End Sub

End Class

' J22 Config: risk categories, risk models, category-threat relation
<Collection("TrabajosJ14_J31")>
Public Class J22_CategoriasYModelosRiesgo

    <Fact>
    Public Sub ElModeloNoRepiteNombreYLaCategoriaSeRelacionaUnaVezConLaAmenaza()
        J14J31.Borrar("DELETE FROM RiesgoAmenaza WHERE idAmenaza = 122000",
               "DELETE FROM Amenaza WHERE idAmenaza = 122000",
               "DELETE FROM CategoriaRiesgo WHERE descripcionCategoria LIKE 'J22 %'",
               "DELETE FROM ModRiesgo WHERE nombreModalidad LIKE 'J22 %'")
        Dim sgr = J14J31.ElementoSGR()
        sgr.GuardarModeloRiesgo(J14J31.ConFila(New DsModRiesgo, "idModRiesgo", 0, "idEmpresa", 1, "nombreModalidad", "J22 Operativo", "descripcionModalidad", "Riesgo operativo", "codigo", "J22M"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarModeloRiesgo(J14J31.ConFila(New DsModRiesgo, "idModRiesgo", 0, "idEmpresa", 1, "nombreModalidad", "J22 Operativo", "codigo", "")))
        Dim idModelo = CInt(sgr.ConsultarModRiesgos(1).TblModRiesgo.Rows.Cast(Of DataRow)().Single(Function(m) CStr(m("nombreModalidad")) = "J22 Operativo")("idModRiesgo"))

        Dim idCategoria = sgr.GuardarCategoria(J14J31.ConFila(New DsCategoriaRiesgo, "idCategoriaRiesgo", 0, "idEmpresa", 1, "idModRiesgo", idModelo, "descripcionCategoria", "J22 Fraude interno", "detalleCategoria", "Robo", "codigo", "J22C", "idUsuario", 1, "provision", 0, "saldoProvision", 0))
        Assert.True(idCategoria > 0)
        Assert.Equal("J22 Fraude interno", CStr(sgr.ConsultarCategoriasPorModeloRiesgo(idModelo, 1).TblCategoriaRiesgo.Rows.Cast(Of DataRow)().Single()("descripcionCategoria")))
        ' the model has categories: it cannot be deleted
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EliminarModeloRiesgo(idModelo))

        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, idEmpresa, descripcionAmenaza) VALUES (122000, 1, 'J22 Suplantacion')")
        sgr.EstablecerRelacionCategoriaAmenaza(J14J31.ConFila(New DsRiesgoAmenaza, "idRiesgoAmenaza", 0, "idCategoriaRiesgo", idCategoria, "idAmenaza", 122000))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EstablecerRelacionCategoriaAmenaza(J14J31.ConFila(New DsRiesgoAmenaza, "idRiesgoAmenaza", 0, "idCategoriaRiesgo", idCategoria, "idAmenaza", 122000)))
        Assert.Equal(122000, CInt(sgr.ConsultarRelacionCategoriaAmenaza(idCategoria).TblRiesgoAmenaza.Rows.Cast(Of DataRow)().Single()("idAmenaza")))
    End Sub

End Class

' J23 Config: threats, controls, threat-control relation
<Collection("TrabajosJ14_J31")>
Public Class J23_AmenazasYControles

    <Fact>
    Public Sub LaAmenazaConControlNoSeEliminaYLaRelacionNoSeRepite()
        J14J31.Borrar("DELETE FROM AmenazaControl WHERE idAmenaza IN (SELECT idAmenaza FROM Amenaza WHERE descripcionAmenaza LIKE 'J23 %')",
               "DELETE FROM Amenaza WHERE descripcionAmenaza LIKE 'J23 %'",
               "DELETE FROM Control WHERE descripcionControl LIKE 'J23 %'")
        Dim sgr = J14J31.ElementoSGR()
        sgr.GuardarAmenaza(J14J31.ConFila(New DsAmenaza, "idAmenaza", 0, "idEmpresa", 1, "descripcionAmenaza", "J23 Acceso indebido", "detalleAmenaza", "Claves debiles", "codigo", "J23A", "idUsuario", 1))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarAmenaza(J14J31.ConFila(New DsAmenaza, "idAmenaza", 0, "idEmpresa", 1, "descripcionAmenaza", "J23 Otra", "codigo", "J23A", "idUsuario", 1)))
        Dim idAmenaza = CInt(sgr.BuscarAmenazaPorDescripcion(1, "J23 Acceso indebido").TblAmenaza.Rows.Cast(Of DataRow)().Single()("idAmenaza"))

        Dim idControl = CInt(sgr.GuardarControl(J14J31.ConFila(New DsControl, "idControl", 0, "idEmpresa", 1, "descripcionControl", "J23 Doble factor", "detalleControl", "Token", "codigo", "J23K", "idUsuario", 1)))
        Assert.True(idControl > 0)
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() sgr.GuardarControl(J14J31.ConFila(New DsControl, "idControl", 0, "idEmpresa", 1, "descripcionControl", "J23 Doble factor", "idUsuario", 1)))

        sgr.EstablecerRelacionAmenazaControl(J14J31.ConFila(New DsAmenazaControl, "idAmenazaControl", 0, "idAmenaza", idAmenaza, "idControl", idControl))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EstablecerRelacionAmenazaControl(J14J31.ConFila(New DsAmenazaControl, "idAmenazaControl", 0, "idAmenaza", idAmenaza, "idControl", idControl)))
        Assert.Equal(idControl, CInt(sgr.ConsultarRelacionAmenazaControl(idAmenaza).TblAmenazaControl.Rows.Cast(Of DataRow)().Single()("idControl")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EliminarAmenaza(idAmenaza, 1))
    End Sub

End Class

' J24 Config: impacted assets, generating agents/segments, vulnerabilities
<Collection("TrabajosJ14_J31")>
Public Class J24_ActivosAgentesYVulnerabilidades

    <Fact>
    Public Sub ElSegmentoSeRepiteSoloEnOtroAgenteYLaVulnerabilidadNoRepiteCodigo()
        J14J31.Borrar("DELETE FROM Segmento WHERE idAgente IN (SELECT idAgente FROM AgenteGenerador WHERE nombreAgente LIKE 'J24 %')",
               "DELETE FROM AgenteGenerador WHERE nombreAgente LIKE 'J24 %'",
               "DELETE FROM Vulnerabilidad WHERE descripcionVulnerabilidad LIKE 'J24 %'",
               "DELETE FROM ActivoImpactado WHERE descripcionActivo LIKE 'J24 %'")
        Dim sgr = J14J31.ElementoSGR()
        Dim interno = CInt(sgr.GuardarAgente(J14J31.ConFila(New DsAgenteGenerador, "idAgente", 0, "idEmpresa", 1, "nombreAgente", "J24 Empleados", "descripcionAgente", "Personal", "codigo", "", "interno", True)))
        Dim externo = CInt(sgr.GuardarAgente(J14J31.ConFila(New DsAgenteGenerador, "idAgente", 0, "idEmpresa", 1, "nombreAgente", "J24 Clientes", "descripcionAgente", "Publico", "codigo", "", "interno", False)))
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() sgr.GuardarAgente(J14J31.ConFila(New DsAgenteGenerador, "idAgente", 0, "idEmpresa", 1, "nombreAgente", "J24 Clientes", "codigo", "", "interno", False)))

        sgr.GuardarSegmento(J14J31.ConFila(New DsSegmento, "idSegmento", 0, "idAgente", interno, "nombreSegmento", "Nuevos", "descripcionSegmento", "Menos de un anno"))
        sgr.GuardarSegmento(J14J31.ConFila(New DsSegmento, "idSegmento", 0, "idAgente", externo, "nombreSegmento", "Nuevos", "descripcionSegmento", "Primer producto"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarSegmento(J14J31.ConFila(New DsSegmento, "idSegmento", 0, "idAgente", interno, "nombreSegmento", "Nuevos")))
        Assert.Equal(1, sgr.ConsultarSegmentos(interno).TblSegmento.Count)
        ' an agent with segments cannot be deleted
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.EliminarAgente(interno))

        sgr.GuardarVulnerabilidad(J14J31.ConFila(New DsVulnerabilidad, "idVulnerabilidad", 0, "idEmpresa", 1, "descripcionVulnerabilidad", "J24 Sin respaldo", "detalleVulnerabilidad", "No hay copias", "codigo", "J24V"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarVulnerabilidad(J14J31.ConFila(New DsVulnerabilidad, "idVulnerabilidad", 0, "idEmpresa", 1, "descripcionVulnerabilidad", "J24 Otra", "codigo", "J24V")))

        sgr.GuardarActivo(J14J31.ConFila(New DsActivoImpactado, "idActivo", 0, "idEmpresa", 1, "descripcionActivo", "J24 Servidor", "valorActivo", 1500))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarActivo(J14J31.ConFila(New DsActivoImpactado, "idActivo", 0, "idEmpresa", 1, "descripcionActivo", "J24 Servidor", "valorActivo", 10)))
        Assert.Single(sgr.ConsultarActivos(1).TblActivoImpactado.Rows.Cast(Of DataRow)().Where(Function(a) CStr(a("descripcionActivo")) = "J24 Servidor"))
    End Sub

End Class
