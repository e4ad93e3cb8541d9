Imports System.Data.SqlClient
Imports System.Web.UI

Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Reportes.Properties


Imports System.Web


Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion

Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls


''' <summary>
''' Shows, for an audited company and fiscal period, the results of the risk-factor questionnaire
''' grouped by security level, in a grid and a chart. On the first request, Page_Load resolves the
''' company names and the auditing company, fills the grid and chart, and shows the fiscal period.
''' On every request it then reloads the two integer fields from the labels, so the button handlers
''' can rely on the label text for the auditing company. Both buttons redirect and carry the
''' query-string values forward.
''' </summary>
Public Class VerFactoresSegunNivelSegAndEmpresaAud
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEmpresaAuditora As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblRuta As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblTitulo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ucErroresLN As Global.ZalsaNex.UCErroresLogicaNegocio
    Protected WithEvents lblPeriodoAuditoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPeriodoPlanAuditoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresaAuditada As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvFactores As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents rvFactoresNivSeg As Global.Telerik.ReportViewer.WebForms.ReportViewer
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnVolver As Global.System.Web.UI.WebControls.Button

    Dim idEmpresa As Integer
    Dim idEmpresaAuditora As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Se limpia el error
        ucErroresLN.Visible = False

        ' The setup below runs only on the first GET, because the labels and the bound grid keep
        ' their state across postbacks.
        If (Not Page.IsPostBack) Then

            Dim MasterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

            Dim strquerystring As String = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            ' The menu receives the same query values that this page itself received, with
            ' moduloplaneacion fixed at 2.
            MasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, strquerystring, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))

            If Not IsNothing(Request("IdEmpresa")) Then

                idEmpresa = Request("IdEmpresa")

                ' The return value is the auditing company's id, or the audited company's own id
                ' when it has no auditor. The second call then loads that company, so
                ' lblNombreEmpresa ends up holding its name.
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(CType(Request("IdEmpresaAuditada"), Integer))
                CargarNombreEmpresa(CType(lblIdEmpresaAuditora.Text, Integer))

                ConsultarFactoresDeCuestionario(idEmpresa)

                ' Se asignan el valor del id Empresa y Auditora
                lblIdEmpresa.Text = idEmpresa
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)

                ' The fiscal period is converted with CType, so a missing or non-numeric
                ' PeriodoFiscal throws here.
                CargarperiodoAnnoFiscal(CType(Request("PeriodoFiscal"), Integer))

            End If

        End If

        ' Fields are reset on each request, so they are rebuilt from the label text that survives
        ' postbacks. An empty label leaves the field at 0.
        If (lblIdEmpresa.Text <> "") Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If (lblIdEmpresaAuditora.Text <> "") Then
            idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

    End Sub

    ''' <summary>
    ''' Only the first row of the returned set is read, and the label shows it as
    ''' "FechaInicio-FechaFin". An empty result throws on Rows(0).
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim accesoDatos As New audDaoPlanAnualAuditoria
        Dim dsAnnosFiscales As DataSet = accesoDatos.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsAnnosFiscales.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnosFiscales.Tables(0).Rows(0).Item("FechaFin")


    End Sub

    ''' <summary>
    ''' The method sets lblNombreEmpresa and returns the resolved auditing id as text. For example,
    ''' company 12 with no auditor yields "12", while company 12 with auditor 3 yields "3" and also
    ''' shows the audited-company caption.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        If dsEmpresa.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = dsEmpresa.TblEmpresa(0).idEmpresaAuditora
            ' LLena el label de l a empresa General
            lblEmpresaAuditada.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblEmpresaporAuditar"), String)) & ": " & dsEmpresa.TblEmpresa(0).nombreEmpresa
            lblEmpresaAuditada.Visible = True
        End If
        Return lblIdEmpresaAuditora.Text
    End Function

    ''' <summary>
    ''' The query is keyed on the audited company, its sector, the fiscal period and the IdEmpresa
    ''' query value, so all three query parameters must be numeric.
    ''' </summary>
    Private Sub ConsultarFactoresDeCuestionario(ByVal idEmpresa As Integer)

        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim servicoEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicoEmpresa.CargarEmpresa(CType(Request("IdEmpresaAuditada"), Integer))

        Dim dsFactorRiesgoEntidadAuditada As DsFactorRiesgoEntidadAuditada = servicio.ConsultarResultadosCuestionarioFactoresPorNivSeg(CType(Request("IdEmpresaAuditada"), Integer), dsEmpresa.TblEmpresa(0).idSector, CType(Request("periodoFiscal"), Integer), CType(Request("idEmpresa"), Integer))

        ' With no rows, the grid is hidden and the chart's company is left unset.
        If (dsFactorRiesgoEntidadAuditada.Tables(0).Rows.Count <= 0) Then
            gvFactores.Visible = False
        Else
            gvFactores.DataSource = dsFactorRiesgoEntidadAuditada
            gvFactores.DataBind()

            gvFactores.Visible = True

            'Carga la grafica de resultados de los Factores
            Dim rReporte As ReporteGraficaResultadosCuestionarioNivSeg = CType(rvFactoresNivSeg.Report, ReporteGraficaResultadosCuestionarioNivSeg)
            ' The chart report filters on the audited company, not on the idEmpresa argument.
            rReporte.IdEmpresa = CType(Request("IdEmpresaAuditada"), Integer)

        End If

    End Sub


    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' The auditing company from the label is passed on as IdEmpresa to the prioritization
        ' page.
        Response.Redirect("VerPriorizacionEntidadSegunNivelSeguridad.aspx?IdEmpresa=" & lblIdEmpresaAuditora.Text & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' The report page receives the audited company from the query string and the auditing
        ' company from the label, along with the IdSector query value as IdSectorE.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteResultadosFactoresNivSeg.aspx?IdEmpresaAuditada=" & Request("idEmpresaAuditada") & "&IdEmpresa=" & lblIdEmpresaAuditora.Text & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&IdSectorE=" & Request("IdSector") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
