' Telerik report whose company id, when set, is also written into the report's "IdEmpresa"
' parameter, so the report and the property hold the same value. A shared helper gets a company's
' name through the service locator's company configuration service. The agent id is only stored.
Imports System.Resources
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Partial Public Class ReporteSegmentos
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Runs after InitializeComponent, so no data source set during setup remains.
        Me.DataSource = Nothing
    End Sub

#Region "Parámetros"
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field is stored.
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = DirectCast(Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim ds As Alvozo.LogicaNegocio.DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row, so the loaded company table must have at least one
        ' row.
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    Private _idAgente As Integer
    Public Property IdAgente() As Integer
        Get
            Return Me._idAgente
        End Get
        Set(ByVal Value As Integer)
            Me._idAgente = Value
        End Set
    End Property
#End Region


End Class
