' Supplies a Telerik report of selected audit jobs for one company and fiscal year. Setting
' IdEmpresa or AnnoFiscal stores the value in its field and copies it into the report parameter of
' the same name. The NeedDataSource handler later reads those fields to query the jobs, so both
' should be set before the report is processed. The shared functions return header and footer
' text: localized labels from the Idioma resources, plus the fiscal period, company name and
' licence holder read from the data layer.
Imports Com.Alvozo.LogicaNegocio
Partial Public Class ReporteTrabajosSeleccionados


    Public Sub New()
        ' Required by Telerik Report Designer
        InitializeComponent()

        ' Assign an empty datasource in order to prevent a runtime error
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Backing field read by the NeedDataSource handler; it stays 0 until the property is set.
    ''' </summary>
    Dim _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so both hold the same value once
            ' the setter returns.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property


    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Dim _idEmpresa As Integer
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

    ''' <summary>
    ''' Has no declared return type, so it returns an untyped value built from the first row of the
    ''' fiscal-year query. Start and end are joined by a hyphen, so values A and B yield "A-B". An
    ''' empty result makes the row index fail.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servicioPlaneacionAnual As audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim daoPlaneacion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim tablaPeriodo As DataSet = daoPlaneacion.ConsultarAnnoFiscal(AnnoFiscal)

        Return tablaPeriodo.Tables(0).Rows(0)("FechaInicio") & "-" & tablaPeriodo.Tables(0).Rows(0)("FechaFin")
    End Function

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa = _
                     Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                         Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)

        Dim empresa As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)

        ' Only the first row of TblEmpresa is used, so a company id with no loaded row fails here.
        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Fills the report at processing time, using IdEmpresa and AnnoFiscal as they are currently
    ''' set on this instance.
    ''' </summary>
    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, not this definition, so the data must be set on
        ' it for this run.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim servicioTrabajo As audConfiguracionEmpresa.IaudConfiguracionEmpresa = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                Com.Alvozo.LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)

        Dim daoTrabajo As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria
        Dim ds As DataSet = _
            daoTrabajo.ReporteTrabajoSeleccionado(IdEmpresa, AnnoFiscal)

        ' The name "Table" is the one DataMember refers to below, so the two strings must change
        ' together.
        Dim tablaDatos As New DataTable("Table")

        ' Merge copies the schema and rows of the query's first table into the named table.
        tablaDatos.Merge(ds.Tables(0))

        ' Assign the result to the report model
        processingReport.DataMember = "Table"
        processingReport.DataSource = tablaDatos
    End Sub

    ''' <summary>
    ''' This function and the ones below return fixed strings from the Idioma resources, resolved
    ''' for the resource culture at call time.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function ReporteTrabajoAuditoria() As String
        Return My.Resources.Idioma.ReporteTrabajoAuditoriaSeleccionados
    End Function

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
        Dim servicio As Configuracion.IConfiguracionEmpresa = _
           Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                  Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)

        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida()


        ' The localized label and the first row's nombreEmpresa are joined by one space.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
