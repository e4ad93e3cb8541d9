Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Text.RegularExpressions

' Helpers the job tests share. Rows with explicit ids use 100000 + job*1000 .. +999.
Friend NotInheritable Class PlanAnualPruebas

    Public Shared Function AnnoActual() As Integer
        ' the seed's year, the one that holds today (MenuPlaneaciones rewrites every year's Estado when it opens)
        Return CInt(Bd.Valor("SELECT MAX(AnnoFiscal) FROM anofiscal WHERE @p0 BETWEEN FechaInicio AND FechaFin", Date.Now))
    End Function

End Class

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

' Estudios de prueba de J32..J43: ids 100000 + trabajo*1000 en adelante.
Friend Module EstudiosPrueba

    Friend Function EtapaUno() As ISistemaGestionRiesgosEtapaUno
        Return CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
    End Function

    ' Un estudio de la empresa 1 registrado como auditoría, con el id dado (borra antes lo que quedó de él).
    Friend Sub Crear(ByVal idEstudio As Integer, ByVal idTipoEstudio As Integer, ByVal ParamArray tablas() As String)
        For Each tabla In tablas.Concat({"INT_AuditoriaEstudio", "Estudio"})
            Bd.Ejecutar("DELETE FROM " & tabla & " WHERE idEstudio = @p0", idEstudio)
        Next
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa, nombreEstudio, idTipoEstudio, fechaCreacion) VALUES (@p0, 1, @p1, @p2, getdate())", idEstudio, "Estudio " & idEstudio, idTipoEstudio)
        Call New SistemaGestionRiesgos.DaoAuditoriaEstudio().InsertarAuditoriaEstudio(1, "C", idEstudio, "", "")
    End Sub

End Module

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
        ' a stage-6 site has its checklist row from the schema already; the test numbers it as the site
        Bd.Ejecutar("DELETE FROM SitioCheckList WHERE idSitio = @p0", id)
        Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (@p0, @p0)", id)
        Bd.Ejecutar("INSERT INTO TecnicaAuditoria (id, nombre, descripcion, tipo, idEmpresa) VALUES (@p0, 'Inspeccion', 'Inspeccion', 'C', 1)", id)
        Bd.Ejecutar("INSERT INTO TecnicasAuditoriaSeleccionada (idTecnicaAuditoriaSeleccionada, idEstudio, idTecnica, Etapa) VALUES (@p0, @p1, @p0, @p2)", id, estudio, idEtapa)
        For Each control In {id, id + 1}
            Bd.Ejecutar("INSERT INTO Control (idControl, descripcionControl, detalleControl, idClase, idTipo, idEmpresa) VALUES (@p0, @p1, '', 1, 1, 1)", control, "Control " & control)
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
