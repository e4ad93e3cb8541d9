' Builds a Telerik summary report of the threats and controls to verify for one study. Setting
' IdEmpresa or IdEstudio writes the value into the report parameter of the same name and stores it
' in a backing field. When the report runs, the NeedDataSource handler reads the IdEstudio field.
' It then loads rows, replaces the "Control" and "Escenario" type values with localized captions,
' and binds the result as a table named "Table". The remaining shared functions return localized
' label texts, and a few of them look up company, study or license names through data services.
' IdEstudio must be set before the report is processed.
Imports System.Data
Imports System.Data.SqlClient
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl


Partial Public Class SitioAmenazaControlResumido
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Clearing DataSource leaves the report with no bound data, so Telerik raises
        ' NeedDataSource at render time and the handler below supplies the rows.
        Me.DataSource = Nothing
    End Sub

#Region "Parametros"

#Region "Parametro Empresa"
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so if that write throws, the field
            ' keeps its previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is Object. The method reads only the first row of
    ''' the loaded table, so the company must exist or the indexing fails.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim nombreEmpresa As DsEmpresa
        nombreEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Return nombreEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
#End Region

#Region "Parametro Estudio"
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
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Same pattern as NombreEstudioActual's company counterpart: the study name comes from the
    ''' first row only, so an unknown IdEstudio leaves the table empty and row 0 fails.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim estudio As DsEstudio
        Dim estudioL As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        estudioL = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = estudioL.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

#End Region

#End Region

#Region "Textos"

#Region "Titulo del reporte"
    Public Shared Function ReporteAmenazaSitio() As String
        Return My.Resources.Idioma.ReporteAmenazasyControlesverificarResumen
    End Function
#End Region

#Region "SubTitulo del reporte"
    Public Shared Function SubtituloReporteAmenazaSitio() As String
        Return My.Resources.Idioma.TituloMenorAmenazaPC
    End Function
#End Region

#Region "Tipo de Riesgo"
    Public Shared Function TipoRiesgo() As String
        Return My.Resources.Idioma.TipoRiesgo
    End Function
#End Region

#Region "FrecuenciaOcurrencia"
    Public Shared Function FrecuenciaOcurrencia() As String
        Return My.Resources.Idioma.FrecuenciaOcurrencia
    End Function
#End Region

#Region "Riesgo inherente"
    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function
#End Region

#Region "Proteccion Existente"
    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
#End Region

#Region "Rango de perdida"
    Public Shared Function RangoPerdida() As String
        Return My.Resources.Idioma.ImpactoeconomicoEstimado
    End Function

#End Region

#Region "Consecuencias organizacion"
    Public Shared Function ConsecuenciasOrganizacion() As String
        Return My.Resources.Idioma.Impactooperacionalestimado
    End Function

#End Region

#End Region

#Region "Datasource"
    Private Sub SitioAmenazaControlResumido_NeedDataSource(sender As System.Object, e As System.EventArgs) Handles Me.NeedDataSource
        'Creo el ejecutar auditoria
        Dim auditoria As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAmenazas
        ' The study comes from the IdEstudio field, not from the report parameter, together with a
        ' fixed code argument.
        Dim informacion As DataSet = auditoria.SitioAmenazaReporteResumido(IdEstudio, "040406")
        ' Binding is done on the processing instance received as sender, not on this report
        ' definition.
        Dim report As Telerik.Reporting.Processing.Report = sender
        Dim amenaza As DataRow
        For Each amenaza In informacion.Tables(0).Rows
            ' Rows are changed in place before copying. Any "tipo" value other than the two cases
            ' keeps its original text.
            Select Case amenaza("tipo")
                Case "Control"
                    amenaza("tipo") = My.Resources.Idioma.Controlaverificar
                Case "Escenario"
                    amenaza("tipo") = My.Resources.Idioma.EscenariosPresentar
            End Select
        Next

        ' Merge copies both the schema and the rows into a new table. Its name "Table" must match
        ' the DataMember set below so the report finds its data.
        Dim data = New DataTable("Table")
        data.Merge(informacion.Tables(0))
        report.DataMember = "Table"
        report.DataSource = data

    End Sub
#End Region

#Region "Etiquetas Emergentes"

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function TituloMenorReporte() As String
        Return My.Resources.Idioma.TituloMenorAmenazaPC
    End Function

    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    Public Shared Function descripcionAmenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function riesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function

#End Region

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = daoEmpresa.LicenciaAdquirida
        ' The text is the localized license label, a space, then nombreEmpresa from the first row
        ' of the first table. With label "Licencia" and name "X", the result is "Licencia X". An
        ' empty result table makes the row lookup fail.
        Return (My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa"))
    End Function

End Class
