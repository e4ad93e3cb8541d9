Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

' J17 Configuration menu and bulk data load (Excel/XML)
<Collection("Sitio")>
Public Class J17_CargaMasiva

    ''' <summary>
    ''' Walks up from the test binaries' folder, one Parent at a time, until it reaches a folder
    ''' that holds "005_ZalsaNex", and returns that folder's src path. If no ancestor has it, Parent
    ''' turns Nothing above the drive root and the next FullName read throws, so the tests must run
    ''' from somewhere beneath the folder that holds 005_ZalsaNex.
    ''' </summary>
    Private Shared Function RaizSitio() As String
        Dim carpeta = New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(carpeta.FullName, "005_ZalsaNex"))
            carpeta = carpeta.Parent
        End While
        Return IO.Path.Combine(carpeta.FullName, "005_ZalsaNex", "src")
    End Function

    ''' <summary>
    ''' Every J17 test starts here. CargarEstrucuturasTablas is given the site's src folder before
    ''' any CargarDatos call. Area 117000 is removed together with its positions, positions first
    ''' and then the area, and is inserted again. Each run therefore begins with an area that has no
    ''' positions and a fixed id that the final count can query.
    ''' </summary>
    Private Shared Sub Preparar()
        Com.Alvozo.Core.CargaMasiva.CargadorMasivo.CargarEstrucuturasTablas(RaizSitio())
        J14J31.Borrar("DELETE FROM Cargo WHERE idArea = 117000", "DELETE FROM AreaOrganizacional WHERE idArea = 117000")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, idEmpresa, nombreArea, tieneOficinas) VALUES (117000, 1, 'J17 Compras', true)")
    End Sub

    ' A workbook of one sheet, written as the parts of an .xlsx and zipped
    Private Shared Function LibroExcel(ByVal hoja As String, ByVal filas As String()()) As String
        ' A fresh folder is made per call, named "j17_" plus a GUID in "N" form (32 hex digits, no
        ' dashes), so repeated calls never share files. The same path plus ".xlsx" names the
        ' workbook that ends up beside it in the temp folder.
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "j17_" & Guid.NewGuid().ToString("N"))
        ' These are the four fixed parts of a minimal package: content types with overrides for
        ' the workbook and sheet1, the root relationship to xl/workbook.xml, the workbook with its
        ' single sheet, and the workbook's relationship to worksheets/sheet1.xml. The hoja
        ' argument is the only variable part. It goes into the sheet's name attribute, which is
        ' the name the tests later pass as the sheet to read.
        Dim partes As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""" & hoja & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"}}
        ' The sheet XML is built in a StringBuilder: one row element per filas entry and one cell
        ' per string. It is closed after the loop and added as the fifth part.
        Dim datos As New Text.StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
        ' Row numbers are 1-based, so filas(0) becomes row r="1". The header is row 1 and the
        ' first data row is row 2, the same numbering that the "Fila n" errors in the second test
        ' use.
        For i As Integer = 0 To filas.Length - 1
            datos.AppendFormat("<row r=""{0}"">", i + 1)
            For j As Integer = 0 To filas(i).Length - 1
                ' Each cell is an inline string (t="inlineStr"), so no shared strings part is
                ' needed. Its reference is the letter ChrW(65 + j) followed by the row number: j =
                ' 0, i = 0 gives "A1" and j = 3, i = 1 gives "D2". Only single letters A to Z are
                ' produced this way, so a row holds at most 26 cells. SecurityElement.Escape keeps
                ' values that contain characters such as & or < valid XML.
                datos.AppendFormat("<c r=""{0}{1}"" t=""inlineStr""><is><t>{2}</t></is></c>", ChrW(65 + j), i + 1, Security.SecurityElement.Escape(filas(i)(j)))
            Next
            datos.Append("</row>")
        Next
        partes.Add("xl/worksheets/sheet1.xml", datos.Append("</sheetData></worksheet>").ToString())
        ' A part's key may hold folder segments, as in "xl/worksheets/sheet1.xml". Its directory
        ' is created before the text is written, so nested parts land in nested folders under
        ' carpeta.
        For Each parte In partes
            Dim ruta = IO.Path.Combine(carpeta, parte.Key)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ruta))
            IO.File.WriteAllText(ruta, parte.Value)
        Next
        Dim archivo = carpeta & ".xlsx"
        ' The zip is built from the folder's contents, so [Content_Types].xml sits at the archive
        ' root as the package format requires. The folder is then deleted and only the .xlsx
        ' remains; the caller must delete it once its bytes are read.
        IO.Compression.ZipFile.CreateFromDirectory(carpeta, archivo)
        IO.Directory.Delete(carpeta, True)
        Return archivo
    End Function

    ' From the positions list to the bulk load: two positions from an XML file and one from a sheet of a
    ' workbook, and the sheet's name that the page asks for when it is missing; the list then finds them.
    <Fact>
    Public Sub LaPaginaCargaCargosDeUnXmlYDeUnaHojaYPideElNombreDeLaHoja()
        Preparar()
        Dim b = New Navegador().Entrar().SinFalla()
        ' The configuration menu must mention "Cargos" before the positions list is opened
        ' directly by its address.
        b.Abrir("/audConfiguracion/MenuConfiguracion.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        Assert.Contains("Cargos", b.Texto())
        b.Abrir("/Configuracion/ListarCargos.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        ' btnCargarDatos leads to the bulk load page for the Cargo table. Its gvCamposTabla grid
        ' lists the columns a file may carry, and every cell of every row is flattened so that
        ' NombreCargo can be found anywhere in it.
        b.Enviar(boton:="btnCargarDatos").SinFalla()
        Assert.Contains("CargarDatos.aspx?Tabla=Cargo", b.Url.ToString())
        Assert.Contains("NombreCargo", b.Filas("gvCamposTabla").SelectMany(Function(f) f))

        ' Choosing the XML type is a postback of its own, aimed at rdoXML, made before the upload;
        ' the upload then repeats the same choice among its fields.
        b.Enviar(V("TipoArchivo", "rdoXML"), objetivo:="rdoXML").SinFalla()
        ' Two Cargo elements sit under one Cargos root. Both name the company and the area J17
        ' Compras that Preparar created, but only the second has DescripcionCargo, so a missing
        ' description must not stop the load.
        Dim xml = Text.Encoding.UTF8.GetBytes("<Cargos><Cargo><NombreEmpresa>Empresa principal</NombreEmpresa><NombreArea>J17 Compras</NombreArea><NombreCargo>J17 Comprador</NombreCargo></Cargo>" &
                                              "<Cargo><NombreEmpresa>Empresa principal</NombreEmpresa><NombreArea>J17 Compras</NombreArea><NombreCargo>J17 Jefe de compras</NombreCargo><DescripcionCargo>Aprueba</DescripcionCargo></Cargo></Cargos>")
        b.Subir(V("TipoArchivo", "rdoXML"), "btnCargar", "fuArchivo", "cargos.xml", xml).SinFalla()
        Assert.Contains("lblExito", b.Html)

        b.Enviar(V("TipoArchivo", "rdoExcel"), objetivo:="rdoExcel").SinFalla()
        ' With no file and an empty txtNombreHoja, the Excel option is refused: no lblExito
        ' appears, and the page's error list holds exactly one entry, "Nombre hoja".
        b.Enviar(V("TipoArchivo", "rdoExcel", "txtNombreHoja", ""), "btnCargar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Equal({"Nombre hoja"}, PaginasJ17J24.Errores(b))
        ' A header row plus one data row on a sheet named Hoja1, the same name typed into
        ' txtNombreHoja. The temp workbook is deleted as soon as its bytes are in the upload.
        Dim libro = LibroExcel("Hoja1", {New String() {"NombreEmpresa", "NombreArea", "NombreCargo", "DescripcionCargo"},
                                        New String() {"Empresa principal", "J17 Compras", "J17 Almacenista", "Recibe"}})
        b.Subir(V("TipoArchivo", "rdoExcel", "txtNombreHoja", "Hoja1"), "btnCargar", "fuArchivo", "cargos.xlsx", IO.File.ReadAllBytes(libro)).SinFalla()
        IO.File.Delete(libro)
        Assert.Contains("lblExito", b.Html)

        b.Abrir("/Configuracion/ListarCargos.aspx?idEmpresa=1&idUsuario=1")
        ' The search "J17 " keeps its trailing space so that only this test's rows match. The
        ' three names come from both files and are sorted, so the grid's own order does not
        ' matter. Column 2 must show the area on every row.
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J17 "), "btnBuscar").SinFalla()
        Assert.Equal({"J17 Almacenista", "J17 Comprador", "J17 Jefe de compras"}, PaginasJ17J24.Columna(b, "gvListaCargo", 1).OrderBy(Function(n) n))
        Assert.All(PaginasJ17J24.Columna(b, "gvListaCargo", 2), Sub(a) Assert.Equal("J17 Compras", a))
    End Sub

    ''' <summary>
    ''' Calls the loader without the page. A sheet with bad rows 3 and 4 makes CargarDatos throw
    ''' ExceptionCargaMasiva, and the valid row 2 is not saved either, as the final count of zero on
    ''' area 117000 shows. A sheet name that is not in the book throws the same exception type.
    ''' </summary>
    <Fact>
    Public Sub UnaFilaConUnAreaQueNoExisteNoDejaCargarNingunaYDiceSuNumero()
        Preparar()
        ' The rows as the loader numbers them: the header is Fila 1, "J17 Cajero" is Fila 2
        ' (valid), the unknown area "J17 No existe" is Fila 3 and the empty NombreCargo is Fila 4.
        ' Each error is matched by its "Fila n" prefix together with the value or column it names.
        Dim libro = LibroExcel("Cargos", {New String() {"NombreEmpresa", "NombreArea", "NombreCargo"},
                                         New String() {"Empresa principal", "J17 Compras", "J17 Cajero"},
                                         New String() {"Empresa principal", "J17 No existe", "J17 Mensajero"},
                                         New String() {"Empresa principal", "J17 Compras", ""}})
        Dim cargador As New Com.Alvozo.Core.CargaMasiva.CargadorMasivo()
        ' The sheet to read is set on the loader's Ctx before CargarDatos. It must equal the name
        ' that LibroExcel wrote, here "Cargos".
        cargador.Ctx.NombreHojaExcel = "Cargos"
        Dim ex = Assert.Throws(Of Com.Alvozo.Core.CargaMasiva.Excepcion.ExceptionCargaMasiva)(Sub() cargador.CargarDatos(libro, Com.Alvozo.Core.CargaMasiva.TipoArchivo.Excel, "Cargo"))
        ' Only the Descripcion of each listed error is kept. Assert.Contains finds each expected
        ' error anywhere in the list, so the list's order is not relied on.
        Dim errores = ex.getListaErrores().Select(Function(e) e.Descripcion).ToList()
        Assert.Contains(errores, Function(e) e.StartsWith("Fila 3") AndAlso e.Contains("J17 No existe"))
        Assert.Contains(errores, Function(e) e.StartsWith("Fila 4") AndAlso e.Contains("NombreCargo"))
        ' a sheet that is not in the book
        cargador.Ctx.NombreHojaExcel = "Otra"
        ' The same loader instance is reused, now pointed at a sheet that the workbook does not
        ' contain.
        Assert.Throws(Of Com.Alvozo.Core.CargaMasiva.Excepcion.ExceptionCargaMasiva)(Sub() cargador.CargarDatos(libro, Com.Alvozo.Core.CargaMasiva.TipoArchivo.Excel, "Cargo"))
        IO.File.Delete(libro)
        ' Zero positions under area 117000: neither call wrote the valid Fila 2.
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM Cargo WHERE idArea = 117000")))
    End Sub

End Class

' J18 Config: organisation catalogs - process types, macroprocesses, processes, zones, areas, offices
<Collection("Sitio")>
Public Class J18_CatalogosOrganizacion

    ''' <summary>
    ''' Deletes run from the rows that point at others to the rows they point at: offices of J18
    ''' areas, areas, zones, study 118000, processes, macroprocesses, then process types. Each row
    ''' is matched by its "J18 " prefix or a fixed id, so rows belonging to other tests stay.
    ''' </summary>
    Private Shared Sub Limpiar()
        J14J31.Borrar("DELETE FROM Oficina WHERE idArea IN (SELECT idArea FROM AreaOrganizacional WHERE nombreArea LIKE 'J18 %')",
               "DELETE FROM AreaOrganizacional WHERE nombreArea LIKE 'J18 %'",
               "DELETE FROM ZonaGeografica WHERE nombreZona LIKE 'J18 %'",
               "DELETE FROM Estudio WHERE idEstudio = 118000",
               "DELETE FROM ProcesoEmpresa WHERE descripcionProceso LIKE 'J18 %'",
               "DELETE FROM Macroproceso WHERE descripcionMacroproceso LIKE 'J18 %'",
               "DELETE FROM TipoMacroproceso WHERE NOMBRETIPO LIKE 'J18 %'")
    End Sub

    ' From the areas list: an internal area with offices and an external one without (it keeps a fictitious
    ' office in its zone), a repeated name refused; the list tells them apart and opens the offices of the
    ' first, where one office is added.
    <Fact>
    Public Sub LasAreasSeGuardanDesdeLaListaYLaQueTieneOficinasLasAbre()
        Limpiar()
        ' The zone is inserted with the fixed id 118001 so that the dropdown value and the final
        ' office query can name it.
        Bd.Ejecutar("INSERT INTO ZonaGeografica (idZona, idEmpresa, nombreZona, codigo) VALUES (118001, 1, 'J18 Zona norte', 'J18N')")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarAreasOrganizacionales.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarAreaorganizacional").SinFalla()
        Assert.Contains("EditarArea.aspx", b.Url.ToString())
        ' The rblTieneOficinas postback comes first, on its own. The save that follows carries the
        ' area type, name, description and zone.
        b.Enviar(V("rblTieneOficinas", "True"), objetivo:="rblTieneOficinas").SinFalla()
        b.Enviar(V("rblTipoArea", "True", "txtNombreArea", "J18 Tesoreria", "txtDescripcionArea", "Caja y bancos", "drpZona", "118001"), "btnAgregarArea").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' btnAdicionarOtraArea brings back a blank form after each success. The second area is
        ' external and has no offices, and the zone dropdown must still offer 118001 after its
        ' postback.
        b.Enviar(boton:="btnAdicionarOtraArea").SinFalla()
        b.Enviar(V("rblTieneOficinas", "False"), objetivo:="rblTieneOficinas").SinFalla()
        Assert.Contains("118001", b.Opciones("drpZona").Select(Function(o) o.Item1))
        b.Enviar(V("rblTipoArea", "False", "txtNombreArea", "J18 Auditoria externa", "txtDescripcionArea", "Revisoria", "rblTieneOficinas", "False", "drpZona", "118001"), "btnAgregarArea").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(boton:="btnAdicionarOtraArea").SinFalla()
        ' A third save reuses the name "J18 Tesoreria" with a different description. It is refused
        ' with a single error that quotes the name.
        b.Enviar(V("rblTipoArea", "True", "txtNombreArea", "J18 Tesoreria", "txtDescripcionArea", "Otra", "rblTieneOficinas", "False", "drpZona", "118001"), "btnAgregarArea").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Contains("J18 Tesoreria", PaginasJ17J24.Errores(b).Single())
        ' The external area without offices has an office the user did not create
        ' (creadaPorUsuario false), and that office is placed in zone 118001.
        Assert.Equal(118001, CInt(Bd.Valor("SELECT o.idZona FROM Oficina o INNER JOIN AreaOrganizacional a ON a.idArea = o.idArea WHERE a.nombreArea = 'J18 Auditoria externa' AND o.creadaPorUsuario = false")))

        b.Abrir("/Configuracion/ListarAreasOrganizacionales.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J18 "), "btnBuscar").SinFalla()
        ' The header row is skipped. Each data row is keyed by its column 2 (the name), with
        ' columns 3 and 4 joined by "/", for example "Interna/Ver oficinas". ToDictionary throws
        ' on a repeated key, so the search must return each J18 area once.
        Dim filas = b.Filas("gvListaAreaOrganizacional").Skip(1).ToDictionary(Function(f) f(2), Function(f) f(3) & "/" & f(4))
        Assert.Equal("Interna/Ver oficinas", filas("J18 Tesoreria"))
        ' "Externa/" means the link column is empty for the external area that has no offices.
        Assert.Equal("Externa/", filas("J18 Auditoria externa"))
        ' Only the Tesoreria row shows lnkVerOficinas among the J18 rows, so clicking the link by
        ' name alone opens its offices.
        b.Pulsar("lnkVerOficinas").SinFalla()
        Assert.Contains("ListarOficinas.aspx", b.Url.ToString())
        b.Enviar(boton:="btnAgregarOficina").SinFalla()
        b.Enviar(V("txtNombreOficina", "J18 Sucursal centro", "txtDescripcionOficina", "Atiende el centro", "drpZona", "118001"), "btnAgregarOficina").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Abrir("/Configuracion/ListarAreasOrganizacionales.aspx?idEmpresa=1&idUsuario=1")
        ' The search narrows to "J18 Tes", so the Ver oficinas link that is clicked belongs to
        ' Tesoreria alone.
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J18 Tes"), "btnBuscar").SinFalla()
        b.Pulsar("lnkVerOficinas").SinFalla()
        ' Row 1 is the first data row after the header. Its first cell is skipped, and the next
        ' three must be the office name, its description and its zone's name.
        Assert.Equal({"J18 Sucursal centro", "Atiende el centro", "J18 Zona norte"}, b.Filas("gvListaOficina")(1).Skip(1).Take(3))
        ' its search by name shows the office's zone as the list does
        Assert.Equal({"J18 Sucursal centro", "Atiende el centro", "J18 Zona norte"}, b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J18 Suc"), "btnBuscar").Filas("gvListaOficina")(1).Skip(1).Take(3))
        ' the list's Eliminar from the configuration menu: the list reopens without the deleted area
        b.Abrir("/Configuracion/ListarAreasOrganizacionales.aspx?idEmpresa=1&idUsuario=1").Enviar(V("rblCriterio", "nombre", "txtCriterio", "J18 "), "btnBuscar")
        ' Columna counts data rows only. The index of "J18 Auditoria externa" in that numbering
        ' chooses which lnkEliminar is clicked.
        b.Pulsar("lnkEliminar", "", PaginasJ17J24.Columna(b, "gvListaAreaOrganizacional", 2).IndexOf("J18 Auditoria externa")).SinFalla()
        Assert.DoesNotContain("J18 Auditoria externa", b.Html)
        ' A new search returns Tesoreria alone, so exactly one J18 area was removed.
        Assert.Equal({"J18 Tesoreria"}, PaginasJ17J24.Columna(b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J18 "), "btnBuscar"), "gvListaAreaOrganizacional", 2))
    End Sub

    ' EditarZona: a name longer than its maximum is refused with the page's notice and not saved.
    <Fact>
    Public Sub UnaZonaConNombreMasLargoQueElMaximoNoSeGuarda()
        Limpiar()
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/EditarZona.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
        ' The name is "J18 " plus 100 x's, 104 characters in all. Limpiar removed every J18 zone,
        ' so any row saved by this submit would show in the count.
        b.Enviar(V("txtNombreZona", "J18 " & New String("x"c, 100), "txtCodigo", "J18L"), "btnAgregarZona").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM ZonaGeografica WHERE nombreZona LIKE 'J18 %'")))
    End Sub

    ''' <summary>
    ''' Works through the business service alone, with rows built by J14J31.ConFila. Each catalog
    ''' refuses a second row with the same code or name, and a zone with offices or a process with a
    ''' study cannot be deleted. Once the process is free, its list page deletes it.
    ''' </summary>
    <Fact>
    Public Sub LasZonasOficinasTiposMacroprocesosYProcesosNoRepitenNombreNiSeEliminanEnUso()
        Limpiar()
        Dim servicio = J14J31.Empresa()
        servicio.GuardarZona(J14J31.ConFila(New DsZonaGeografica, "idZona", 0, "idEmpresa", 1, "nombreZona", "J18 Zona norte", "codigo", "J18Z"))
        ' The id is not taken from GuardarZona; the new zone is found again by name among company
        ' 1's zones.
        Dim idZona = CInt(servicio.ConsultarZonas(1).TblZonaGeografica.Rows.Cast(Of DataRow)().First(Function(z) CStr(z("nombreZona")) = "J18 Zona norte")("idZona"))
        ' The second zone has a different name but the same code "J18Z", and it is refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarZona(J14J31.ConFila(New DsZonaGeografica, "idZona", 0, "idEmpresa", 1, "nombreZona", "J18 Zona sur", "codigo", "J18Z")))

        ' The id that GuardarAreaOrganizacional returns is what ties the office to this area.
        Dim idArea = servicio.GuardarAreaOrganizacional(J14J31.ConFila(New DsAreaOrganizacional, "idArea", 0, "idEmpresa", 1, "nombreArea", "J18 Tesoreria",
                                                                "descripcionArea", "Caja", "codigo", "", "interna", True, "tieneOficinas", True, "idUsuario", 1))
        servicio.GuardarOficina(J14J31.ConFila(New DsOficina, "idOficina", 0, "idArea", idArea, "idZona", idZona, "nombreOficina", "J18 Sucursal centro", "creadaPorUsuario", True))
        ' The same office name in the same area is refused the second time.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarOficina(J14J31.ConFila(New DsOficina, "idOficina", 0, "idArea", idArea, "idZona", idZona, "nombreOficina", "J18 Sucursal centro", "creadaPorUsuario", True)))
        ' the zone has offices now: it cannot be deleted
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarZonaGeografica(idZona))

        ' process type, macroprocess of that type and a process in both
        servicio.GuardarTipoMacroproceso(J14J31.ConFila(New DsTipoMacroproceso, "IDTIPOMACRO", 0, "NOMBRETIPO", "J18 Apoyo", "idEmpresa", 1))
        ' The same type name is refused again. The type's id is then read back by name with
        ' Single, so a duplicate row would also fail at that point.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarTipoMacroproceso(J14J31.ConFila(New DsTipoMacroproceso, "IDTIPOMACRO", 0, "NOMBRETIPO", "J18 Apoyo", "idEmpresa", 1)))
        Dim idTipo = CInt(servicio.ObtenerTipoMacroproceso(1).Rows.Cast(Of DataRow)().Single(Function(t) CStr(t("NOMBRETIPO")) = "J18 Apoyo")("IDTIPOMACRO"))
        ' A macroprocess of that type is saved; the same description a second time is refused.
        servicio.GuardarMacroproceso(J14J31.ConFila(New DsMacroproceso, "IDMACROPROCESO", 0, "IDEMPRESA", 1, "IDTIPOMACRO", idTipo, "DESCRIPCIONMACROPROCESO", "J18 Gestion financiera"))
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarMacroproceso(J14J31.ConFila(New DsMacroproceso, "IDMACROPROCESO", 0, "IDEMPRESA", 1, "IDTIPOMACRO", idTipo, "DESCRIPCIONMACROPROCESO", "J18 Gestion financiera")))
        ' Each row from ConsultarMacroprocesos carries its type's name, checked here through
        ' NOMBRETIPO.
        Dim macro = servicio.ConsultarMacroprocesos(1).TblMacroproceso.Rows.Cast(Of DataRow)().Single(Function(m) CStr(m("DESCRIPCIONMACROPROCESO")) = "J18 Gestion financiera")
        Assert.Equal("J18 Apoyo", CStr(macro("NOMBRETIPO")))
        ' The process row takes the macroprocess id straight from the consulted row, along with
        ' the type id.
        Dim proceso = J14J31.ConFila(New DsProcesoEmpresa, "idProcesoEmpresa", 0, "idEmpresa", 1, "idMacroproceso", macro("IDMACROPROCESO"), "idTipoMacroproceso", idTipo, "descripcionProceso", "J18 Pagos", "detalleProceso", "")
        Dim idProceso = CInt(servicio.GuardarProceso(proceso))
        ' Assert.Throws takes a Function here because GuardarProceso returns a value. The repeated
        ' description is refused even though this row has no macroprocess id.
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() servicio.GuardarProceso(J14J31.ConFila(New DsProcesoEmpresa, "idProcesoEmpresa", 0, "idEmpresa", 1, "idTipoMacroproceso", idTipo, "descripcionProceso", "J18 Pagos")))
        ' a study of the process keeps it from being deleted
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio, idProcesoEmpresa) VALUES (118000, 1, 'J18 Estudio', @p0)", idProceso)
        ' With study 118000 pointing at the process, the delete throws and the process can still
        ' be read by its id.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarProcesoDeEmpresa(idProceso))
        Assert.Equal("J18 Pagos", servicio.ConsultarProcesoPorIdProcesoEmpresa(idProceso).TblProcesoEmpresa(0).descripcionProceso)
        ' once no study uses it, its list deletes it
        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio = 118000")
        Dim b = New Navegador().Entrar()
        b.Abrir("/Configuracion/ListarProcesos.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
        ' Searching by description leaves one row, so lnkEliminar is clicked without an index. The
        ' count of zero by id confirms the delete.
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J18 Pagos"), "btnBuscar").SinFalla()
        b.Pulsar("lnkEliminar").SinFalla()
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM ProcesoEmpresa WHERE idProcesoEmpresa = @p0", idProceso)))
    End Sub

    ' ListarMacroprocesos: a macroprocess whose process a study audits is not deleted, and the list says why.
    <Fact>
    Public Sub UnMacroprocesoConUnProcesoEnEstudioNoSeEliminaYLaListaDiceElMotivo()
        Limpiar()
        ' A macroprocess, a process under it and a study of that process are inserted with fixed
        ' ids, bypassing the service.
        Bd.Ejecutar("INSERT INTO Macroproceso (IDMACROPROCESO, IDEMPRESA, DESCRIPCIONMACROPROCESO) VALUES (118601, 1, 'J18 Gestion de riesgo')")
        Bd.Ejecutar("INSERT INTO ProcesoEmpresa (idProcesoEmpresa, idEmpresa, idMacroproceso, descripcionProceso) VALUES (118602, 1, 118601, 'J18 Creditos')")
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio, idProcesoEmpresa) VALUES (118000, 1, 'J18 Estudio', 118602)")
        Dim b = New Navegador().Entrar().Abrir("/ListarMacroprocesos.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
        ' The lnkEliminar clicked is chosen by the index of the description in column 0.
        b.Pulsar("lnkEliminar", "", PaginasJ17J24.Columna(b, "gvListaMacroproceso", 0).IndexOf("J18 Gestion de riesgo")).SinFalla()
        ' The refusal shows as lblNoMacroproceso rather than in the business error list, and the
        ' row stays.
        Assert.Contains("lblNoMacroproceso", b.Html)
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM Macroproceso WHERE IDMACROPROCESO = 118601")))
        ' Running Limpiar again at the end removes the study and the chain it holds.
        Limpiar()
    End Sub

End Class

' J19 Config: positions (cargos), staff (funcionarios) and their e-mails
<Collection("Sitio")>
Public Class J19_CargosYFuncionarios

    ' Two positions of an area (a repeated name refused), then an official of one of them: his area lists
    ' its positions, he is saved with his e-mail, a second one is added, the first is refused again.
    <Fact>
    Public Sub LosCargosYElFuncionarioConSusCorreosSeGuardanDesdeSusPaginas()
        ' Cleanup runs in this order: e-mails, officials, positions, then area 119000. Each row is
        ' matched by the J19 prefix or by its id.
        J14J31.Borrar("DELETE FROM Correo WHERE idFuncionario IN (SELECT idFuncionario FROM Funcionario WHERE nombreFuncionario LIKE 'J19 %')",
               "DELETE FROM Funcionario WHERE nombreFuncionario LIKE 'J19 %'",
               "DELETE FROM Cargo WHERE nombreCargo LIKE 'J19 %'",
               "DELETE FROM AreaOrganizacional WHERE idArea = 119000")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, idEmpresa, nombreArea, tieneOficinas) VALUES (119000, 1, 'J19 Contabilidad', true)")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarCargos.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarCargo").SinFalla()
        ' The third name repeats the first. After each success, btnAdicionarOtroCargo opens a
        ' blank form. After the refusal the error stays on the page for the assert below, which
        ' expects one error naming "J19 Contador".
        For Each cargo In {"J19 Contador", "J19 Auxiliar", "J19 Contador"}
            b.Enviar(V("drpArea", "119000", "txtNombreCargo", cargo, "txtDescripcionCargo", "Libros", "txtCodigo", ""), "btnAgregarCargo").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtroCargo").SinFalla()
        Next
        Assert.Contains("J19 Contador", PaginasJ17J24.Errores(b).Single())
        b.Abrir("/Configuracion/ListarCargos.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J19 "), "btnBuscar").SinFalla()
        Assert.Equal({"J19 Auxiliar", "J19 Contador"}, PaginasJ17J24.Columna(b, "gvListaCargo", 1).OrderBy(Function(n) n))

        Dim lista = "/Configuracion/ListarFuncionario.aspx?idEmpresa=1&idUsuario=1"
        b.Abrir(lista).SinFalla()
        b.Enviar(boton:="btnAgregarFuncionario").SinFalla()
        ' Choosing area 119000 in drpDepenedencia is a postback that fills drpCargo with that
        ' area's positions. The value of "J19 Contador" is then read from the option text, so no
        ' id is written into the test.
        b.Enviar(V("drpDepenedencia", "119000"), objetivo:="drpDepenedencia").SinFalla()
        Dim contador = b.Opciones("drpCargo").Single(Function(o) o.Item2 = "J19 Contador").Item1
        b.Enviar(V("txtFuncionario", "J19 Ana Ruiz", "drpCargo", contador, "txtCodigo", "J19F", "txtCorreo", "ana@j19.test"), "btnAceptar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' btnCorreo adds an e-mail to the saved official. btnCancelar returns to the page where
        ' gvListaCorreos lists both addresses.
        b.Enviar(boton:="btnCorreo").SinFalla()
        b.Enviar(V("txtCorreo", "ana.ruiz@j19.test"), "btnAceptar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(boton:="btnCancelar").SinFalla()
        Assert.Equal({"ana.ruiz@j19.test", "ana@j19.test"}, PaginasJ17J24.Columna(b, "gvListaCorreos", 0).OrderBy(Function(c) c))
        b.Enviar(boton:="btnCorreo").SinFalla()
        ' Adding the first address again is refused with one error that quotes it. The database
        ' still holds two e-mails for the official, who keeps the Contador position.
        b.Enviar(V("txtCorreo", "ana@j19.test"), "btnAceptar").SinFalla()
        Assert.Contains("ana@j19.test", PaginasJ17J24.Errores(b).Single())
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM Correo c INNER JOIN Funcionario f ON f.idFuncionario = c.idFuncionario WHERE f.nombreFuncionario = 'J19 Ana Ruiz' AND f.idCargo = @p0", CInt(contador))))

        ' the list's Eliminar: the official with e-mails stays (the service's refusal is shown), one without goes
        Bd.Ejecutar("INSERT INTO Funcionario (idCargo, nombreFuncionario, codigo, idEmpresa) VALUES (@p0, 'J19 Luis Mora', 'J19L', 1)", CInt(contador))
        ' eliminar reopens the list, searches "J19 " by official name and clicks the lnkEliminar
        ' of the row whose column 2 equals the given name. Columna runs after Abrir and Enviar, so
        ' the index comes from the fresh grid.
        Dim eliminar = Sub(nombre As String) b.Abrir(lista).Enviar(V("rblCriterio", "nombreFuncionario", "txtCriterio", "J19 "), "btnBuscar") _
                           .Pulsar("lnkEliminar", "", PaginasJ17J24.Columna(b, "gvListaFuncionario", 2).IndexOf(nombre)).SinFalla()
        eliminar("J19 Ana Ruiz")
        ' Ana has e-mails, so one error is shown. Luis was inserted directly with no e-mails and
        ' is deleted with no error.
        Assert.Single(PaginasJ17J24.Errores(b))
        eliminar("J19 Luis Mora")
        Assert.Empty(PaginasJ17J24.Errores(b))
        ' string_agg joins every remaining J19 name. A result of "J19 Ana Ruiz" alone shows that
        ' Luis went and Ana stayed.
        Assert.Equal("J19 Ana Ruiz", CStr(Bd.Valor("SELECT string_agg(nombreFuncionario, ',') FROM Funcionario WHERE nombreFuncionario LIKE 'J19 %'")))
        ' edited with only the name changed, the official keeps his code
        b.Abrir(lista).Enviar(V("rblCriterio", "nombreFuncionario", "txtCriterio", "J19 "), "btnBuscar").Pulsar("lnkEditar").SinFalla()
        ' Only txtFuncionario is sent, and the stored code J19F must survive the edit.
        b.Enviar(V("txtFuncionario", "J19 Ana Ruiz Paz"), "btnAceptar").SinFalla()
        Assert.Equal("J19F", CStr(Bd.Valor("SELECT codigo FROM Funcionario WHERE nombreFuncionario = 'J19 Ana Ruiz Paz'")))
    End Sub

    ' A position without a description, as the bulk load leaves one whose file has none, opens for editing
    ' and is saved with the description then typed.
    <Fact>
    Public Sub UnCargoSinDescripcionSeAbreYSeGuardaConLaQueSeEscribe()
        J14J31.Borrar("DELETE FROM Cargo WHERE idCargo = 119901", "DELETE FROM AreaOrganizacional WHERE idArea = 119901")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, idEmpresa, nombreArea, tieneOficinas) VALUES (119901, 1, 'J19 Tesoreria', false)")
        ' The position is inserted directly with no descripcionCargo.
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (119901, 'J19 Cajero', 119901, 1)")
        Dim b = New Navegador().Entrar().Abrir("/Configuracion/EditarCargo.aspx?IdCargo=119901&IdEmpresa=1&idUsuario=1").SinFalla()
        ' Field names carry a container prefix ending in "$", so the name field is found by its
        ' suffix and must show the stored name.
        Assert.Equal("J19 Cajero", b.Campos().First(Function(c) c.Key.EndsWith("$txtNombreCargo")).Value)
        ' Only the description is sent with the save.
        b.Enviar(V("txtDescripcionCargo", "Recibe pagos"), "btnAgregarCargo").SinFalla()
        Assert.Contains("lblExito", b.Html)
        Assert.Equal("Recibe pagos", CStr(Bd.Valor("SELECT descripcionCargo FROM Cargo WHERE idCargo = 119901")))
    End Sub

    ' ListarFuncionario: a search by code finds the company's own official, not another company's.
    <Fact>
    Public Sub ElCodigoDeUnFuncionarioDeOtraEmpresaNoSeEncuentra()
        ' Company 119500 is created together with an official 119502. The text searched under
        ' codigo is each official's idFuncionario: company 1's own official is found and the other
        ' company's is not.
        J14J31.Borrar("DELETE FROM Funcionario WHERE idFuncionario IN (119501, 119502)", "DELETE FROM Empresa WHERE idEmpresa = 119500")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (119500, 'J19 Otra empresa', false)")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, codigo, idEmpresa) VALUES (119501, 'J19 Propio', 'J19P', 1), (119502, 'J19 Ajeno', 'J19X', 119500)")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarFuncionario.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(V("rblCriterio", "codigo", "txtCriterio", "119501"), "btnBuscar").SinFalla()
        Assert.Contains("J19 Propio", b.Html)
        b.Enviar(V("rblCriterio", "codigo", "txtCriterio", "119502"), "btnBuscar").SinFalla()
        Assert.DoesNotContain("J19 Ajeno", b.Html)
    End Sub

End Class

' J20 Config: computer applications catalog
<Collection("Sitio")>
Public Class J20_AplicacionesComputador

    ' Two applications (a name entered again keeps the one saved), one edited from the list, which then
    ' shows it among the others; a code that is not a number is refused by the search.
    <Fact>
    Public Sub LasAplicacionesSeGuardanEditanYBuscanEnSuPagina()
        Bd.Ejecutar("DELETE FROM AplicacionComputador WHERE nombreAplicativo LIKE 'J20 %'")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/ListarAplicacionComputador.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        ' btnAgregarPunto opens the form. After each btnAceptar, btnAgregar opens a new form,
        ' whether the save worked or not.
        b.Enviar(boton:="btnAgregarPunto").SinFalla()
        ' The third entry repeats "J20 Nomina" with the processing type "A". The list must still
        ' show Nomina with the type from its first save.
        For Each app In {({"J20 Nomina", "L"}), ({"J20 Cartera", "T"}), ({"J20 Nomina", "A"})}
            b.Enviar(V("txtNombreAplicativo", app(0), "txtObjetivoAplicacion", "Objetivo", "txtDatosAplicativo", "Datos", "drpTipoProcesamiento", app(1)), "btnAceptar").SinFalla()
            b.Enviar(boton:="btnAgregar").SinFalla()
        Next
        b.Abrir("/ListarAplicacionComputador.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J20 "), "btnBuscar").SinFalla()
        Dim filas = b.Filas("gvListaAplicacionComputador").Skip(1).ToList()
        ' Columns 1 and 3 are joined and sorted, and the type appears as the text that the grid
        ' renders.
        Assert.Equal({"J20 Cartera/Lote", "J20 Nomina/Linea"}, filas.Select(Function(f) f(1) & "/" & f(3)).OrderBy(Function(n) n))

        ' FindIndex runs over the data rows (header already skipped), and that index selects the
        ' Cartera row's lnkEditar.
        b.Pulsar("lnkEditar", "", filas.FindIndex(Function(f) f(1) = "J20 Cartera")).SinFalla()
        Assert.Equal("J20 Cartera", b.Campos().Single(Function(c) c.Key.EndsWith("$txtNombreAplicativo")).Value)
        b.Enviar(V("txtDatosAplicativo", "Clientes y deudores"), "btnAceptar").SinFalla()
        ' After btnDeshacer the page shows the list again. Only J20 rows are compared, and column
        ' 4 of the Cartera row must hold the new data text.
        b.Enviar(boton:="btnDeshacer").SinFalla()
        Dim lista = b.Filas("gvListaAplicacionComputador").Skip(1).ToList()
        Assert.Equal({"J20 Cartera", "J20 Nomina"}, lista.Select(Function(f) f(1)).Where(Function(n) n.StartsWith("J20 ")).OrderBy(Function(n) n))
        Assert.Equal("Clientes y deudores", lista.Single(Function(f) f(1) = "J20 Cartera")(4))

        ' A code that is not a number shows lblCodigoNoValido, and the grid is not rendered at
        ' all.
        b.Enviar(V("rblCriterio", "codigo", "txtCriterio", "abc"), "btnBuscar").SinFalla()
        Assert.Contains("lblCodigoNoValido", b.Html)
        Assert.DoesNotContain("gvListaAplicacionComputador", b.Html)
    End Sub

End Class

' J21 Config: scenarios and control objectives (+ scenario-objective relation)
<Collection("Sitio")>
Public Class J21_EscenariosYObjetivosControl

    ' Two application scenarios (a repeated code refused) and two control objectives, both related to the
    ' first scenario (a relation made twice refused); related, neither the scenario nor the objective goes.
    <Fact>
    Public Sub EscenariosYObjetivosSeGuardanYRelacionanDesdeSusPaginas()
        ' Cleanup runs in this order: relations, scenarios, objectives, then audit type 121000.
        J14J31.Borrar("DELETE FROM EscenarioObjetivo WHERE idEscenario IN (SELECT idEscenario FROM Escenario WHERE descripcionEscenario LIKE 'J21 %')",
               "DELETE FROM Escenario WHERE descripcionEscenario LIKE 'J21 %'",
               "DELETE FROM ObjetivoControl WHERE descripcionObjetivo LIKE 'J21 %'",
               "DELETE FROM TipoAuditoria WHERE idTipoAuditoria = 121000")
        ' the list offers the scenario types of the audit types and converts every one (rows other tests insert lack it)
        Bd.Ejecutar("UPDATE TipoAuditoria SET idTipoEscenario = 4 WHERE idTipoEscenario IS NULL")
        ' An audit type with scenario type 1 is inserted, so that type is among the types of audit
        ' types that the list offers.
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, idTipoEscenario) VALUES (121000, 'J21 Auditoría de aplicaciones', 1)")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarEscenarios.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        ' A postback selects type 1 before adding, and the add page's address must carry
        ' IdTipoEscenario=1.
        b.Enviar(V("drpTipoEscenario", "1"), objetivo:="drpTipoEscenario").SinFalla()
        b.Enviar(boton:="btnAgregarEscenario").SinFalla()
        Assert.Contains("IdTipoEscenario=1", b.Url.ToString())
        ' The third scenario reuses the code J21E1, which yields one error quoting the code.
        For Each escenario In {({"J21 Cajeros", "J21E1"}), ({"J21 Banca en linea", "J21E2"}), ({"J21 Otro", "J21E1"})}
            b.Enviar(V("txtDescripcionEscenario", escenario(0), "txtDetalleEscenario", "Canal", "txtCodigo", escenario(1)), "btnAgregarEscenario").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtroEscenario").SinFalla()
        Next
        Assert.Contains("J21E1", PaginasJ17J24.Errores(b).Single())
        b.Abrir("/Configuracion/ListarEscenarios.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("drpTipoEscenario", "1"), objetivo:="drpTipoEscenario").SinFalla()
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J21 "), "btnBuscar").SinFalla()
        ' A dictionary from description (column 2) to column 0. That value fills idEscenario in
        ' the relations page's address.
        Dim escenarios = b.Filas("gvListaEscenario").Skip(1).ToDictionary(Function(f) f(2), Function(f) f(0))
        Assert.Equal({"J21 Banca en linea", "J21 Cajeros"}, escenarios.Keys.OrderBy(Function(n) n))

        b.Abrir("/Configuracion/ListarObjetivoControl.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarObjControl").SinFalla()
        For Each objetivo In {"J21 Integridad", "J21 Disponibilidad"}
            b.Enviar(V("txtObjetivo", objetivo, "txtDetalleObjetivo", "De los datos", "txtCodigo", ""), "btnAceptar").SinFalla()
            Assert.Contains("lblExito", b.Html)
            b.Enviar(boton:="btnAdicionarOtroObjetivo").SinFalla()
        Next

        ' the relations of a scenario, as the list's "ver relación" opens them
        Dim relaciones = "/Configuracion/ListarRelacionesEscenarioObjetivoControl.aspx?idEscenario=" & escenarios("J21 Cajeros") & "&IdEmpresa=1&idUsuario=1"
        b.Abrir(relaciones).SinFalla()
        ' btnEstablecerRelacion opens the objective picker. Each pass searches "J21 " again and
        ' then picks the row by the objective's index in column 0.
        b.Enviar(boton:="btnEstablecerRelacion").SinFalla()
        For Each objetivo In {"J21 Integridad", "J21 Disponibilidad", "J21 Integridad"}
            b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J21 "), "btnBuscar").SinFalla()
            b.Pulsar("lnkEstablecerRelacion", "", PaginasJ17J24.Columna(b, "gvListaObjetivo", 0).IndexOf(objetivo)).SinFalla()
        Next
        ' The third pass relates Integridad a second time and yields one error; the reopened
        ' relations page lists each objective once.
        Assert.Single(PaginasJ17J24.Errores(b))
        b.Abrir(relaciones).SinFalla()
        Assert.Equal({"J21 Disponibilidad", "J21 Integridad"}, PaginasJ17J24.Columna(b, "gvListaRelEscenarioObjetivo", 1).OrderBy(Function(n) n))

        b.Abrir("/Configuracion/ListarObjetivoControl.aspx?idEmpresa=1&idUsuario=1")
        ' Integridad is related to a scenario, so its delete is refused with one error and the row
        ' stays.
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J21 Integridad"), "btnBuscar").SinFalla()
        b.Pulsar("lnkEliminar").SinFalla()
        Assert.Single(PaginasJ17J24.Errores(b))
        Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM ObjetivoControl WHERE descripcionObjetivo = 'J21 Integridad'")))
    End Sub

    ' ListarObjetivoControl: a search by the code of another company's objective finds nothing to edit or delete.
    <Fact>
    Public Sub ElCodigoDeUnObjetivoDeOtraEmpresaNoSeEncuentra()
        J14J31.Borrar("DELETE FROM ObjetivoControl WHERE idObjetivo = 121501", "DELETE FROM Empresa WHERE idEmpresa = 121500")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (121500, 'J21 Otra empresa', false)")
        Bd.Ejecutar("INSERT INTO ObjetivoControl (idObjetivo, descripcionObjetivo, idEmpresa) VALUES (121501, 'J21 Ajeno', 121500)")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarObjetivoControl.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        ' The text searched under codigo is the other company's idObjetivo, and its description
        ' must not appear on the page.
        b.Enviar(V("rblCriterio", "codigo", "txtCriterio", "121501"), "btnBuscar").SinFalla()
        Assert.DoesNotContain("J21 Ajeno", b.Html)
    End Sub

End Class

' J22 Config: risk categories, risk models, category-threat relation
<Collection("Sitio")>
Public Class J22_CategoriasYModelosRiesgo

    ' From the category page to its risk models: two models (a repeated name refused), two categories of
    ' the first, two threats related to a category (a relation made twice refused); the model in use stays.
    <Fact>
    Public Sub ModelosCategoriasYSusAmenazasSeGuardanDesdeSusPaginas()
        ' Cleanup runs in this order: relations of threats 122001 and 122002, those threats, J22
        ' categories, then J22 models.
        J14J31.Borrar("DELETE FROM RiesgoAmenaza WHERE idAmenaza IN (122001, 122002)",
               "DELETE FROM Amenaza WHERE idAmenaza IN (122001, 122002)",
               "DELETE FROM CategoriaRiesgo WHERE descripcionCategoria LIKE 'J22 %'",
               "DELETE FROM ModRiesgo WHERE nombreModalidad LIKE 'J22 %'")
        ' The threats are inserted with fixed ids so that cleanup can find their relations.
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, idEmpresa, descripcionAmenaza, detalleAmenaza) VALUES (122001, 1, 'J22 Suplantacion', 'Identidad'), (122002, 1, 'J22 Robo de equipos', 'Hurto')")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarCategorias.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarCategoria").SinFalla()
        ' From the add-category page, btnListarModRiesgo leads to the model list.
        b.Enviar(boton:="btnListarModRiesgo").SinFalla()
        Assert.Contains("ListarModelosRiesgo.aspx", b.Url.ToString())
        b.Enviar(boton:="btnAgregarModeloRiesgo").SinFalla()
        ' The third model repeats "J22 Operativo" and must be refused with one error that names
        ' it.
        For Each modelo In {"J22 Operativo", "J22 Mercado", "J22 Operativo"}
            b.Enviar(V("txtNombreModelo", modelo, "txtDescripcionModelo", "Riesgo", "txtCodigo", ""), "btnAgregarModelo").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtroModelo").SinFalla()
        Next
        Assert.Contains("J22 Operativo", PaginasJ17J24.Errores(b).Single())

        b.Abrir("/Configuracion/ListarCategorias.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(boton:="btnAgregarCategoria").SinFalla()
        ' The model's value is read from its option text, and Mercado must be offered as well.
        Dim operativo = b.Opciones("drpModRiesgo").Single(Function(o) o.Item2 = "J22 Operativo").Item1
        Assert.Contains(b.Opciones("drpModRiesgo"), Function(o) o.Item2 = "J22 Mercado")
        For Each categoria In {"J22 Fraude interno", "J22 Fallas tecnologicas"}
            ' Both categories use the Operativo model. Each success is followed by a blank form.
            b.Enviar(V("txtDescripcionCategoria", categoria, "txtDetalleCategoria", "Perdidas", "drpModRiesgo", operativo, "txtCodigo", ""), "btnAgregarCategoria").SinFalla()
            Assert.Contains("lblExito", b.Html)
            b.Enviar(boton:="btnAdicionarOtraCategoria").SinFalla()
        Next
        b.Abrir("/Configuracion/ListarCategorias.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J22 "), "btnBuscar").SinFalla()
        Dim categorias = PaginasJ17J24.Columna(b, "gvListaCategoria", 2)
        Assert.Equal({"J22 Fallas tecnologicas", "J22 Fraude interno"}, categorias.OrderBy(Function(n) n))
        b.Pulsar("lnkEditar", "", categorias.IndexOf("J22 Fraude interno")).SinFalla()
        ' The edit page shows the category's model in a label whose id ends in
        ' _lblNombreModRiesgo. The regex captures the label's text up to the next "<".
        Assert.Equal("J22 Operativo", Text.RegularExpressions.Regex.Match(b.Html, "id=""[^""]*_lblNombreModRiesgo"">([^<]*)<").Groups(1).Value)

        b.Abrir("/Configuracion/ListarCategorias.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J22 "), "btnBuscar").SinFalla()
        b.Pulsar("lnkVerRelacion", "", PaginasJ17J24.Columna(b, "gvListaCategoria", 2).IndexOf("J22 Fraude interno")).SinFalla()
        ' The relations address is kept from the URL reached through lnkVerRelacion so the page
        ' can be reopened after the relations are made.
        Dim relaciones = b.Url.PathAndQuery
        b.Enviar(boton:="btnEstablecerRelacion").SinFalla()
        ' The third pass repeats Suplantacion and must give a single error.
        For Each amenaza In {"J22 Suplantacion", "J22 Robo de equipos", "J22 Suplantacion"}
            b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J22 "), "btnBuscar").SinFalla()
            b.Pulsar("lnkEstablecerRelacion", "", PaginasJ17J24.Columna(b, "gvListaAmenaza", 0).IndexOf(amenaza)).SinFalla()
        Next
        Assert.Single(PaginasJ17J24.Errores(b))
        b.Abrir(relaciones).SinFalla()
        Assert.Equal({"J22 Robo de equipos", "J22 Suplantacion"}, PaginasJ17J24.Columna(b, "gvListaRelCategoriaAmenaza", 1).OrderBy(Function(n) n))

        b.Abrir("/Configuracion/ListarModelosRiesgo.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
        ' Operativo has categories, so its delete is refused with one error and the model stays
        ' listed.
        b.Pulsar("lnkEliminar", "", PaginasJ17J24.Columna(b, "gvListaModeloRiesgo", 2).IndexOf("J22 Operativo")).SinFalla()
        Assert.Single(PaginasJ17J24.Errores(b))
        Assert.Contains("J22 Operativo", PaginasJ17J24.Columna(b, "gvListaModeloRiesgo", 2))
    End Sub

    ' A category with no risk model (model 0) is refused when another of the company without a model has
    ' its name.
    <Fact>
    Public Sub UnaCategoriaSinModeloNoRepiteNombre()
        Bd.Ejecutar("DELETE FROM CategoriaRiesgo WHERE descripcionCategoria = 'J22 Sin modelo'")
        ' categoria builds a row with model 0 and a fixed description, using the given code. Only
        ' the code differs between the two calls.
        Dim categoria = Function(codigo As String) J14J31.ConFila(New DsCategoriaRiesgo, "idCategoriaRiesgo", 0, "idModRiesgo", 0, "idEmpresa", 1, "descripcionCategoria", "J22 Sin modelo",
                                                                  "detalleCategoria", "Perdidas", "codigo", codigo, "provision", 0, "saldoProvision", 0, "idUsuario", 1)
        J14J31.ElementoSGR().GuardarCategoria(categoria("J22S1"))
        ' The second row has a new code but repeats the name under model 0 for company 1, and it
        ' is refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() J14J31.ElementoSGR().GuardarCategoria(categoria("J22S2")))
    End Sub

End Class

' J23 Config: threats, controls, threat-control relation
<Collection("Sitio")>
Public Class J23_AmenazasYControles

    ' Two threats (a repeated code refused), two controls, both related to the first threat (a relation
    ' made twice refused); the threat with controls is not deleted.
    <Fact>
    Public Sub AmenazasControlesYSuRelacionSeGuardanDesdeSusPaginas()
        ' Cleanup runs in this order: relations of J23 threats, the threats, then J23 controls.
        J14J31.Borrar("DELETE FROM AmenazaControl WHERE idAmenaza IN (SELECT idAmenaza FROM Amenaza WHERE descripcionAmenaza LIKE 'J23 %')",
               "DELETE FROM Amenaza WHERE descripcionAmenaza LIKE 'J23 %'",
               "DELETE FROM Control WHERE descripcionControl LIKE 'J23 %'")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarAmenazas.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarAmenaza").SinFalla()
        ' Each threat supplies a description, a code and an rblEvento value. The third reuses code
        ' J23A1 and is refused with one error that quotes it.
        For Each amenaza In {({"J23 Acceso indebido", "J23A1", "1"}), ({"J23 Caida del servidor", "J23A2", "0"}), ({"J23 Otra", "J23A1", "0"})}
            b.Enviar(V("txtDescripcionAmenaza", amenaza(0), "txtDetalleAmenaza", "Sistemas", "txtCodigo", amenaza(1), "rblEvento", amenaza(2)), "btnAgregarAmenaza").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtraAmenaza").SinFalla()
        Next
        Assert.Contains("J23A1", PaginasJ17J24.Errores(b).Single())

        b.Abrir("/Configuracion/ListarControles.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarControl").SinFalla()
        ' primera returns the value of the first option whose value is not empty, which skips a
        ' placeholder whose value is "". It is used for each of the three control dropdowns.
        Dim primera = Function(lista As String) b.Opciones(lista).First(Function(o) o.Item1 <> "").Item1
        For Each control In {"J23 Doble factor", "J23 Respaldo diario"}
            b.Enviar(V("txtControl", control, "txtDetalleControl", "Sistemas", "txtCodigo", "", "drpTipoControl", primera("drpTipoControl"),
                                     "drpClaseControl", primera("drpClaseControl"), "drpEfectividadControl", primera("drpEfectividadControl")), "btnAgregarControl").SinFalla()
            Assert.Contains("lblExito", b.Html)
            b.Enviar(boton:="btnAdicionarOtroControl").SinFalla()
        Next

        b.Abrir("/Configuracion/ListarAmenazas.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J23 "), "btnBuscar").SinFalla()
        Assert.Equal({"J23 Acceso indebido", "J23 Caida del servidor"}, PaginasJ17J24.Columna(b, "gvListaAmenaza", 2).OrderBy(Function(n) n))
        b.Pulsar("lnkVerRelacion", "", PaginasJ17J24.Columna(b, "gvListaAmenaza", 2).IndexOf("J23 Acceso indebido")).SinFalla()
        Dim relaciones = b.Url.PathAndQuery
        b.Enviar(boton:="btnEstablecerRelacion").SinFalla()
        For Each control In {"J23 Doble factor", "J23 Respaldo diario", "J23 Doble factor"}
            ' Pagina turns the control grid's pages until the control appears in column 0, then
            ' returns its row on that page. No search runs between picks.
            b.Pulsar("lnkEstablecerRelacion", "", PaginasJ17J24.Pagina(b, "gvListaControl", 0, control)).SinFalla()
        Next
        Assert.Single(PaginasJ17J24.Errores(b))
        b.Abrir(relaciones).SinFalla()
        Assert.Equal({"J23 Doble factor", "J23 Respaldo diario"}, PaginasJ17J24.Columna(b, "gvListaRelAmenazaControl", 1).OrderBy(Function(n) n))

        b.Abrir("/Configuracion/ListarAmenazas.aspx?idEmpresa=1&idUsuario=1")
        ' The search leaves only Acceso indebido. It has controls, so its delete is refused and
        ' the row stays.
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J23 Acceso"), "btnBuscar").SinFalla()
        b.Pulsar("lnkEliminar").SinFalla()
        Assert.Single(PaginasJ17J24.Errores(b))
        Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM Amenaza WHERE descripcionAmenaza = 'J23 Acceso indebido'")))
    End Sub

    ' A read-only user (profile 18) searching the threats finds them without the delete links that profile lacks.
    <Fact>
    Public Sub UnUsuarioDeLecturaBuscaAmenazasSinPoderEliminarlas()
        ' Cleanup runs in this order: UsuarioEstudio, Usuario, then the threat 123901.
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 123901", "DELETE FROM Usuario WHERE idUsuario = 123901", "DELETE FROM Amenaza WHERE idAmenaza = 123901")
        ' An active user with login j23lectura in company 1 and idPerfil 18 is created, with a
        ' matching UsuarioEstudio row.
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (123901, 'j23lectura', 'Eva', 'Paz', true, 1, 18)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (123901, 123901, 1, 18)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, codigo, idEmpresa) VALUES (123901, 'J23 Fuga de datos', 'J23F', 1)")
        ' The session opens with that login, and the address carries the same user id.
        Dim b = New Navegador().Entrar("j23lectura").Abrir("/Configuracion/ListarAmenazas.aspx?idEmpresa=1&idUsuario=123901").SinFalla()
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J23 Fuga"), "btnBuscar").SinFalla()
        Assert.Equal({"J23 Fuga de datos"}, PaginasJ17J24.Columna(b, "gvListaAmenaza", 2))
        ' The search finds the threat, but no lnkEliminar appears anywhere in the HTML.
        Assert.DoesNotContain("lnkEliminar", b.Html)
    End Sub

End Class

' J24 Config: impacted assets, generating agents/segments, vulnerabilities
<Collection("Sitio")>
Public Class J24_ActivosAgentesYVulnerabilidades

    Private Shared Sub Limpiar()
        ' Segments of J24 agents go first, then the agents, vulnerabilities and assets.
        J14J31.Borrar("DELETE FROM Segmento WHERE idAgente IN (SELECT idAgente FROM AgenteGenerador WHERE nombreAgente LIKE 'J24 %')",
               "DELETE FROM AgenteGenerador WHERE nombreAgente LIKE 'J24 %'",
               "DELETE FROM Vulnerabilidad WHERE descripcionVulnerabilidad LIKE 'J24 %'",
               "DELETE FROM ActivoImpactado WHERE descripcionActivo LIKE 'J24 %'")
    End Sub

    ' Two impacted assets (a value that is not a number refused), an internal and an external agent, two
    ' segments of the second (a repeated one refused); the agent with segments is not deleted.
    <Fact>
    Public Sub ActivosAgentesYSegmentosSeGuardanDesdeSusPaginas()
        Limpiar()
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/Configuracion/ListarActivosImpactados.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarActivo").SinFalla()
        ' "mil" is not a number. The loop ends on the refused page, so no lblExito is present and
        ' only two assets are listed.
        For Each activo In {({"J24 Servidor", "1500"}), ({"J24 Base de clientes", "800"}), ({"J24 Portatil", "mil"})}
            b.Enviar(V("txtDescripcionActivo", activo(0), "txtValor", activo(1)), "btnAgregarActivo").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtroActivo").SinFalla()
        Next
        Assert.DoesNotContain("lblExito", b.Html)
        b.Abrir("/Configuracion/ListarActivosImpactados.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "nombre", "txtCriterio", "J24 "), "btnBuscar").SinFalla()
        Assert.Equal({"J24 Base de clientes", "J24 Servidor"}, PaginasJ17J24.Columna(b, "gvListaActivo", 1).OrderBy(Function(n) n))

        b.Abrir("/Configuracion/ListarAgenteGenerador.aspx?idEmpresa=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregarAgente").SinFalla()
        ' rbtnTipoAgente is True for the first agent and False for the second; the list later
        ' shows them as Interno and Externo.
        b.Enviar(V("rbtnTipoAgente", "True", "txtAgente", "J24 Empleados", "txtDescripcionAgente", "Personal", "txtCodigo", ""), "btnAceptar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Enviar(boton:="btnAdicionarOtroAgente").SinFalla()
        b.Enviar(V("rbtnTipoAgente", "False", "txtAgente", "J24 Clientes", "txtDescripcionAgente", "Publico", "txtCodigo", ""), "btnAceptar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' btnSegmentos is pressed on the page left by J24 Clientes' save, so the segments belong
        ' to that agent, whose id is read back below.
        b.Enviar(boton:="btnSegmentos").SinFalla()
        b.Enviar(boton:="btnAgregarSegmento").SinFalla()
        ' The third segment repeats "Nuevos" and must be refused with one error that names it.
        For Each segmento In {"Nuevos", "Antiguos", "Nuevos"}
            b.Enviar(V("txtSegmento", segmento, "txtDescripcionSegmento", "Clientes " & segmento), "btnAceptar").SinFalla()
            If b.Html.Contains("lblExito") Then b.Enviar(boton:="btnAdicionarOtroSegmento").SinFalla()
        Next
        Assert.Contains("Nuevos", PaginasJ17J24.Errores(b).Single())
        Dim idAgente = CInt(Bd.Valor("SELECT idAgente FROM AgenteGenerador WHERE nombreAgente = 'J24 Clientes'"))
        b.Abrir("/Configuracion/ListarSegmentos.aspx?IdAgente=" & idAgente & "&IdEmpresa=1&idUsuario=1").SinFalla()
        ' The segments are compared without sorting, so the grid must list Antiguos before Nuevos.
        Assert.Equal({"Antiguos", "Nuevos"}, PaginasJ17J24.Columna(b, "gvListaSegmentos", 1))

        b.Abrir("/Configuracion/ListarAgenteGenerador.aspx?idEmpresa=1&idUsuario=1")
        b.Enviar(V("rblCriterio", "descripcion", "txtCriterio", "J24 "), "btnBuscar").SinFalla()
        Dim agentes = b.Filas("gvListaAgentes").Skip(1).ToList()
        ' Column 2 holds the agent's name and column 3 its type.
        Assert.Equal({"J24 Clientes/Externo", "J24 Empleados/Interno"}, agentes.Select(Function(f) f(2) & "/" & f(3)).OrderBy(Function(n) n))
        ' J24 Clientes has segments, so its delete is refused and both agents remain.
        b.Pulsar("lnkEliminar", "", agentes.FindIndex(Function(f) f(2) = "J24 Clientes")).SinFalla()
        Assert.Single(PaginasJ17J24.Errores(b))
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM AgenteGenerador WHERE nombreAgente LIKE 'J24 %'")))
    End Sub

    ''' <summary>
    ''' Works through the service. A segment name may repeat under another agent, and a
    ''' vulnerability code may not repeat within the company.
    ''' </summary>
    <Fact>
    Public Sub ElSegmentoSeRepiteSoloEnOtroAgenteYLaVulnerabilidadNoRepiteCodigo()
        Limpiar()
        Dim sgr = J14J31.ElementoSGR()
        ' GuardarAgente's result is the new agent's id, converted with CInt.
        Dim interno = CInt(sgr.GuardarAgente(J14J31.ConFila(New DsAgenteGenerador, "idAgente", 0, "idEmpresa", 1, "nombreAgente", "J24 Empleados", "descripcionAgente", "Personal", "codigo", "", "interno", True)))
        Dim externo = CInt(sgr.GuardarAgente(J14J31.ConFila(New DsAgenteGenerador, "idAgente", 0, "idEmpresa", 1, "nombreAgente", "J24 Clientes", "descripcionAgente", "Publico", "codigo", "", "interno", False)))
        sgr.GuardarSegmento(J14J31.ConFila(New DsSegmento, "idSegmento", 0, "idAgente", interno, "nombreSegmento", "Nuevos", "descripcionSegmento", "Menos de un anno"))
        sgr.GuardarSegmento(J14J31.ConFila(New DsSegmento, "idSegmento", 0, "idAgente", externo, "nombreSegmento", "Nuevos", "descripcionSegmento", "Primer producto"))
        ' The internal agent has exactly one segment, so the second "Nuevos" went only to the
        ' external agent.
        Assert.Equal(1, sgr.ConsultarSegmentos(interno).TblSegmento.Count)

        sgr.GuardarVulnerabilidad(J14J31.ConFila(New DsVulnerabilidad, "idVulnerabilidad", 0, "idEmpresa", 1, "descripcionVulnerabilidad", "J24 Sin respaldo", "detalleVulnerabilidad", "No hay copias", "codigo", "J24V"))
        ' A different description with the same code J24V is refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() sgr.GuardarVulnerabilidad(J14J31.ConFila(New DsVulnerabilidad, "idVulnerabilidad", 0, "idEmpresa", 1, "descripcionVulnerabilidad", "J24 Otra", "codigo", "J24V")))
    End Sub

    ' A read-only user (profile 18) opening the asset page with the admin's user id in the address finds the
    ' add button disabled, as with his own id: the rights are those of the session's user.
    <Fact>
    Public Sub UnUsuarioDeLecturaConOtroUsuarioEnLaDireccionNoPuedeAgregarActivos()
        ' Cleanup removes UsuarioEstudio before Usuario for user 124901.
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 124901", "DELETE FROM Usuario WHERE idUsuario = 124901")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (124901, 'j24lectura', 'Luis', 'Mora', true, 1, 18)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (124901, 124901, 1, 18)")
        Dim b = New Navegador().Entrar("j24lectura").SinFalla()
        ' Both the id "1" and the session user's own id are tried, and each must give the same
        ' disabled button.
        For Each idUsuario In {"1", "124901"}
            b.Abrir("/Configuracion/EditarActivo.aspx?idEmpresa=1&idUsuario=" & idUsuario).SinFalla()
            ' The regex picks the <input> tag with an attribute ending in $btnAgregarActivo".
            ' Value is "" when no such tag exists, and the Contains check then fails.
            Dim boton = Text.RegularExpressions.Regex.Match(b.Html, "<input[^>]*\$btnAgregarActivo""[^>]*>").Value
            Assert.Contains("disabled", boton)
        Next
    End Sub

End Class

' Ayudas de las pruebas de páginas de J17 a J24.
Friend Module PaginasJ17J24

    ' El texto de la columna n (desde 0) de las filas de datos de una grilla.
    Friend Function Columna(ByVal b As Navegador, ByVal grilla As String, ByVal n As Integer) As List(Of String)
        ' Skip(1) drops the header row. Rows with no more than n cells, such as a pager row, are
        ' left out, so a row {"5","J22 Operativo"} is skipped for n = 2. Indexes in the result
        ' count data rows only.
        Return b.Filas(grilla).Skip(1).Where(Function(f) f.Count > n).Select(Function(f) f(n)).ToList()
    End Function

    ' La fila (desde 0, en su página) de una grilla paginada cuya columna n dice el texto: pasa de página hasta hallarla.
    Friend Function Pagina(ByVal b As Navegador, ByVal grilla As String, ByVal n As Integer, ByVal texto As String) As Integer
        ' The first page is read before any click. Each turn then requests Page$2, Page$3 and so
        ' on up to Page$50 through the grid's pager. The grid stays on the page where the text was
        ' found, and -1 comes back if it was never seen.
        For siguiente As Integer = 2 To 50
            Dim fila = Columna(b, grilla, n).IndexOf(texto)
            If fila >= 0 Then Return fila
            b.Pulsar(grilla, "Page$" & siguiente).SinFalla()
        Next
        Return -1
    End Function

    ' Los errores de negocio que la página muestra (UCErroresLogicaNegocio).
    Friend Function Errores(ByVal b As Navegador) As List(Of String)
        ' The lazy .*? stops at the first </ul>, and Singleline lets it span line breaks. When the
        ' list is missing, Groups(1).Value is "" and the result is an empty list. Each item is
        ' HTML-decoded and trimmed, so "<li> Ya existe &#39;X&#39; </li>" gives "Ya existe 'X'".
        Dim lista = Text.RegularExpressions.Regex.Match(b.Html, "<ul[^>]*id=""[^""]*_ucErroresLN_blErrores""[^>]*>(.*?)</ul>", Text.RegularExpressions.RegexOptions.Singleline)
        Return Text.RegularExpressions.Regex.Matches(lista.Groups(1).Value, "<li>(.*?)</li>", Text.RegularExpressions.RegexOptions.Singleline) _
            .Cast(Of Text.RegularExpressions.Match)().Select(Function(m) Net.WebUtility.HtmlDecode(m.Groups(1).Value).Trim()).ToList()
    End Function

End Module
