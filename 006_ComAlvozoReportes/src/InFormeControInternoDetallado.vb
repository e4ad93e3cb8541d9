Imports Microsoft.VisualBasic
Imports System

Imports Telerik.Reporting
Partial Public Class InFormeControInternoDetallado
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source of its own, the detail section prints once, and each subreport gets
        ' its data from the three parameters.
        Me.DataSource = Nothing
    End Sub

    Private _idEtapa As String

    ''' <summary>
    ''' PROPIEDAD ETAPA
    ''' </summary>
    ''' <value>ID DE LA ETAPA A LA CUAL SE LE CONSOLIDARA EL RESUMEN DE CONTROL INTERNO</value>
    ''' <returns>VALOR DE LA ETAPA A CONSOLIDAR</returns>
    Public Property IdEtapa() As String
        Get
            ' Returns the stored field, so a value set directly on ReportParameters is not
            ' reflected here.
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The report parameter is written before the field, so if the "IdEtapa" lookup throws,
            ' the property keeps its old value. The subreports read this parameter, not the field.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' The name must match the parameter declared in InitializeComponent, which declares it
        ' without the Integer type the other two have.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _idEstudio As Integer
    ''' <summary>
    ''' PROPIEDAD IdEstudio
    ''' </summary>
    ''' <value>id del estudio para la cual se conculta el documento del sistema </value>
    ''' <returns>valor del Estudio a consultar, obligatorio para la conculta del documento.</returns>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Metodo que inicializa el report parameter que trabaja en conjunto con la propiedad IdEstudio
    ''' </summary>
    ''' <param name="IdEstudio">Parametro del reporte que trabaja en conjunto con la propiedad valor del Estudio a consultar</param>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' PROPIEDAD IdEmpresa
    ''' </summary>
    ''' <value>id de la empresa para la cual se routa el cliente</value>
    ''' <returns>valor de la empresa ingresada</returns>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Metodo que inicializa el report parameter que trabaja en conjunto con la propiedad IdEmpresa
    ''' </summary>
    ''' <param name="IdEmpresa">Parametro del reporte que trabaja en conjunto con la propiedad valor de la Empresa a consultar</param>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
End Class
