' Shows a consolidated audit-work report for one company and fiscal period, filtered by an
' economic sector picked in a dropdown. The first request builds the header menu, fills the sector
' list and the company name, and stores the company id in lblIdEmpresa for postbacks. On every
' request, and again when the sector changes, the selected sector drives a data query that reveals
' either the configured report panel or the lblNo message.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Reportes
Imports System.Web
Imports System.Web.UI.WebControls

Partial Class ProgramacionTrabajosAuditoriaporEmpresa
    Inherits BasePage

    ''' <summary>
    ''' Rebuilt on each request because the page object lasts only one request; after the first load
    ''' it comes back from lblIdEmpresa.
    ''' </summary>
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim encab As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' Carries the company, fiscal period and user on to the menu links; with IdEmpresa=5,
            ' PeriodoFiscal=3 and idUsuario=9 it reads
            ' ?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=3&idUsuario=9.
            Dim rutaOriginal As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            encab.CargarMenuPlaneacionAnualExternas("040201", 8, rutaOriginal, CInt(Request.Item("PeriodoFiscal")), CInt(Request.Item("IdEmpresa")))
            encab.RutaPagina("0402010303", rutaOriginal)

            ' Bound only on the first load, so view state keeps items and selection on postbacks;
            ' after binding the first sector is selected, so the report block below runs at once.
            ConsultarSectoresEconomicos(CInt(Request.Item("IdEmpresa")))

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))

                CargarNombreEmpresa(idEmpresa)
                lblIdEmpresa.Text = CStr(idEmpresa)
            End If

        End If
        ' The label's text survives postbacks in view state, so this restores the company id when
        ' the first-load branch is skipped.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If


        'Reporte Consolidado
        If drpSector.SelectedValue <> "" Then
            Dim reporte As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
            ' Filters by the selected sector id, the fiscal period and the company; the final 0
            ' matches the IdEmpresaAuditada set on the viewer below.
            Dim resultado As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = reporte.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria(CInt(drpSector.SelectedValue), CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")), 0)
            If resultado.Tables(0).Rows.Count > 0 Then
                Me.PanelReporte.Visible = True
                Me.lblNo.Visible = False
                Dim rviewer As Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa)
                If Not IsNothing(Request.Item("IdEmpresa")) Then

                    rviewer.IdEmpresa = CInt(Request.Item("idEmpresa"))
                    rviewer.IdEmpresaAuditada = 0
                    rviewer.IdSector = CType(drpSector.SelectedValue, Integer)
                    rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
                    idEmpresa = CInt(Request.Item("IdEmpresa"))
                    rviewer.PageSettings.Landscape = True
                End If
            Else
                Me.PanelReporte.Visible = False
                Me.lblNo.Visible = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fetches the company through the service locator; when no row comes back, both name labels
    ''' are hidden instead of left blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim datosEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        If datosEmpresa.TblEmpresa.Count > 0 Then
            Me.lblNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            Me.lblNombreEmpresa.Visible = False
            Me.lblNomEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Items show the sector name and carry the sector id as value, which the report code parses
    ''' with CInt.
    ''' </summary>
    Protected Sub ConsultarSectoresEconomicos(ByVal idEmpresa As Integer)

        Dim daoSector As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoSectorEconomico
        Dim datos As Com.Alvozo.LogicaNegocio.DsSectorEconomico = daoSector.ConsultarSectorPlaneacionExternasPrograma(CInt(Request.Item("idEmpresa")), CInt(Request.Item("periodoFiscal")))

        Me.drpSector.DataSource = datos
        Me.drpSector.DataTextField = datos.TblSectorEconomico.nombreSectorColumn.ColumnName
        Me.drpSector.DataValueField = datos.TblSectorEconomico.idSectorColumn.ColumnName


        Me.drpSector.DataBind()

    End Sub

    ''' <summary>
    ''' Page_Load has already run this same block for the new selection before this handler fires on
    ''' the postback.
    ''' </summary>
    Private Sub drpSector_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSector.SelectedIndexChanged
        'Reporte Consolidado
        If drpSector.SelectedValue <> "" Then
            Dim reporte As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
            Dim resultado As Com.Alvozo.LogicaNegocio.DsTrabajoAudCandidato = reporte.ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria(CInt(drpSector.SelectedValue), CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")), 0)
            If resultado.Tables(0).Rows.Count > 0 Then
                Me.PanelReporte.Visible = True
                Me.lblNo.Visible = False
                Dim rviewer As Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.programaTrabajosAuditoriasporEmpresa)
                If Not IsNothing(Request.Item("IdEmpresa")) Then

                    rviewer.IdEmpresa = CInt(Request.Item("idEmpresa"))
                    rviewer.IdEmpresaAuditada = 0
                    rviewer.IdSector = CType(drpSector.SelectedValue, Integer)
                    rviewer.AnnoFiscal = CInt(Request.Item("PeriodoFiscal"))
                    idEmpresa = CInt(Request.Item("IdEmpresa"))
                    rviewer.PageSettings.Landscape = True
                End If
            Else
                Me.PanelReporte.Visible = False
                Me.lblNo.Visible = True
            End If
        End If
    End Sub
End Class
