Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

' Jobs J14 to J31: the tests go through the services and DAOs the pages call. They run one class at a time
' (one collection): Mono 6.8 has crashed (SIGSEGV in mono_metadata_decode_blob_size) when they all start at once.
Friend NotInheritable Class J14J31
    Private Sub New()
    End Sub

    ' A typed DataSet with one row filled from pairs name, value (as the Editar pages fill row 0).
    Public Shared Function ConFila(Of T As DataSet)(ByVal ds As T, ByVal ParamArray pares() As Object) As T
        Dim tabla = ds.Tables(0)
        Dim fila = tabla.NewRow()
        For i As Integer = 0 To pares.Length - 1 Step 2
            fila(CStr(pares(i))) = pares(i + 1)
        Next
        tabla.Rows.Add(fila)
        Return ds
    End Function

    Public Shared Function Empresa() As IConfiguracionEmpresa
        Return LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    End Function

    Public Shared Function ElementoSGR() As IConfiguracionElementoSGR
        Return LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
    End Function

    ' The report as the page's viewer renders it (the Telerik stand-in writes one <tr class="fila"> per data row)
    Public Shared Function Renderizar(ByVal reporte As Telerik.Reporting.Report) As String
        Dim visor As New Telerik.ReportViewer.WebForms.ReportViewer()
        visor.Report = reporte
        Dim texto As New IO.StringWriter()
        visor.RenderControl(New System.Web.UI.HtmlTextWriter(texto))
        Return texto.ToString()
    End Function

    Public Shared Function FilasReporte(ByVal html As String) As List(Of String)
        Return Text.RegularExpressions.Regex.Matches(html, "<tr class=""fila"">(.*?)</tr>").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ' An internal plan of type b (jobs b+1 Tesoreria, b+2 Nomina, b+3 Compras) in the given year of company 1: factor b+101
    ' weighs 60 and b+102 weighs 40, each half in two categories; Nomina answered 30+50 and 100 points, Tesoreria 30 and 0
    Public Shared Sub MatrizInterna(ByVal b As Integer, ByVal anno As Integer)
        Borrar("DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria BETWEEN " & b & " AND " & (b + 999),
               "DELETE FROM FactorRiesgoCategoriaInternas WHERE idTipoAuditoria = " & b,
               "DELETE FROM FactorRiesgoTipoAuditoria WHERE idTipoAuditoria = " & b,
               "DELETE FROM ModeloCategoria WHERE idModeloCategoria BETWEEN " & b & " AND " & (b + 999),
               "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN " & b & " AND " & (b + 999),
               "DELETE FROM TrabajoAuditoriaSeleccionado WHERE idTrabajoAuditoria BETWEEN " & b & " AND " & (b + 999),
               "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN " & b & " AND " & (b + 999),
               "DELETE FROM TipoAuditoria WHERE idTipoAuditoria = " & b,
               "DELETE FROM FactorRiesgo WHERE idFactorRiesgo BETWEEN " & (b + 100) & " AND " & (b + 199))
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, seguimiento) VALUES (@p0, 'Financiera ' || @p0, true)", b)
        Dim nombres = {"Tesoreria", "Nomina", "Compras"}
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (@p0, 1, @p1, @p2)", b + i, b, nombres(i - 1) & " " & b)
        Next
        For i As Integer = 1 To 2
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, descripcionCategoria) VALUES (@p0, 1, @p1)", b + 200 + i, "Categoria " & (b + 200 + i))
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idEmpresa, annoFiscal) VALUES (@p0, @p1, 1, @p2)", b + 300 + i, b + 200 + i, anno)
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor) VALUES (@p0, 1, @p1)", b + 100 + i, "Factor " & (b + 100 + i))
            Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (@p0, 1, @p1, @p2, @p3)", anno, b + 100 + i, b, If(i = 1, 60, 40))
            For Each m In {b + 301, b + 302}
                Bd.Ejecutar("INSERT INTO FactorRiesgoCategoriaInternas (annoFiscal, idEmpresa, idTipoAuditoria, idFactorRiesgo, idModelocategoria, pesoCategoriaFactor) VALUES (@p0, 1, @p1, @p2, @p3, 50)", anno, b, b + 100 + i, m)
            Next
        Next
        For Each r In {New Integer() {2, 101, 30}, New Integer() {2, 101, 50}, New Integer() {2, 102, 100}, New Integer() {1, 101, 30}, New Integer() {1, 102, 0}}
            Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoTrabajoAud (idTrabajoAuditoria, idFactorRiesgoProceso, idEmpresa, annoFiscal, idTipoAuditoria, pesoRespuestas) VALUES (@p0, @p1, 1, @p2, @p3, @p4)", b + r(0), b + r(1), anno, b, r(2))
        Next
    End Sub

    Public Shared Sub Borrar(ByVal ParamArray sentencias() As String)
        For Each s In sentencias
            Bd.Ejecutar(s)
        Next
    End Sub

End Class

' J14 Internal prioritization: security-level questionnaires, risk exposure results, plan matrix
<Collection("TrabajosJ14_J31")>
Public Class J14_PriorizacionInterna

    ' ResponderCuestionarioFactoresInterna: the rows the page builds for one factor and its chosen answers
    Private Shared Function Respuestas(ByVal idFactor As Integer, ByVal ponderacion As Integer, ByVal ParamArray idsRespuesta() As Integer) As DsFactorRiesgoProcesoAuditado
        Dim ds As New DsFactorRiesgoProcesoAuditado
        For Each id In idsRespuesta
            Dim fila = ds.TblFactorRiesgoProceso.NewTblFactorRiesgoProcesoRow()
            fila.idProceso = 114000 : fila.idTipoAuditoria = 114000 : fila.idFactorRiesgo = idFactor : fila.idFactorRiesgoProceso = idFactor
            fila.ponderacionFactor = ponderacion : fila.idRespuestaFactor = id
            ds.TblFactorRiesgoProceso.AddTblFactorRiesgoProcesoRow(fila)
        Next
        Return ds
    End Function

    <Fact>
    Public Sub ElCuestionarioDelTrabajoGuardaLasRespuestasElegidasYQuitaLasQueYaNoLoSon()
        J14J31.Borrar("DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 114000",
               "DELETE FROM RespuestaFactor WHERE idFactorRiesgo BETWEEN 114000 AND 114999",
               "DELETE FROM FactorRiesgoTipoAuditoria WHERE idTipoAuditoria = 114000",
               "DELETE FROM FactorRiesgo WHERE idFactorRiesgo BETWEEN 114000 AND 114999")
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, ponderacionFactor, unicaRespuesta) VALUES (114001, 1, 'J14 Controles de acceso', 60, false), (114002, 1, 'J14 Rotacion de personal', 40, true)")
        Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (2114, 1, 114001, 114000, 60), (2114, 1, 114002, 114000, 40)")
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idRespuestaFactor, idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (114011, 114001, 'Claves', 30), (114012, 114001, 'Biometria', 50), (114013, 114001, 'Ninguno', 0), (114021, 114002, 'Alta', 100)")
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        servicio.GuardarRespuestaCuestionarioFactorInternas(Respuestas(114001, 60, 114011, 114012), 114000, 2114, 1)
        Dim factores = servicio.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(114000, 114000, 1, 2114).TblFactorRiesgoProceso.Rows.Cast(Of DataRow)().ToDictionary(Function(f) CInt(f("idFactorRiesgo")), Function(f) CBool(f("respondido")))
        Assert.True(factores(114001))
        Assert.False(factores(114002))
        Dim elegidas = Function() servicio.ConsultarRespuestaFactorRiesgoAndProceso(114001, 114000, 1, 2114, 114000).TblRespuestaFactor.Rows.Cast(Of DataRow)().Where(Function(r) Not IsDBNull(r("seleccion")) AndAlso CBool(r("seleccion"))).Select(Function(r) CInt(r("idRespuestaFactor"))).OrderBy(Function(i) i).ToArray()
        Assert.Equal({114011, 114012}, elegidas())
        Assert.Equal(80, CInt(Bd.Valor("SELECT SUM(pesoRespuestas) FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 114000")))

        ' answered again with one option: the other one is taken out
        servicio.GuardarRespuestaCuestionarioFactorInternas(Respuestas(114001, 60, 114012), 114000, 2114, 1)
        Assert.Equal({114012}, elegidas())
        ' another job of the same year and company is not answered
        Assert.False(servicio.ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(114999, 114000, 1, 2114).TblFactorRiesgoProceso.Rows.Cast(Of DataRow)().Any(Function(f) CBool(f("respondido"))))
    End Sub

    <Fact>
    Public Sub LaMatrizDelPlanPorTrabajoOrdenaLosTrabajosYDaSuParticipacion()
        ' the year of the seed's fiscal year, which the report header shows
        Dim anno = Date.Today.Year
        J14J31.MatrizInterna(114000, anno)
        Dim reporte As New Com.Alvozo.Reportes.MatizPlanAnualporTipoAuditoriaTrabajo()
        reporte.AnnoFiscal = anno : reporte.IdTipoAuditoria = 114000 : reporte.IdEmpresa = 1
        Dim filas = J14J31.FilasReporte(J14J31.Renderizar(reporte))
        Assert.Equal(2, filas.Count)
        ' Nomina 88 points, Tesoreria 18, each against the 106 of the type (the report's share column); Compras has no answers
        Assert.Contains("<td>Nomina 114000</td><td>106</td>", filas(0))
        Assert.Contains("<td>88.00</td>", filas(0))
        Assert.Contains("<td>Tesoreria 114000</td><td>106</td>", filas(1))
        Assert.Contains("<td>18.00</td>", filas(1))

        ' ReporteResultadosExpoARiesgosFactor: Nomina's points by factor, 60% of 80 and 40% of 100
        Dim factores As New Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosFactor()
        factores.IdEmpresa = 1 : factores.IdTrabajoAuditoria = 114002 : factores.IdTipoAuditoria = 114000 : factores.AnnoFiscal = anno
        filas = J14J31.FilasReporte(J14J31.Renderizar(factores))
        Assert.Equal(2, filas.Count)
        Assert.Contains("<td>Factor 114101</td><td></td><td>48.00</td>", filas(0))
        Assert.Contains("<td>Factor 114102</td><td></td><td>40.00</td>", filas(1))
    End Sub

End Class

' J15 Internal plan: select jobs, detail plan, annual schedule, programme and generate plan
<Collection("TrabajosJ14_J31")>
Public Class J15_PlanInterno

    <Fact>
    Public Sub LosTrabajosElegidosSeDetallanConSusFechasYSoloElQueNoTieneDetalleSeQuita()
        J14J31.Borrar("DELETE FROM TrabajoAudCandidatoInternas WHERE idTrabajoAudCandidato BETWEEN 115000 AND 115999",
               "DELETE FROM TrabajoAuditoriaSeleccionado WHERE idTrabajoAuditoria BETWEEN 115000 AND 115999",
               "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN 115000 AND 115999")
        Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (115001, 1, 115000, 'J15 Tesoreria'), (115002, 1, 115000, 'J15 Nomina')")
        ' SeleccionTrabajo: the checked jobs
        Dim candidato As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud()
        Dim elegidos As New DsTrabajosAuditoria
        For Each id In {115001, 115002}
            Dim fila = elegidos.TblTrabajosAuditoria.NewTblTrabajosAuditoriaRow()
            fila.idTrabajoAuditoria = id : fila.idTipoAuditoria = 115000 : fila.idEmpresa = 1 : fila.seleccionado = True : fila.trabajoSeleccionado = 0
            elegidos.TblTrabajosAuditoria.AddTblTrabajosAuditoriaRow(fila)
            candidato.InsertarTrabajoAuditoriaSeleccionado(fila, 2115)
        Next
        Dim trabajos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria()
        Assert.Equal({"J15 Nomina", "J15 Tesoreria"}, trabajos.ConsultartrabajosSeleccionados(1, 2115).TblTrabajosAuditoria.Rows.Cast(Of DataRow)().Select(Function(t) CStr(t("NombreTrabajoAuditoria"))).OrderBy(Function(n) n).ToArray())

        ' DetallarPlanInterno: 80 hours at 8 a day from Monday 2115-02-04 and 2 holidays
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim detalle = J14J31.ConFila(New DsTrabajoAudCandidato, "idTrabajoAudCandidato", 115001, "nombreTrabajo", "J15 Tesoreria", "alcance", "Caja y bancos", "cantidadAuditores", 2,
                                     "duracionEstimada", 80D, "fechaInicio", New DateTime(2115, 2, 4), "horasDiariasLab", 8D, "diasFeriados", 2, "responsable", "", "Accion", "Insertar")
        servicio.GuardarDatosbasicosTrabajoCandidatoAudInternas(detalle, 2115, 1)
        Dim guardado = candidato.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(115001, 2115, 1).TblTrabajoAudCandidato(0)
        Assert.Equal(10, guardado.duracionDias)
        Assert.Equal(14, guardado.diasCalendario)
        Assert.Equal(New DateTime(2115, 2, 18), guardado.fechaFin)
        Assert.Equal(New DateTime(2115, 2, 20), guardado.fechaFinConFeriados)

        ' the job with detail stays selected; the other one is taken out of the plan
        Assert.Equal(0, candidato.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(115002, 2115, 1).TblTrabajoAudCandidato.Count)
        servicio.EliminarTrabajosAuditoriaSeleccionados(115000, 1, 2115, 115002)
        Assert.Equal({"J15 Tesoreria"}, trabajos.ConsultartrabajosSeleccionados(1, 2115).TblTrabajosAuditoria.Rows.Cast(Of DataRow)().Select(Function(t) CStr(t("NombreTrabajoAuditoria"))).ToArray())
    End Sub

    ' SeleccionTrabajo: the jobs of the type in order of their risk exposure, from the answers and the category weights
    <Fact>
    Public Sub LosTrabajosSeOrdenanPorSuExposicionSegunRespuestasYPesosDeCategoria()
        J14J31.MatrizInterna(115000, 2115)
        Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionado (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria, terminado) VALUES (115001, 1, 2115, 115000, false)")

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoHistoricoExpoARiesgosFactor
        Dim filas = dao.SeleccionDeTrabajosporPrioridad(115000, 2115, 1).TblHistoricoPlan.Rows.Cast(Of DataRow)().ToList()
        Assert.Equal({115002, 115001}, filas.Select(Function(f) CInt(f("idTrabajoAuditoria"))).ToArray())
        ' Nomina: 60% of 80 + 40% of 100 = 88, Tesoreria: 60% of 30 = 18 (half in each of two categories)
        Assert.Equal({88D, 18D}, filas.Select(Function(f) CDec(f("Total"))).ToArray())
        Assert.Equal({1, 2}, filas.Select(Function(f) CInt(f("ranking"))).ToArray())
        Assert.Equal({0, 115001}, filas.Select(Function(f) CInt(f("trabajoSeleccionado"))).ToArray())
        Assert.Equal("Financiera 115000", CStr(filas(0)("nombreAuditoria")))
    End Sub

End Class

' J16 Internal plan: follow-up of planned audits
<Collection("TrabajosJ14_J31")>
Public Class J16_SeguimientoPlanInterno

    Private Shared Sub Seguir(ByVal idTrabajo As Integer, ByVal fecha As DateTime, ByVal avance As Integer, ByVal estado As String)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        servicio.GuardarSeguimientos(J14J31.ConFila(New DsSeguimiento, "idTrabajoAuditoria", idTrabajo, "fechaseguimiento", fecha, "porcentajeAvance", avance,
                                                    "descripcionAvance", "Avance " & avance, "comentarios", "", "idSupervisor", 1, "estado", estado), 1, 2116)
    End Sub

    <Fact>
    Public Sub ElEstadoDeCadaTrabajoEsElDeSuUltimoSeguimientoYLosSinSeguimientoCuentanPorIniciar()
        J14J31.Borrar("DELETE FROM seguimientoTrabajosAuditoria WHERE idTrabajoAuditoria BETWEEN 116000 AND 116999",
               "DELETE FROM TrabajoAudCandidatoInternas WHERE idTrabajoAudCandidato BETWEEN 116000 AND 116999",
               "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria BETWEEN 116000 AND 116999")
        For i As Integer = 1 To 3
            Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (@p0, 1, 116000, @p1)", 116000 + i, "J16 Trabajo " & i)
            Bd.Ejecutar("INSERT INTO TrabajoAudCandidatoInternas (idTrabajoAudCandidato, nombreTrabajo, annoFiscal, idEmpresaAuditora) VALUES (@p0, @p1, 2116, 1)", 116000 + i, "J16 Trabajo " & i)
        Next
        Seguir(116001, New DateTime(2116, 3, 1), 40, "E")
        Seguir(116001, New DateTime(2116, 4, 1), 100, "T")
        Seguir(116002, New DateTime(2116, 3, 15), 30, "E")

        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        Dim ultimos = dao.ReporteEstadoSeguimientos(1, 2116).TblSeguimiento.Rows.Cast(Of DataRow)().Where(Function(s) CInt(s("idTrabajoAuditoria")) \ 1000 = 116).ToDictionary(Function(s) CInt(s("idTrabajoAuditoria")), Function(s) CStr(s("estado")))
        Assert.Equal(2, ultimos.Count)
        Assert.Equal("T", ultimos(116001))
        Assert.Equal("E", ultimos(116002))
        Assert.Equal(30, dao.ReporteEstadoSeguimientos(1, 2116, "116002").TblSeguimiento.Rows.Cast(Of DataRow)().Select(Function(s) CInt(s("porcentajeAvance"))).Single())
        Assert.Equal(2, dao.ConsultarSeguimientos(116001, 1, 2116).TblSeguimiento.Count)

        Dim cantidades = dao.reportecantidadTrabajoAuditoria(1, 2116).TblSeguimiento.Rows.Cast(Of DataRow)().ToDictionary(Function(s) CStr(s("estado")), Function(s) CInt(s("cantidadauditorias")))
        Assert.Equal(1, cantidades("T"))
        Assert.Equal(1, cantidades("E"))
        Assert.Equal(1, cantidades("I"))
    End Sub

End Class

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
