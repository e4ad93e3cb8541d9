' Builds a Telerik report that shows, for one study, a grid of areas (rows) against critical risk
' categories (columns), where each cell lists the ids of the threats found in that area and
' category. The IdEmpresa and IdEstudio properties copy their values into report parameters. The
' NeedDataSource handler reads IdEstudio, rebuilds the category textboxes at runtime, fills a
' DataTable with one row per area and binds it to the processing report. IdEstudio must therefore
' be set before rendering. The shared functions return localized labels, company, study and
' license names.
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Partial Public Class ReporteLocalizacionAmenazasAreasCategorias
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only when DataSource is not set, so clearing it here makes
        ' the handler below supply the data on each render.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so the field changes only after
            ' the parameter assignment completes.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' Requires a report parameter named "IdEmpresa" to exist in ReportParameters.
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    ''' <summary>
    ''' No return type is declared, so the result is typed Object; the name comes from row 0 of
    ''' TblEmpresa, which is read without checking that a row exists.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicioConfiguracion.CargarEmpresa(IdEmpresa)
        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' This and the following parameterless shared functions return fixed text from the Idioma
    ''' resources for the report's labels.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Private _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Like NombreEmpresaActual, reads row 0 of TblEstudio without a row check and returns Object.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As LogicaNegocio.DsEstudio
        estudio = servicio.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteLocalizacionAmenazasAreasVsCategorias() As String
        Return My.Resources.Idioma.ReporteLocalizacionAmenazasAreasVsCategorias
    End Function

    ''' <summary>
    ''' Holds every textbox added at runtime so the next NeedDataSource call can remove them before
    ''' adding new ones.
    ''' </summary>
    Private _columnasCategoria As New System.Collections.Generic.List(Of Telerik.Reporting.ReportItemBase)

    Private Sub ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim servicioEtapaDos As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        servicioEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        ' Categories decide the dynamic columns and areas decide the rows; both are filtered by
        ' the current IdEstudio.
        Dim estudioCategoria As LogicaNegocio.DsEstudioCategoria = servicioEtapaDos.ConsultarCategoriasCriticasPorEstudio(IdEstudio)
        Dim estudioArea As LogicaNegocio.DsEstudioArea = servicio.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(IdEstudio)

        Dim tabla As New DataTable

        Dim columnaEnteros As System.Type = System.Type.GetType("System.Int32")
        Dim columnaString As System.Type = System.Type.GetType("System.String")
        tabla.Columns.Add("idEstudioArea", columnaEnteros)
        tabla.Columns.Add("idArea", columnaString)
        tabla.Columns.Add("nombreArea", columnaString)

        ' Without this removal, each new render would stack another set of category textboxes on
        ' the sections.
        For Each columnaPrevia As Telerik.Reporting.ReportItemBase In _columnasCategoria
            Me.ReportHeaderSection1.Items.Remove(columnaPrevia)
            Me.DetailSection1.Items.Remove(columnaPrevia)
        Next
        _columnasCategoria.Clear()

        ' i is the category's position; it sets the textbox x offset and names, and indexes
        ' TblEstudioCategoria in step with fila.
        Dim i As Integer = 0
        For Each fila As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow In estudioCategoria.TblEstudioCategoria
            ' Column names come from idCategoriaRiesgo, so two categories with the same id would
            ' make Columns.Add throw DuplicateNameException.
            tabla.Columns.Add("categoria" & fila.idCategoriaRiesgo, columnaString)

            'Nombre categoria
            Dim txtNombreCategoria As New Telerik.Reporting.TextBox
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtNombreCategoria})
            _columnasCategoria.Add(txtNombreCategoria)
            ' x = 6.4076 + 2.2327·i + 0.5 cm, so i=0 gives 6.9076 cm and i=2 gives 11.3730 cm;
            ' each column is exactly one textbox width apart.
            txtNombreCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.407607078552246R + 2.232703685760498R * i + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.30952382087708R, Telerik.Reporting.Drawing.UnitType.Cm))
            txtNombreCategoria.Name = "txtNombreCategoria" & i
            txtNombreCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.232703685760498R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599999845027924R, Telerik.Reporting.Drawing.UnitType.Cm))
            txtNombreCategoria.Value = estudioCategoria.TblEstudioCategoria(i).descripcionCategoria
            txtNombreCategoria.Style.Font.Bold = True

            'Valor Categoria
            Dim txtCategoria As New Telerik.Reporting.TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtCategoria})
            _columnasCategoria.Add(txtCategoria)
            ' Same x as the header textbox, so values line up under their category name.
            txtCategoria.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(6.407607078552246R + 2.232703685760498R * i + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663R, Telerik.Reporting.Drawing.UnitType.Cm))
            txtCategoria.Name = "txtCategoria" & i
            txtCategoria.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.232703685760498R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.599999845027924R, Telerik.Reporting.Drawing.UnitType.Cm))
            ' The expression binds this textbox to the DataTable column added above for the same
            ' category.
            txtCategoria.Value = "=Fields.categoria" & fila.idCategoriaRiesgo
            txtCategoria.Style.BorderStyle.[Default] = Telerik.Reporting.Drawing.BorderType.Solid

            i += 1
        Next

        For Each areas As LogicaNegocio.DsEstudioArea.TblEstudioAreaRow In estudioArea.TblEstudioArea
            Dim fila As DataRow = tabla.NewRow
            fila("idEstudioArea") = areas.idEstudioArea
            fila("idArea") = areas.idArea
            fila("nombreArea") = areas.nombreArea

            ' Columns 0–2 are the fixed area fields, so column i holds category i-3, relying on
            ' categories being added in table order.
            For i = 3 To tabla.Columns.Count - 1
                ' fila(0) is idEstudioArea; one service call is made per area and category pair.
                Dim estudioAmenaza As LogicaNegocio.DsAreaCategoria = servicio.ConsultarAmenazasEnAreaAndCategoria(CType(fila(0), Integer), estudioCategoria.TblEstudioCategoria.Item(i - 3).idEstudioCategoria)
                Dim amenazasIds As String = ""
                For Each ama As LogicaNegocio.DsAreaCategoria.TblAreaCategoriaRow In estudioAmenaza.TblAreaCategoria
                    ' Each id is prefixed with " - ", so ids 4 and 7 give " - 4 - 7", and no
                    ' threats give an empty string.
                    amenazasIds = amenazasIds & " - " & ama.idAmenaza
                Next
                fila.Item(tabla.Columns.Item(i)) = amenazasIds
            Next
            tabla.Rows.Add(fila)
        Next

        ' The data is set on the processing instance passed as sender, not on this definition
        ' object.
        Dim report As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        ' Merging into a table named "Table" makes the DataMember "Table" resolve to it.
        Dim tablaR As New DataTable("Table")
        tablaR.Merge(tabla)
        report.DataMember = "Table"
        report.DataSource = tablaR
    End Sub

    ''' <summary>
    ''' Returns the Licencia resource text, a space, and nombreEmpresa from the first row of the
    ''' first table returned by LicenciaAdquirida.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim datosEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & datosEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
