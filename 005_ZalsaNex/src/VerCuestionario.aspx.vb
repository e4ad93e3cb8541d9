' Shows the questionnaire-answers report for one audit type of a company in a fiscal period, with
' all inputs taken from the query string. On the first request it builds the master page's
' planning menu and breadcrumb and fills the company name, the audit-type list and the
' fiscal-period label. On every request, postbacks included, it reads the company id back from a
' label and, when an audit type is selected, looks up its risk factors. If factors exist it passes
' parameters to the report; otherwise it shows a "no factor" message. The dropdown change handler
' repeats that check using a different factor query.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.Reportes
Imports Telerik.Reporting.Report
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.ReportViewer.WebForms
Imports Telerik.WebControls

Public Class VerCuestionario
    Inherits BasePage

    ''' <summary>
    ''' Page fields are rebuilt on each request, so this value is restored from lblIdEmpresa on
    ''' every load.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idTipoAuditoria As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim objM As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query string goes to both the menu and the breadcrumb, so their links keep
            ' the company, period and user, and flag the planning module.
            Dim auxCadena As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")

            objM.CargarMenuPlaneacionAnualInternas("040202", etunidadMedida.cuestionario_abierto, auxCadena, Request("PeriodoFiscal"), Request("IdEmpresa"))

            objM.RutaPagina("0402020102", auxCadena)

            ' Without IdEmpresa nothing is bound, so the dropdown has no selected value and the
            ' report block below is skipped too.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                CargarTipoAuditorias()
                lblIdEmpresa.Text = idEmpresa
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If
        End If

        ' lblIdEmpresa holds the company id across postbacks through view state.
        If Me.lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If Me.drpTipoAuditoria.SelectedValue <> "" Then

            Dim ventana As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)

            idTipoAuditoria = Me.drpTipoAuditoria.SelectedValue
            Dim dsFactorRiesgoTipoAuditoria As DsFactorRiesgoProcesoAuditado

            ' The factor query takes the audit type from the request rather than from
            ' idTipoAuditoria; the two agree because CargarTipoAuditorias sets the locked dropdown
            ' from that same request value.
            dsFactorRiesgoTipoAuditoria = ventana.ConsultarFactoresRiesgoPorTipoAuditoria(Request("IdTipoAuditoria"), Request("idTrabajoauditoria"), Request("idEmpresa"), Request("periodoFiscal"))

            ' `And` evaluates both sides. For example, type 3 with zero factor rows takes the Else
            ' branch and shows the message.
            If idTipoAuditoria > 0 And dsFactorRiesgoTipoAuditoria.Tables(0).Rows.Count > 0 Then
                lblNoFactorSeleccionado.Visible = False
                Dim report As RespuestasFactorSeleccion = CType(Me.rvRespuestasFactorSeleccion.Report, RespuestasFactorSeleccion)

                If Not IsNothing(Request("IdEmpresa")) Then


                    ' The report viewer uses these three values as its parameters; every one of
                    ' them is read directly from the query string.
                    report.IdTipoAuditoria = Request("idTipoAuditoria")
                    report.IdEmpresa = Request("IdEmpresa")
                    report.AnnoFiscal = Request("periodoFiscal")

                    idEmpresa = Request("IdEmpresa")

                End If
            Else
                ' String.Format with no arguments just returns the resource text under this key.
                lblNoFactorSeleccionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoFactroSeleccionado"))
                lblNoFactorSeleccionado.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the first row for the period, so the data must contain at least one row for it.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim ventana As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim audPlanAnual As New audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = audPlanAnual.ConsultarAnnoFiscal(annoFiscal)


        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")

    End Sub

    Protected Sub CargarTipoAuditorias()
        Dim ventana As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim Ds As DsTiposAuditoria.TipoAuditoriaDataTable = ventana.ObtenerTipoAuditoria()


        Me.drpTipoAuditoria.DataSource = Ds
        Me.drpTipoAuditoria.DataTextField = Ds.NombreAuditoriaColumn.ColumnName
        Me.drpTipoAuditoria.DataValueField = Ds.idTipoAuditoriaColumn.ColumnName
        Me.drpTipoAuditoria.DataBind()

        ' This runs after DataBind because binding replaces the list items and would otherwise
        ' drop the empty "select" entry.
        WebCambios.adicionaVacioADropDownSeleccione(drpTipoAuditoria)

        ' The choice is taken from the query string and the control is disabled, so the user can't
        ' change it.
        drpTipoAuditoria.SelectedValue = Request("idTipoAuditoria")
        drpTipoAuditoria.Enabled = False
    End Sub

    ''' <summary>
    ''' If the company isn't found, both the name and its caption label are hidden instead of being
    ''' left blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)

        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Configuracion.IConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)

        If empresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' This runs after Page_Load in the lifecycle, so the report parameters may already have been
    ''' set there; here only the type and company are set, and the factor query uses the dropdown
    ''' value without the work id.
    ''' </summary>
    Private Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        If Me.drpTipoAuditoria.SelectedValue <> "" Then

            Dim ventana As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)

            idTipoAuditoria = Me.drpTipoAuditoria.SelectedValue
            Dim dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria

            dsFactorRiesgoTipoAuditoria = ventana.ConsultarFactoresRiesgoPorTipoAuditorias(idTipoAuditoria, Request("idEmpresa"), Request("periodoFiscal"))

            If idTipoAuditoria > 0 And dsFactorRiesgoTipoAuditoria.Tables(0).Rows.Count > 0 Then
                lblNoFactorSeleccionado.Visible = False
                Dim report As RespuestasFactorSeleccion = CType(Me.rvRespuestasFactorSeleccion.Report, RespuestasFactorSeleccion)

                If Not IsNothing(Request("IdEmpresa")) Then

                    report.IdTipoAuditoria = Request("idTipoAuditoria")
                    report.IdEmpresa = Request("IdEmpresa")
                    idEmpresa = Request("IdEmpresa")

                End If
            Else
                lblNoFactorSeleccionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoFactroSeleccionado"))
                lblNoFactorSeleccionado.Visible = True
            End If

        End If
    End Sub

End Class
