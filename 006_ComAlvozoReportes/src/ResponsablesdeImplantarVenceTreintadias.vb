' Defines a Telerik report that lists, for one study, the people responsible for implementing
' recommendations, filtered by a follow-up type and a responsibility type. Callers set IdEstudio,
' TipoSeguimiento and TipoResponsabilidad before rendering. Each setter also copies its value into
' the report parameter of the same name. When Telerik asks for data, the NeedDataSource handler
' reads those properties, queries audDaoPlanSeguimiento, binds the rows and picks the main title.
' The shared functions feed report expressions with localized labels from the Idioma resource and
' with the study, company and licence names.
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class ResponsablesdeImplantarVenceTreintadias
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' The data source is cleared so that Telerik raises NeedDataSource at processing time, where
    ''' the rows are loaded from the current property values.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Int32
    ''' <summary>
    ''' The setter writes the report parameter first and then the field, so the two stay equal when
    ''' the value is set through this property. It relies on a report parameter named IdEstudio
    ''' existing.
    ''' </summary>
    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Int32)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        CType(ReportParameters("IdEstudio"), Telerik.Reporting.ReportParameter).Value = IdEstudio
    End Sub

    Private _idEmpresa As Int32
    ''' <summary>
    ''' This value is stored and pushed to its parameter, but the data query in NeedDataSource does
    ''' not read it.
    ''' </summary>
    Public Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Int32)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        CType(ReportParameters("IdEmpresa"), Telerik.Reporting.ReportParameter).Value = IdEmpresa
    End Sub

    Private _tipoSeguimiento As String
    ''' <summary>
    ''' This value is passed to the query and also selects the main title. CI, PC and PS each have a
    ''' title; other values keep the designed title.
    ''' </summary>
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            Me.InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        CType(ReportParameters("TipoSeguimiento"), Telerik.Reporting.ReportParameter).Value = TipoSeguimiento
    End Sub


    Private _tipoResponsabilidad As String
    ''' <summary>
    ''' This value is passed unchanged as the third argument of the query.
    ''' </summary>
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            Me.InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        CType(ReportParameters("TipoResponsabilidad"), Telerik.Reporting.ReportParameter).Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' There is no As clause, so the result is typed Object. It loads the study through the service
    ''' locator and reads its first row, so an empty TblEstudio fails at Item(0).
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim sistemaGestion As ISistemaGestionRiesgosEtapaUno
        sistemaGestion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = sistemaGestion.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEstudio
    End Function
    ''' <summary>
    ''' The argument is a study id, not a company id. The company name is read from the first row of
    ''' that study's TblEstudio.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim sistemaGestion As ISistemaGestionRiesgosEtapaUno
        sistemaGestion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim ds As DsEstudio
        ds = sistemaGestion.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEmpresa

    End Function
    ''' <summary>
    ''' Each of these label functions returns one entry of the Idioma resource for the report's text
    ''' boxes.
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


    Public Shared Function Areaorganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.Responsable
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteResponsablesImplantar() As String
        Return My.Resources.Idioma.Recomendacionesimplantaratreintadias
    End Function
    ''' <summary>
    ''' The three title functions are chosen by TipoSeguimiento in the NeedDataSource handler.
    ''' </summary>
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

    ''' <summary>
    ''' The processing report passed as sender is bound here, not the definition object, so the data
    ''' applies to this rendering.
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim Dao As New audDaoPlanSeguimiento

        ' The rows are merged into a new table named "Table" so that the DataMember set below
        ' matches the table's name. Only the first table of the returned DataSet is used.
        Dim _datos As New System.Data.DataTable("Table")

        Dim ds = Dao.ReporteEncargadosImplantarRecomendacionVenceTreintadias(Me.IdEstudio, Me.TipoSeguimiento, Me.TipoResponsabilidad)

        _datos.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = _datos


        ' For example, "PC" selects the PlaneacionSeguimientoRecomendacionesPC text. The
        ' comparison is case-sensitive, so "pc" leaves the designed title.
        If TipoSeguimiento = "CI" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarCI()
        ElseIf TipoSeguimiento = "PC" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPC()
        ElseIf TipoSeguimiento = "PS" Then
            TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPS()
        End If


    End Sub
    ''' <summary>
    ''' Runs the same query as the report, so callers can skip rendering when it would be empty.
    ''' Zero rows return False and one or more return True, typed as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim Dao As New audDaoPlanSeguimiento

        Dim ds = Dao.ReporteEncargadosImplantarRecomendacionVenceTreintadias(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        Dim bExisteInfo As Boolean

        If ds.Tables(0).Rows.Count > 0 Then
            bExisteInfo = True
        Else
            bExisteInfo = False
        End If

        Return bExisteInfo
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
    ''' The result joins the Licencia label, a space and nombreEmpresa from the first row of
    ''' LicenciaAdquirida. If that label were "Licencia" and the name "Acme", the result would be
    ''' "Licencia Acme". No licence row makes Rows(0) fail.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim lDao As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        lDao = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)


        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida


        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
