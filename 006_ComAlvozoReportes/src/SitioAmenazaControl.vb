' Builds a Telerik threat-by-site report for one study. Setting IdEmpresa or IdEstudio copies the
' value into the matching report parameter. When the report runs, NeedDataSource loads the rows
' for the current IdEstudio, replaces each known "tipo" key with a localized label, and binds the
' result. The shared functions return localized text from the Idioma resources. Two of them,
' NombreEmpresaActual and NombreEstudioActual, look up names through service interfaces instead.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class SitioAmenazaControl
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Holds the value last assigned through IdEmpresa. The report parameter of the same name is
    ''' updated in the same setter.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Sub New()
        Me.InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the event handler the only source of data.
        Me.DataSource = Nothing
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field is stored. The report must define a
            ' parameter named "IdEmpresa", or the lookup in InicializarEmpresa fails and the field
            ' keeps its old value.
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' With no declared return type, this returns Object. It reads only the first TblEmpresa row,
    ''' so an id that loads no rows throws instead of returning an empty name.
    ''' </summary>
    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim ConfiguracionEmpresa As IConfiguracionEmpresa
        ConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dataSet As DsEmpresa
        dataSet = ConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        Return dataSet.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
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
            ' Follows the same order as IdEmpresa: the "IdEstudio" report parameter is set first,
            ' then the field.
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Takes only the first TblEstudio row. An unknown study id therefore raises an index error.
    ''' </summary>
    Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sgr As ISistemaGestionRiesgosEtapaUno
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sgr.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteAmenazaSitio() As String
        Return My.Resources.Idioma.ReporteSitioPrueba
    End Function
    Public Shared Function SubtituloReporteAmenazaSitio() As String
        Return My.Resources.Idioma.TituloMenorAmenazaPC
    End Function

    Public Shared Function TipoRiesgo() As String
        Return My.Resources.Idioma.TipoRiesgo
    End Function
    Public Shared Function FrecuenciaOcurrencia() As String
        Return My.Resources.Idioma.FrecuenciaOcurrencia
    End Function
    Public Shared Function RiesgoInherente() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function
    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
    Public Shared Function RangoPerdida() As String
        Return My.Resources.Idioma.ImpactoeconomicoEstimado
    End Function
    Public Shared Function ConsecuenciasOrganizacion() As String
        Return My.Resources.Idioma.Impactooperacionalestimado
    End Function

    Private Sub SitioAmenazaControl_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoAmenaza As New audDaoAmenazas
        ' Loads data with the study id held in the field at render time, so IdEstudio must be set
        ' before the report is processed. The fixed code string is passed through unchanged.
        Dim ds As DataSet = daoAmenaza.SitioAmenazaReporte(Me.IdEstudio, "040406")
        ' Binding to the processing instance from sender affects only this rendering, not the
        ' report definition.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)

        For Each dr As DataRow In ds.Tables(0).Rows

            ' Compares the cell value with each string and rewrites the row in place. Values that
            ' match no case, including DBNull, keep their original text.
            Select Case dr("tipo")

                Case "Control"
                    dr("tipo") = My.Resources.Idioma.Controlaverificar
                Case "Vulnerabilidad"
                    dr("tipo") = My.Resources.Idioma.Vulnerabilidades
                Case "Activo"
                    dr("tipo") = My.Resources.Idioma.ActivosImpactados
                Case "Escenario"
                    dr("tipo") = My.Resources.Idioma.EscenariosPresentar
                Case "Agente"
                    dr("tipo") = My.Resources.Idioma.AgentesGenerar
                Case "Segmento"
                    dr("tipo") = My.Resources.Idioma.Segmentos
                Case "Dependencia"
                    dr("tipo") = My.Resources.Idioma.DependenciasPresentar
                Case "Incidente"
                    dr("tipo") = My.Resources.Idioma.Incidentes
            End Select


        Next
        ' Merge copies the schema and the edited rows into a new table. Its name "Table" matches
        ' the DataMember set on the next line, which the report uses to find its data.
        Dim table As New DataTable("Table")
        table.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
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
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function Licencia() As String
        Dim ConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoConfigEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoConfigEmpresa.LicenciaAdquirida()
        ' Appends a space and the nombreEmpresa value from the first row returned by
        ' LicenciaAdquirida. If that call returns no rows, this line throws.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
