' Defines a Telerik subreport that lists the control objectives impacted by one threat within a
' study. Setting IdEmpresa or IdEstudio copies the value into the matching report parameter before
' storing it. At processing time, NeedDataSource reads the IdEstudio and IdAmenaza parameters and
' queries the DAO. It then binds the first result table under the member name "Table". Shared
' functions return localized captions from the Idioma resources, plus company, study and license
' names loaded through the service locator or a DAO.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.Reportes.My.Resources
Partial Public Class SubReporteObjetivosporAmenaza : Inherits Telerik.Reporting.Report


    Dim _idEmpresa As Integer

    Public Sub New()
        InitializeComponent()

        ' With no data source set, the data is supplied only when the NeedDataSource handler runs.
        Me.DataSource = Nothing


    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            'Inicializar la empresa del usuario activo
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim config As IConfiguracionEmpresa = _
            LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.ConfiguracionEmpresa)
        ' Reads the first row of TblEmpresa, so the company lookup must return at least one row.
        Return config.CargarEmpresa(IdEmpresa).TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function TituloPrincipal() As String
        Return Idioma.alcanceTablaCIDetallado
    End Function
    Public Shared Function Objetivos() As String
        Return Idioma.ObjetivosControlImpactadosAmenaza
    End Function
    Public Shared Function Pagina() As String
        Return Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return Idioma.Descripcion
    End Function

    Public Shared Function NombreEmpresa() As String
        Return Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return Idioma.NombreEstudioCompleto
    End Function

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            'Inicializar la Estudio del usuario activo
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEstudio As Integer
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim Estudio As ISistemaGestionRiesgosEtapaUno
        Estudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsRegreso As DsEstudio = Estudio.CargarEstudio(IdEstudio)
        ' Reads the first row of TblEstudio, so the study must exist.
        Return dsRegreso.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return Idioma.ReporteRiesgosAplicablesAlEGR
    End Function
    Private Sub SubReporteObjetivosporAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        ' The sender is the processing instance, so the parameters are read from it and the
        ' binding is applied to it, not to this definition.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        ' Both parameters are converted to text and passed to the DAO as strings.
        Dim idEstudioTexto As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idamenaza As String = processingReport.Parameters("IdAmenaza").ToString()
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoObjetivosControlE6
        Dim ds As System.Data.DataSet = dao.ObjetivosdeControlporAmenaza(idEstudioTexto, idamenaza)
        Dim tabla = New DataTable("Table")
        ' Merge copies the first table's schema and rows into a table named "Table", which matches
        ' the DataMember set next.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla

    End Sub
    Public Shared Function FechaReporte() As String
        Return Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim config As IConfiguracionEmpresa = _
            LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.ConfiguracionEmpresa)
        Dim d As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim l As DataSet
        l = d.LicenciaAdquirida
        ' The text is the localized license caption, a space, and nombreEmpresa from the first row
        ' of the first LicenciaAdquirida table.
        Return Idioma.Licencia & " " & l.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
End Class
