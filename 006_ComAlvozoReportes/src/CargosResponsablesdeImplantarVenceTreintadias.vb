' Builds a Telerik report whose rows come from a plan-tracking data-access query filtered by study
' id, tracking type and responsibility type. Setting the IdEstudio, IdEmpresa, TipoSeguimiento and
' TipoResponsabilidad properties writes both a backing field and the same-named report parameter.
' When the report is processed, the NeedDataSource handler reads IdEstudio, TipoSeguimiento and
' TipoResponsabilidad, so they must be set first. The handler loads the rows and picks the title
' from the tracking type. Shared functions supply localized label text, study and company names,
' license text, and a row check that runs the same query.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Partial Public Class CargosResponsablesdeImplantarVenceTreintadias
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source assigned at design time, Telerik raises NeedDataSource during
        ' processing, and the handler below supplies the rows.
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Integer
    ''' <summary>
    ''' The setter writes the report parameter before the field. The getter returns only the field,
    ''' so a parameter changed by other code is not reflected here.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The name passed to ReportParameters must match a parameter defined for this report.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return Me._tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            Me._tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub
    Private _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return Me._tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            Me._tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub
   ''' <summary>
   ''' The function has no As clause, so it returns Object. It reads the first study row, and an
   ''' empty TblEstudio fails on index 0.
   ''' </summary>
   Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim result As DsEstudio
        Dim objeto As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        result = objeto.CargarEstudio(idEstudio)
        Return result.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' It takes a study id, not a company id, and reads the company name from the same study load
    ''' used for the study name.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim result As DsEstudio
        Dim objeto As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        result = objeto.CargarEstudio(idEstudio)
        Return result.TblEstudio(0).nombreEmpresa
    End Function
#Region "Idioma"
    ''' <summary>
    ''' The functions in this region return strings from My.Resources.Idioma, so the text follows
    ''' the resource culture in effect when they are called.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    Public Shared Function FechaCompromisoAuditor() As String
        Return My.Resources.Idioma.FechaCompromisoAuditor
    End Function
    Public Shared Function FechaCompromisoSupervisor() As String
        Return My.Resources.Idioma.FechaCompromisoSupervisor
    End Function

    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function
    Public Shared Function Cargo() As String
        Return My.Resources.Idioma.Cargo
    End Function
    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.Responsable
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' This returns the short form of the company-name label.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteResponsablesImplantar() As String
        Return My.Resources.Idioma.RecomendacionesCargoAVencerTreintaDias
    End Function
    Public Shared Function TitMayorReporteResponsablesImplantarCI() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesCI
    End Function
    Public Shared Function TitMayorReporteResponsablesImplantarPC() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPC
    End Function
    Public Shared Function TitMayorReporteResponsablesImplantarPS() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPS
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
#End Region
    ''' <summary>
    ''' The sender is the processing instance of the report. The data is assigned to that instance
    ''' rather than to this definition object.
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao As New audDaoPlanSeguimiento()
        Dim dts As DataSet
        Dim dt As New DataTable("Table")


        ' Only study, tracking type and responsibility type are passed to the query, so IdEmpresa
        ' does not filter these rows.
        dts = dao.ReporteCargosEncargadosImplantarRecomendacionVenceTreintadias(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        ' Merging into the empty table copies the schema and rows of the first result table into a
        ' table named "Table", which matches the DataMember set next.
        dt.Merge(dts.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
     
        ' "CI", "PC" and "PS" each choose a different title. Any other value, including Nothing,
        ' leaves TxtTitMayor with its designer value.
        If TipoSeguimiento = "CI" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarCI()
        ElseIf TipoSeguimiento = "PC" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPC()
        ElseIf TipoSeguimiento = "PS" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPS()
        End If

    End Sub
    ''' <summary>
    ''' It runs the same query as NeedDataSource without building the report and returns a Boolean
    ''' boxed as Object. For example, a first table with 0 rows gives False, and one with 3 rows
    ''' gives True.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim existe As Boolean
        Dim dao As New audDaoPlanSeguimiento()
        Dim dts As DataSet
        dts = dao.ReporteCargosEncargadosImplantarRecomendacionVenceTreintadias(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        If dts.Tables(0).Rows.Count > 0 Then
            existe = True
        Else
            existe = False
        End If
        Return existe
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
     Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' The label is joined to the nombreEmpresa column of the first row returned by
    ''' LicenciaAdquirida with a single space. An empty result table fails at Rows(0).
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim result2 As DataSet
        Dim objeto2 As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dao2 As New ConfiguracionEmpresa.DaoEmpresa()
        result2 = dao2.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & result2.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
