Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Frecuencias de ocurrencia de amenazas de la empresa con su probabilidad.
''' </summary>
Partial Public Class ReporteFrecuenciaAmenaza
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below supply the rows on every run.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The handler reads the IdEmpresa report parameter, not _idEmpresa, so the setter writes the
    ''' parameter first; the getter only returns the last value set through this property.
    ''' </summary>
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

    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteFrecuenciaAmenaza
    End Function

    Public Shared Function Frecuencia() As String
        Return My.Resources.Idioma.Frecuencia
    End Function

    Public Shared Function FrecuenciaAnual() As String
        Return My.Resources.Idioma.FrecuenciaAnual
    End Function

    Public Shared Function Probabilidad() As String
        Return My.Resources.Idioma.Probabilidad
    End Function

    Private Sub ReporteFrecuenciaAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The parameter is turned into text and then passed to CInt: "12" becomes 12, while a
        ' non-numeric value makes CInt throw InvalidCastException.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()

        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DataSet = servicio.ConsultarFrecuenciaAmenaza(CInt(IdEmpresa))

        ' Only the first table of the result is copied, into a new table named "Table", which is
        ' the name DataMember selects; a DataSet with no tables makes Tables(0) throw.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
