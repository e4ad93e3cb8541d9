' Supplies a Telerik subreport listing the risk categories that apply to one study. Setting
' IdEmpresa or IdEstudio copies the value into the report parameter of the same name. When the
' report is processed, NeedDataSource reads the IdEstudio parameter, fetches that study's
' categories through the service locator and binds them as a table. The shared functions return
' localized captions from the Idioma resources or look up company, study and licence names.
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class SubReporteRiesgosCriticosAplicablesAlEGR
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Telerik raises NeedDataSource only while the report has no data source, so leaving it
        ' empty makes the handler below supply the data.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get

        Set(ByVal value As Integer)
            ' The parameter is written before the field, so if no "IdEmpresa" parameter exists the
            ' call throws and the field keeps its old value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Returns the nombreEmpresa of the first TblEmpresa row; an empty result makes the index
    ''' throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim srvEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio( _
                                            LocalizadorServicios.ConfiguracionEmpresa)

        Dim empresaProxy As DsEmpresa = srvEmpresa.CargarEmpresa(IdEmpresa)
        Return empresaProxy.TblEmpresa(0).nombreEmpresa

    End Function

    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function Subtitulo() As String
        Return My.Resources.Idioma.ClasesriesgoCriticas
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
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get

        Set(ByVal value As Integer)
            ' Same order as IdEmpresa: the "IdEstudio" report parameter is set first, then the
            ' field.
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Returns the nombreEstudio of the first TblEstudio row from the stage-one service; no row
    ''' means an exception.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim srvEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio( _
        LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim estudioProxy As DsEstudio = srvEstudio.CargarEstudio(IdEstudio)
        Return estudioProxy.TblEstudio(0).nombreEstudio

    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    'Funciones para cargar el reporte
    Private Sub ReporteRiesgosCriticosAplicablesAlEGR_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource

        Dim report As Telerik.Reporting.Processing.Report
        report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' The parameter is read from the processing instance as text, and CInt converts it at the
        ' service call, so a non-numeric value fails there.
        Dim _idEstudio As String = report.Parameters.Item("IdEstudio").ToString()
        Dim srvEstudioDos As ISistemaGestionRiesgosEtapaDos
        Dim dsCategoriasAplicablesPorEstudio As DsEstudioCategoria

        'Cargar proxy y llenar dataset
        srvEstudioDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        dsCategoriasAplicablesPorEstudio = srvEstudioDos.ReporteConsultarCategoriasPorEstudio(CInt(_idEstudio))

        ' Merge copies the schema and rows of TblEstudioCategoria into a standalone table named
        ' "Table", the name the DataMember below refers to.
        Dim tabla As New System.Data.DataTable("Table")
        tabla.Merge(dsCategoriasAplicablesPorEstudio.TblEstudioCategoria)

        report.DataMember = "Table"
        report.DataSource = tabla
    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Reads the company name from the first row of the first table of the acquired-licence query
    ''' and appends it after the localized licence label and a space.
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim DEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim dsEmpresa As DataSet = DEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
End Class
