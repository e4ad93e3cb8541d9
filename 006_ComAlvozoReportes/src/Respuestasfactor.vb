' Builds a Telerik report that lists risk factors having answers, filtered either by audit type
' and fiscal year or by sector. Callers set the four Integer properties, and each setter copies
' its value into the matching report parameter. When the report is processed, the NeedDataSource
' handler picks one of two queries from those values and binds the result. ExisteInfo runs the
' same choice without a report so a caller can test for rows first. The remaining shared functions
' return header and footer texts from resources or from company and plan data.
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo
Partial Public Class Respuestasfactor
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty is what makes Telerik raise NeedDataSource, so the data is
        ' loaded only when the report is processed.
        DataSource = Nothing
    End Sub

#Region "Propiedades"
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field is stored, so the report needs a parameter
            ' named AnnoFiscal. The same pattern holds for the other three setters.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)

        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal

    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub
    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)

        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria

    End Sub


    Private _idSector As Integer
    Public Property IdSector() As Integer
        Get
            Return _idSector
        End Get
        Set(ByVal value As Integer)
            InicializarSector(value)
            _idSector = value
        End Set
    End Property
    Protected Sub InicializarSector(ByVal IdSector As Integer)

        Me.ReportParameters("IdSector").Value = IdSector

    End Sub
#End Region

#Region "funciones"
    ''' <summary>
    ''' Declared without a return type, so it returns Object. It joins FechaInicio, a hyphen and
    ''' FechaFin from the first row of the fiscal-year query. That query must return at least one
    ''' row.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)

        Dim ConvocatoriaBi As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds = dao.ConsultarAnnoFiscal(AnnoFiscal)
        Return ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Function
    ''' <summary>
    ''' Returns nombreEmpresa from the first TblEmpresa row loaded for IdEmpresa. At least one row
    ''' is needed.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim ConfiguarcionEmpresaBp As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds = ConfiguarcionEmpresaBp.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa.Item(0).nombreEmpresa
    End Function
    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' Telerik passes the processing instance here, and the binding is set on that instance
        ' rather than on the definition class.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim ConvocatoriaBi As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As LogicaNegocio.DsFactorRiesgo


        ' A nonzero IdTipoAuditoria selects the per-company query, which uses AnnoFiscal. Zero
        ' falls through to the sector query, where only IdSector counts. For example,
        ' IdTipoAuditoria 0 with IdSector 5 loads the factors for sector 5 and ignores the year.
        If IdTipoAuditoria <> 0 Then
            ds = ConvocatoriaBi.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(IdTipoAuditoria, AnnoFiscal)
        Else
            Dim daoFr As New audPlaneacionAuditoria.audDaoFactorRiesgo
            ds = daoFr.ConsultarFactoresRiesgoQueTienenRespestaPorSector(IdSector)
        End If
        ' The rows are merged into a new table named "Table" so that the DataMember assigned next
        ' matches a table in the bound source.
        Dim NewTable As New DataTable("Table")
        NewTable.Merge(ds.TblFactorRiesgo)
        processingReport.DataMember = "Table"
        processingReport.DataSource = NewTable
    End Sub
    ''' <summary>
    ''' Repeats the branch of the data-source handler, then returns True when TblFactorRiesgo has at
    ''' least one row and False when it is empty.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdTipoAuditoria As Integer, ByVal IdSector As Integer, ByVal AnnoFiscal As Integer)
        Dim ConvocatoriaBi As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As LogicaNegocio.DsFactorRiesgo

        If IdTipoAuditoria <> 0 Then
            ds = ConvocatoriaBi.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(IdTipoAuditoria, AnnoFiscal)
        Else
            Dim daoFr As New audPlaneacionAuditoria.audDaoFactorRiesgo
            ds = daoFr.ConsultarFactoresRiesgoQueTienenRespestaPorSector(IdSector)
        End If
        If ds.TblFactorRiesgo.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each of these shared functions returns the Idioma resource text for a label. ModuloDato and
    ''' NombreEmpresa read entries whose names differ from their own.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina()
    End Function

    Public Shared Function Factor() As String
        Return My.Resources.Idioma.Factor()
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort()
    End Function
    Public Shared Function ReporteRespuestasFactor() As String
        Return My.Resources.Idioma.ReporteRespuestasFactor()
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo()
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual()
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan()
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte()
    End Function
    ''' <summary>
    ''' Joins the licence label, a space and the nombreEmpresa value from the first row of the
    ''' acquired-licence query.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim ConfiguarcionEmpresaBp As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New ConfiguracionEmpresa.DaoEmpresa
        Dim ds = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia() + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

#End Region

End Class
