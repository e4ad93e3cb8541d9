Imports Telerik.Reporting
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria


Partial Public Class TipoAuditoria
    Inherits Telerik.Reporting.Report

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The DataSource stays Nothing so that Telerik raises NeedDataSource at render time, where
        ' the data is loaded.
        Me.DataSource = Nothing
    End Sub
    Dim _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return Me._annoFiscal
        End Get
        Set(ByVal value As Integer)
            'Manejo del valor
            InicializarAnnoFiscal(value)
            Me._annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        ' The parameter name must match Parameters.AnnoFiscal in the period text box.
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            'Manejo del valor
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Dim _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            'Manejo del valor
            Me.ReportParameters("IdTipoAuditoria").Value = value
            Me._idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' Setting IdEmpresa also copies the current IdTipoAuditoria into its parameter, so if
        ' IdEmpresa is set first, that parameter briefly holds the old value (0 on a new report)
        ' until IdTipoAuditoria is set.
        Me.ReportParameters("IdTipoAuditoria").Value = Me.IdTipoAuditoria
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The query uses the IdTipoAuditoria property, not the report parameter. The table name
    ''' "Table" must match DataMember, and the merged rows must carry idTipoAuditoria,
    ''' nombreAuditoria and descripcionAuditoria for the detail text boxes.
    ''' </summary>
    Private Sub ReporteAmenazas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        'RECUPERAMOS LA INSTANCIA DEL INFORME
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        'SE RECUPERA EL OBJETO DE NEGOCIO POR MEDIO LA TABLA DE SERVICIOS       
        Dim TipoAuditoriaOperacion As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

        'METODO HACIA EL DATASET
        Dim tiposauditoriasDataSet As DsTiposAuditoria = TipoAuditoriaOperacion.ConsultarTipoauditoriaPorId(Me.IdTipoAuditoria)

        'CREAMOS LA DATATABLE QUE ES UN ARREGLO DE TABLAS, COMO NO PUEDO TRABAJAR EN MEMORIA UTILIZO LA MISMA DEFINICIÓN 
        'QUE DE MI DATASET EN TIEMPO DE DISEÑO LUEGO LA ASIGNO AL REPORTE
        Dim tabla As New DataTable("Table")

        'ANEXAMOS EL CONTENIDO DE MI CONSULTA REALIZADA ANTERIOREMTE EN MI OBJETO DE NEGOCIO A MI DATATABLE           
        tabla.Merge(tiposauditoriasDataSet.TipoAuditoria)

        'DATAMEMBER REFIERE AL NOMBRE CON EL CUAL SE CREO EL DATASET EN @TIEMPO DE DISEÑO                
        processingReport.DataMember = "Table"

        'ASIGNAMOS AL DATASOURCE NUESTRA ESTRUCTURA DE DATOS ALMACENADOS EN MEMORIA
        processingReport.DataSource = tabla
    End Sub

    ''' <summary>
    ''' The report expressions call these Shared functions by name, so renaming one breaks its text
    ''' box expression.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim daoPlanAnualAuditoria As AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim daoPlanAnual As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        daoPlanAnualAuditoria = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = daoPlanAnualAuditoria.ConsultarAnnoFiscal(AnnoFiscal)
        ' Only the first row is read, and an empty result throws. The text is FechaInicio, a
        ' hyphen, then FechaFin.
        Return ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        'SE RECUPERA EL OBJETO DE NEGOCIO POR MEDIO LA TABLA DE SERVICIOS
        Dim EmpresaOperacion As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        'METODO HACIA EL DATASET
        Dim empresasDataSet As DsEmpresa = EmpresaOperacion.CargarEmpresa(IdEmpresa)
        ' The first row is used, and an unknown IdEmpresa with no rows throws.
        Return empresasDataSet.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function ReporteTipoAuditoria() As String
        Return My.Resources.Idioma.ReporteTiposAuditoria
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
        Dim EmpresaOperacion As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida()
        ' The licence label, a space, then nombreEmpresa from the first row; no rows throws.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
