' Builds a Telerik report listing the audit techniques selected for one company, study and stage.
' Each property setter first writes its value into the report parameter of the same name and then
' into a backing field. The NeedDataSource handler reads those fields to query DaoTecnicaAuditoria
' and binds the result. So IdEmpresa, IdEstudio and IdEtapa must be set before the report is
' processed. Shared functions supply localized captions from the Idioma resources, the study and
' company names, and a license line, while ExisteInfo runs the same query so callers can check for
' rows first.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing

Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria

Partial Public Class TecnicasSeleccionadas
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()

        '
        'The following call is required by the Telerik Report Designer 
        '
        Me.InitializeComponent()

        ' Leaving DataSource as Nothing lets Telerik raise NeedDataSource at processing time,
        ' which is where the data is actually loaded.
        Me.DataSource = Nothing
    End Sub

    'Report parameter IdEstudio
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated first so the report's visible parameter and the field read
            ' by the NeedDataSource handler hold the same value.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The key must match a parameter declared in the report definition; IdEmpresa and IdEtapa
        ' follow the same pattern below.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    'Report parameter IdEmpresa
    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    'Report parameter IdEtapa
    Dim _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return Me._idEtapa
        End Get
        Set(ByVal value As String)
            Me.InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the name comes back as Object. Only the first row of
    ''' TblEstudio is read, and an id with no row makes Item(0) throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim lsSistema As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim lsDthEstudio As DsEstudio = lsSistema.CargarEstudio(idEstudio)

        Return lsDthEstudio.TblEstudio.Item(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Although the parameter is a study id, the company name is read from that study's first row,
    ''' with a second full study load.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim lsSistema As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim lsDthEstudio As DsEstudio = lsSistema.CargarEstudio(idEstudio)

        Return lsDthEstudio.TblEstudio.Item(0).nombreEmpresa

    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function

    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteTecnicasSeleccionadas() As String
        Return My.Resources.Idioma.TecnicasSeleccionadasPC
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Requerimiento() As String
        Return My.Resources.Idioma.ReqArchivoPermanente
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Protected Sub TecnicasSeleccionadas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The data is bound to the processing instance passed as sender rather than to this
        ' definition object, so each render gets its own table.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim logicaTecnicaAuditoria As New DaoTecnicaAuditoria

        ' The fixed "C" and empty-string arguments match those in ExisteInfo, so both methods see
        ' the same rows.
        Dim dsTecnicasSeleccionada = logicaTecnicaAuditoria.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "C", IdEtapa, "")

        Dim dtTecnica As New DataTable("Table")

        ' Merge copies the first result table's rows and schema into a table named "Table", which
        ' is the name given as DataMember below.
        dtTecnica.Merge(dsTecnicasSeleccionada.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtTecnica
    End Sub

    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim ObjDaoTecnicas As New DaoTecnicaAuditoria
        Dim dsTecnicas As DataSet = ObjDaoTecnicas.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "C", IdEtapa, "")
        Dim bolExiste As Boolean

        ' One or more rows gives True and an empty table gives False, so a caller can skip
        ' rendering an empty report.
        If dsTecnicas.Tables(0).Rows.Count > 0 Then
            bolExiste = True
        Else
            bolExiste = False
        End If

        Return bolExiste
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

    ' Codigo de licencia
    Public Shared Function Licencia() As String

        Dim lsDaoConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoConfiguracionEmpresa As New DaoEmpresa
        Dim dsLicencia As DataSet = DaoConfiguracionEmpresa.LicenciaAdquirida

        ' This joins the caption, a space and the nombreEmpresa column of the first row from
        ' LicenciaAdquirida. A result with no rows makes Rows(0) throw.
        Licencia = My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
End Class
