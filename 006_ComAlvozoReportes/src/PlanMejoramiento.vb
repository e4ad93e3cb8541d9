' A Telerik report that lists the improvement-plan follow-up rows for one study. Setting
' IdEstudio, IdEmpresa, TipoSeguimiento or TipoResponsabilidad writes the value into the report
' parameter of the same name and keeps a copy in a backing field. When the report is processed,
' the NeedDataSource handler reads the IdEstudio, TipoSeguimiento and TipoResponsabilidad fields
' and loads rows through audDaoPlanSeguimiento. It also picks the header title from the follow-up
' code, so these properties must be set before rendering. The shared functions hold no state: they
' return localized labels from the Idioma resources or look up study, company and licence names.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Data
Partial Public Class PlanMejoramiento
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below the only place where data is bound.
        Me.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Each getter returns its backing field, not the report parameter, so a parameter value
    ''' changed elsewhere is not seen by the getters or by NeedDataSource.
    ''' </summary>
    Dim _idEstudio As Integer

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)

            ' The parameter is written before the field, so if that write throws, the field keeps
            ' its previous value.
            Call InicializarEstudio(value)
            _idEstudio = value

        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The string key must match a parameter declared in the report definition.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEmpresa As Integer

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)

            Call InicializarEmpresa(value)
            _idEmpresa = value

        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    Dim _tipoSeguimiento As String

    ''' <summary>
    ''' Only the codes "CI", "PC" and "PS" are recognized by EtapaSeguimiento and by the title
    ''' choice in NeedDataSource.
    ''' </summary>
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)

            Call InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value

        End Set
    End Property

    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    ''' <summary>
    ''' Maps a follow-up code to a localized stage name. Any other value, including Nothing, returns
    ''' an empty string. For example, "PS" gives the PruebasSustantivas text and "XX" gives "".
    ''' </summary>
    Public Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim EtapaRetorno As String = ""
        If TipoSeguimiento = "CI" Then
            EtapaRetorno = My.Resources.Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            EtapaRetorno = My.Resources.Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            EtapaRetorno = My.Resources.Idioma.PruebasSustantivas
        End If
        Return EtapaRetorno
    End Function

    Dim _tipoResponsabilidad As String


    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)

            Call InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value

        End Set
    End Property

    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' Resolves the stage-one service through the locator on every call, loads the study's dataset
    ''' and returns the first row's nombreEstudio. With no declared return type, the result is typed
    ''' Object. The study must exist, because an empty TblEstudio makes the row index fail.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dsTabla As LogicaNegocio.DsEstudio = Nothing
        Dim srvEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Nothing
        srvEstudio = DirectCast(LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        dsTabla = srvEstudio.CargarEstudio(idEstudio)
        Return dsTabla.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Takes a study id, not a company id, and returns nombreEmpresa from the same study row that
    ''' obtenerNombreEstudio reads.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim dsTabla As LogicaNegocio.DsEstudio = Nothing
        Dim srvEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Nothing
        srvEstudio = DirectCast(LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        dsTabla = srvEstudio.CargarEstudio(idEstudio)
        Return dsTabla.TblEstudio(0).nombreEmpresa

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

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function CargoRI() As String
        Return My.Resources.Idioma.CargoRI
    End Function

    Public Shared Function CargoAA() As String
        Return My.Resources.Idioma.CargoAA
    End Function

    Public Shared Function CargoRS() As String
        Return My.Resources.Idioma.CargoRS
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Returns the short form of the company-name label.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReportePlanMejoramiento() As String
        Return My.Resources.Idioma.ReportePlanMejoramiento
    End Function

    ''' <summary>
    ''' These three titles match the "CI", "PC" and "PS" codes, and NeedDataSource assigns them to
    ''' TxtTitMayor.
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
    ''' The sender is the processing instance of the report, not this definition, so data must be
    ''' bound on it. The query arguments still come from this instance's fields.
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim DaoPlanSeguimiento As audDaoPlanSeguimiento
        DaoPlanSeguimiento = New audDaoPlanSeguimiento
        Dim info As DataSet = DaoPlanSeguimiento.ReportePlanMejoramientoSeguimiento(Me.IdEstudio, Me.TipoSeguimiento, Me.TipoResponsabilidad)

        ' Only the first table of the DAO result is merged into a new table named "Table", so the
        ' DataMember set below always matches, whatever name the DAO gives its table.
        Dim dt As New DataTable("Table")
        dt.Merge(info.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

        ' For any other code, TxtTitMayor keeps the value it already has.
        If Me.TipoSeguimiento = "CI" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarCI()
        ElseIf Me.TipoSeguimiento = "PC" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPC()
        ElseIf Me.TipoSeguimiento = "PS" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPS()
        End If

    End Sub

    ''' <summary>
    ''' Runs the same query as NeedDataSource and returns True when its first table has at least one
    ''' row. Because no return type is declared, the Boolean comes back as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim DaoPlanSeguimiento As New audDaoPlanSeguimiento
        Dim hayInfo As Boolean
        Dim info As DataSet = DaoPlanSeguimiento.ReportePlanMejoramientoSeguimiento(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        If info.Tables(0).Rows.Count > 0 Then
            hayInfo = True
        Else
            hayInfo = False
        End If

        Return hayInfo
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
    ''' Builds the licence line from the Licencia label, a space and nombreEmpresa from the first
    ''' row of the first table in DaoEmpresa.LicenciaAdquirida. That dataset must contain at least
    ''' one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim SrvConfiguracion As LogicaNegocio.Configuracion.IConfiguracionEmpresa = Nothing
        SrvConfiguracion = LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)

        Dim empresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dt As DataSet = empresa.LicenciaAdquirida

        Return My.Resources.Idioma.Licencia & " " & dt.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
