' Builds a Telerik report with one row per risk-study scenario and one column per study area,
' where each cell lists the threat ids that link that scenario to that area. Setting IdEmpresa and
' IdEstudio writes each value into a report parameter. The NeedDataSource handler then uses
' IdEstudio to query areas and scenarios, rebuilds the area columns as textboxes, fills a
' DataTable and hands it to the processing report. Shared functions supply localized label text,
' plus company and study names looked up through the service locator. Created textboxes are
' tracked in a list, so a later data pass first removes the set it added before.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes.My.Resources

Partial Public Class ReporteLocalizacionAmenazasEscenariosAreas
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource at processing time, which is
        ' where the rows and area columns are built.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The setter writes the report parameter before it stores the backing field, and IdEstudio
    ''' follows the same order.
    ''' </summary>
    Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            'Cambiamos el nombre de la empresa
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        ' Depends on a report parameter named IdEmpresa being defined for this report.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first row of the loaded company table is read, so a result with no rows fails
        ' at index 0.
        Return datosEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return Idioma.Auditoria
    End Function

    Public Shared Function Modulo() As String
        Return Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return Idioma.ModuloAuditoria
    End Function

    Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Public Shared Function FechaReporte() As String
        Return Idioma.FechaReporte
    End Function


    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno
        servicioEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio = servicioEstudio.CargarEstudio(IdEstudio)
        ' As with the company name, only the first study row is used, and an empty table fails at
        ' index 0.
        Return datosEstudio.TblEstudio(0).nombreEstudio
    End Function


    Public Shared Function ReporteLocalizacionAmenazasEscenariosVsAreas() As String
        Return Idioma.ReporteLocalizacionAmenazasEscenariosVsAreas
    End Function

    ''' <summary>
    ''' Holds every header and detail textbox created for area columns, so the next NeedDataSource
    ''' pass can take them off both sections before it adds a new set.
    ''' </summary>
    Private _columnasArea As New System.Collections.Generic.List(Of ReportItemBase)

    Private Sub ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim servicioEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim servicioEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Both queries read the IdEstudio field, so it must be set before the report is processed.
        Dim ds = servicioEtapaTres.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(IdEstudio)
        Dim tablaEscenario = servicioEtapaTres.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(IdEstudio)

        ' The first three columns hold fixed scenario fields. One string column per area follows,
        ' in the order of ds.TblEstudioArea, and the fill loop below relies on that order through
        ' indiceColumna - 3.
        Dim dt As System.Data.DataTable = New System.Data.DataTable
        Dim col1, col2 As Type
        col1 = Type.GetType("System.Int32")
        col2 = Type.GetType("System.String")
        dt.Columns.Add("idEstudioEscenario", col1)
        dt.Columns.Add("idEscenario", col2)
        dt.Columns.Add("descripcionEscenario", col2)

        Dim textoSuma As String
        Dim indiceColumna As Integer = 0
        ' Without this removal, running the report again would stack a second set of area
        ' textboxes on top of the first.
        For Each columnaPrevia As ReportItemBase In _columnasArea
            Me.ReportHeaderSection1.Items.Remove(columnaPrevia)
            Me.DetailSection1.Items.Remove(columnaPrevia)
        Next
        _columnasArea.Clear()
        For Each NombreArea As DsEstudioArea.TblEstudioAreaRow In ds.TblEstudioArea
            'Agregamos una columna
            dt.Columns.Add("area" & NombreArea.idArea, col2)

            Dim titulo As New TextBox
            Me.ReportHeaderSection1.Items.AddRange(New ReportItemBase() {titulo})
            _columnasArea.Add(titulo)
            ' Each area column is about 2.2327 cm wide and starts 0.5 cm after the 6.4076 cm
            ' offset. For example, index 2 gives 6.4076 + 4.4654 + 0.5 = about 11.373 cm.
            titulo.Location = New Telerik.Reporting.Drawing.PointU(New Unit(6.4076070785522461 + 2.2327036857604981 * indiceColumna + 0.5, UnitType.Cm), New Unit(4.3095238208770752, UnitType.Cm))
            titulo.Name = "txtNombreArea" & indiceColumna
            titulo.Size = New Telerik.Reporting.Drawing.SizeU(New Unit(2.2327036857604981, UnitType.Cm), New Unit(0.59999984502792358, UnitType.Cm))
            ' The title is read by position. indiceColumna matches this row's position because the
            ' counter rises once per loop pass.
            titulo.Value = ds.TblEstudioArea(indiceColumna).nombreArea
            titulo.Style.Font.Bold = True

            Dim txtEsencario As TextBox = New TextBox
            Me.DetailSection1.Items.AddRange(New ReportItemBase() {txtEsencario})
            _columnasArea.Add(txtEsencario)
            txtEsencario.Location = New Telerik.Reporting.Drawing.PointU(New Unit(6.4076070785522461 + (2.2327036857604981 * indiceColumna) + 0.5, UnitType.Cm), New Unit(0.05311027541756630, UnitType.Cm))
            txtEsencario.Name = "txtArea" & indiceColumna
            txtEsencario.Size = New Telerik.Reporting.Drawing.SizeU(New Unit(2.2327036857604981, UnitType.Cm), New Unit(0.59999984502792358, UnitType.Cm))
            ' This expression binds the cell to the data column added above for the same area id.
            txtEsencario.Value = "=Fields.area" & NombreArea.idArea
            txtEsencario.Style.BorderStyle.Default = BorderType.Solid

            indiceColumna = indiceColumna + 1
        Next

        For Each escenario As DsEstudioEscenario.TblEstudioEscenarioRow In tablaEscenario.TblEstudioEscenario
            Dim rows = dt.NewRow
            rows("idEstudioEscenario") = escenario.idEstudioEscenario
            rows("idEscenario") = escenario.idEscenario
            rows("descripcionEscenario") = escenario.descripcionEscenario
            ' Column 3 maps to area 0, column 4 to area 1, and so on. rows.Item(0) is
            ' idEstudioEscenario. The service is called once per scenario per area.
            For indiceColumna = 3 To dt.Columns.Count - 1
                Dim nombreMatriz = servicioEtapaTres.ConsultarAmenazasEnEscenarioAndDependencia(rows.Item(0), CInt(ds.TblEstudioArea(indiceColumna - 3).idEstudioArea))
                textoSuma = ""
                For Each singleRow As DsEscenarioArea.TblEscenarioAreaRow In nombreMatriz.TblEscenarioArea
                    ' Each threat id is prefixed with " - ", so threats 4 and 7 give " - 4 - 7".
                    ' With no matches, the cell stays an empty string.
                    textoSuma = textoSuma & " - " & singleRow.idAmenaza
                Next
                rows.Item(dt.Columns.Item(indiceColumna)) = textoSuma
            Next
            dt.Rows.Add(rows)
        Next

        Dim dtTablePrincipal As System.Data.DataTable
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The table is named "Table" so that the DataMember below resolves. Both values are set on
        ' the processing report passed as sender, not on this definition.
        dtTablePrincipal = New System.Data.DataTable("Table")
        dtTablePrincipal.Merge(dt)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtTablePrincipal

    End Sub

    Public Shared Function Licencia() As String
        Dim servicioConfiguracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New ConfiguracionEmpresa.DaoEmpresa
        Dim datosLicencia As System.Data.DataSet
        datosLicencia = daoEmpresa.LicenciaAdquirida()
        ' The licence text is the localized label, a space, and nombreEmpresa from the first row
        ' of the first table in the licence dataset.
        Return Idioma.Licencia & " " & datosLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    Dim _idEmpresa As Integer

    Dim _idEstudio As Integer

End Class
