' Builds a Telerik subreport that lists the threats linked to one control within a study. The
' IdEmpresa and IdEstudio setters copy each value into the report parameter of the same name
' before storing it in a backing field. IdControl is read only from the parameters at processing
' time. Because the constructor clears DataSource, the NeedDataSource handler runs during
' processing and loads the rows through the threats DAO. The shared functions return localized
' labels or look up company, study and license names.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Partial Public Class SubReporteAmenazasporControl
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource during processing, and that is
        ' where the rows are loaded.
        Me.DataSource = Nothing
        
    End Sub
    ''' <summary>
    ''' Encapsulamiento de Empresa
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal valor As Integer)
            ' The report parameter is written before the field, so if setting the parameter fails,
            ' the field keeps its old value.
            Me.InicializarEmpresa(valor)
            _idEmpresa = valor
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        ' Only the first row is read, so an empty result throws instead of returning nothing.
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function
    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.AmenazasImpactoControl
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function
    ''' <summary>
    ''' Encapsulamiento de Estudio
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal valor As Integer)
            ' Uses the same order as IdEmpresa: the parameter is set first, then the field.
            Me.InicializarEstudio(valor)
            _idEstudio = valor
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Retorna titulo del reporte
    ''' </summary>
    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    Private Sub SubReporteAmenazasporControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim amenaza As AccesoDatosImpl.audEjecutarAuditoria.audDaoAmenazas
        Dim datos As System.Data.DataSet
        Dim IdEstudio As String
        Dim IdControl As String
        ' The sender is the processing instance, so the parameters are read and the data is bound
        ' there, not on the report definition.
        Dim instanceReport = CType(sender, Telerik.Reporting.Processing.Report)
        IdEstudio = instanceReport.Parameters("IdEstudio").ToString()
        IdControl = instanceReport.Parameters("IdControl").ToString()
        amenaza = New AccesoDatosImpl.audEjecutarAuditoria.audDaoAmenazas()
        ' Both parameter values pass through text before CInt, so a missing or non-numeric value
        ' throws here.
        datos = amenaza.AmenazasporcontrolPruebasdeCumplimiento(CInt(IdEstudio), CInt(IdControl))
        Dim secondTable = New DataTable("Table")
        ' Merging copies the first result table into a new table named "Table". This matches the
        ' DataMember set next, whatever the source table is called.
        secondTable.Merge(datos.Tables(0))
        instanceReport.DataMember = "Table"
        instanceReport.DataSource = secondTable
    End Sub
    ''' <summary>
    ''' Retorna FechaReporte
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim data As DataSet = ds.LicenciaAdquirida()
        ' The label and the name are joined with a single space, and the first row of the first
        ' table must exist.
        Return My.Resources.Idioma.Licencia & " " & data.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
