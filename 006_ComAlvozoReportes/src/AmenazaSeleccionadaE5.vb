' Builds a Telerik report of the selected threats for a study, with column headings and titles
' taken from the Idioma resources. Setting IdEmpresa or IdEstudio stores the value and also writes
' it into the report parameter of the same name. At render time the NeedDataSource handler loads
' rows for the current IdEstudio, replaces each row's "tipo" code with localized text, and binds a
' copy of the rows to the processing report. The shared functions return either a resource string
' or a name looked up by id through LocalizadorServicios.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Data
Imports Telerik.Reporting.Drawing.Shapes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class AmenazaSeleccionadaE5
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource stays Nothing so that Telerik raises NeedDataSource when the report is processed,
    ''' and that handler supplies the rows.
    ''' </summary>
    Sub New()
        ' The Me.InitializeComponent call is required for Visual Studio support.
        Me.InitializeComponent()

        ' Set the data source to null. Your report will populate the data source during runtime. 
        Me.DataSource = Nothing
    End Sub
    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the report parameter before it stores the field, so the parameter and the
    ''' property always get the same value on each assignment.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal Value As Integer)
            InicializarEmpresa(Value)
            Me._idEmpresa = Value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Gets the company configuration service, loads the company with this id and returns
    ''' nombreEmpresa from the first row of TblEmpresa. It has no As clause, so it returns Object,
    ''' and it fails if the lookup returns no rows.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim entidad As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Return entidad.TblEmpresa(0).nombreEmpresa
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
    ''' <summary>
    ''' NeedDataSource reads this property, so it must be set before the report is rendered or the
    ''' query runs for study 0.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            Me._idEstudio = Value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Works like NombreEmpresaActual, but goes through the stage-one risk management service and
    ''' reads the first TblEstudio row's nombreEstudio.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sistemaGestionRiesgos As ISistemaGestionRiesgosEtapaUno
        sistemaGestionRiesgos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim entidad As DsEstudio = sistemaGestionRiesgos.CargarEstudio(IdEstudio)
        Return entidad.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteAmenazaSitio() As String
        Return My.Resources.Idioma.AmenazaSeleccionadaSustantiva
    End Function
    ''' <summary>
    ''' Returns the same resource string as TituloMenorReporte.
    ''' </summary>
    Public Shared Function SubtituloReporteAmenazaSitio() As String
        Return My.Resources.Idioma.TituloMenorAmenazaE5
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

    ''' <summary>
    ''' Runs once per render, and the whole data load happens here.
    ''' </summary>
    Private Sub SitioAmenazaControl_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource


        Dim amenazas As New audDaoAmenazas
        ' Only the first table of the returned DataSet is used, and it must have a "tipo" column.
        Dim ds As DataSet = amenazas.ReporteSeleccionAmenazaSustantiva(IdEstudio, 5)
        ' Binding to the processing instance from sender, not to Me, changes only the report being
        ' rendered and leaves the definition untouched.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' Rows are rewritten in place, so the copy made below already has the translated text. A
        ' "tipo" value that matches no case, for example "Otro", is left as it is.
        For Each drEscenario As DataRow In ds.Tables(0).Rows()
            Select Case drEscenario.Item("tipo")
                Case "Control"
                    drEscenario.Item("tipo") = My.Resources.Idioma.Controlaverificar
                Case "Vulnerabilidad"
                    drEscenario.Item("tipo") = My.Resources.Idioma.Vulnerabilidades
                Case "Activo"
                    drEscenario.Item("tipo") = My.Resources.Idioma.ActivosImpactados
                Case "Escenario"
                    drEscenario.Item("tipo") = My.Resources.Idioma.EscenariosPresentar
                Case "Agente"
                    drEscenario.Item("tipo") = My.Resources.Idioma.AgentesGenerar
                Case "Segmento"
                    drEscenario.Item("tipo") = My.Resources.Idioma.Segmentos
                Case "Dependencia"
                    drEscenario.Item("tipo") = My.Resources.Idioma.DependenciasPresentar
                Case "Incidente"
                    drEscenario.Item("tipo") = My.Resources.Idioma.Incidentes
            End Select
        Next
        ' Merging into an empty table copies the schema and the rows, and the name "Table" matches
        ' the DataMember set next.
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = ("Table")
        processingReport.DataSource = dt

    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function TituloMenorReporte() As String
        Return My.Resources.Idioma.TituloMenorAmenazaE5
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
    ''' <summary>
    ''' Reads the licensed company from DaoEmpresa.LicenciaAdquirida and appends its nombreEmpresa
    ''' after the Licencia label with one space, so a label "L" and a name "N" give "L N". It fails
    ''' if the first table has no rows.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New DaoEmpresa
        Dim ds As DataSet
        ds = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
