' Builds a Telerik report that lists the risk factors for one sector, company and fiscal year,
' with a column giving each factor's response type. Each of the three properties copies its value
' into the report parameter of the same name and also keeps it in a field. When the report is
' processed, the NeedDataSource handler reads those fields, loads the rows through the data-access
' locator, fills in the response-type label, and binds the result. Because the handler reads the
' fields, callers must set all three properties before the report renders. The shared functions
' return localized captions, or header values looked up by id.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio


Partial Public Class RespuestasfactorSeleccionSector
    Inherits Telerik.Reporting.Report

    Private _annoFiscal As Integer
    ''' <summary>
    ''' The setter writes the report parameter first and then the field, so the parameter and the
    ''' field hold the same value after each assignment.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(AnnoFiscal As Integer)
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
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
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
    Protected Sub InicializarSector(IdSector As Integer)
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub
    ''' <summary>
    ''' The return type is undeclared, so the result is Object. Row 0 of TblEmpresa is read without
    ''' a check, so the lookup expects at least one row for the id.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim servicioConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa
        servicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = servicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' This works the same way as NombreEmpresaActual, but reads nombreSector from the first row of
    ''' the sector table.
    ''' </summary>
    Public Shared Function NombreSector(IdSector As Integer)
        Dim servicioConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa
        servicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsSector As DsSectorEconomico
        dsSector = servicioConfiguracionEmpresa.CargarSectorEconomico(IdSector)
        Return dsSector.TblSectorEconomico(0).nombreSector
    End Function
    ''' <summary>
    ''' The result is the first row's FechaInicio and FechaFin, each converted to text and joined by
    ''' a hyphen. For example, values "A" and "B" give "A-B".
    ''' </summary>
    Public Shared Function PeriodoAnual(AnnoFiscal As Integer)
        Dim servicioPlanAnualAuditoria As IaudPlaneacionAuditoria
        servicioPlanAnualAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audPlanAnual As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = audPlanAnual.ConsultarAnnoFiscal(AnnoFiscal)
        Return ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Factor() As String
        Return My.Resources.Idioma.Factor
    End Function
    Public Shared Function TipoRespuesta() As String
        Return My.Resources.Idioma.TipoRespuesta
    End Function
    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function
    Public Shared Function ReporteRespuestasFactor() As String
        Return My.Resources.Idioma.ReporteRespuestasFactorSeleccionado
    End Function

    Public Sub New()
        Me.InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below supply the data at processing time.
        Me.DataSource = Nothing
    End Sub
    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance for this run, so the data bound to it does not
        ' change the report definition.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim servicioAccesoDatosPlanAnual As IaudDaoFactorRiesgo = Nothing
        servicioAccesoDatosPlanAnual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)

        ' The arguments are passed in the order sector, company, year, using the values set
        ' through the properties.
        Dim dataSet As DsFactorRiesgo = servicioAccesoDatosPlanAnual.ReporteFactoresRiesgoPorSector(IdSector, IdEmpresa, AnnoFiscal)

        For Each fac As DsFactorRiesgo.TblFactorRiesgoRow In dataSet.TblFactorRiesgo
            ' A row with unicaRespuesta True gets the single-answer label, and any other row gets
            ' the multiple-answer label. This text fills tiporta for display.
            If fac.unicaRespuesta Then
                fac.tiporta = String.Format(My.Resources.Idioma.lblUnica)
            Else
                fac.tiporta = String.Format(My.Resources.Idioma.lblMultiple)
            End If
        Next

        ' Merge copies the schema and rows into a new table named "Table". DataMember is set to
        ' that same name so the report binds to it.
        Dim dataTable = New DataTable("Table")
        dataTable.Merge(dataSet.TblFactorRiesgo)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dataTable
    End Sub
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim servicioConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa
        servicioConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoempresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoempresa.LicenciaAdquirida()
        ' The license label and the first row's nombreEmpresa are joined with a space. For
        ' example, label "L" and name "N" give "L N".
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
