Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class ResultadosEstimaSeguridadPorTrabajoAuditoria
    Inherits BasePage
    ''' <summary>
    ''' Each field lives for one request only: a new page instance is created per request, so these
    ''' values start at zero every time and are not carried across postbacks.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
    Dim idTipoAuditoria As Integer
    Dim idTrabajoAuditoria As Integer
    ''' <summary>
    ''' Running sums filled by gvListaFactoresProceso_RowDataBound while LlenarFactores binds the
    ''' grid; the footer row prints them once every data row has been added.
    ''' </summary>
    Dim totalponderacion As Decimal
    Dim totalpesoFactor As Decimal

    ''' <summary>
    ''' All loading happens on the first request; on a postback, only the labels' view state carries
    ''' lblIdEmpresa forward for the button handlers.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' Builds the menu's query string from the incoming IdEmpresa, PeriodoFiscal and
            ' idUsuario values, passed through unchanged.
            DirectCast(Page.Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, "?idEmpresa=" & _
                        Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & _
                        "&idUsuario=" & Request("idUsuario"), Request("PeriodoFiscal"), Request("IdEmpresa"))
            ' Without IdEmpresa in the request, nothing is looked up and lblIdEmpresa stays empty,
            ' which sends both buttons to their redirects without parameters.
            If Not IsNothing(Request("IdEmpresa")) Then
                ' Request values are strings assigned to Integer fields, so a non-numeric value
                ' throws here or at the later assignments.
                idEmpresa = Request("IdEmpresa")
                lblIdEmpresa.Text = idEmpresa
                ' Runs before CargarNombreTrabajoAuditoria, which reads the idEmpresa field set
                ' above and then overwrites lblNombreEmpresa and lblProcesoAuditado.
                CargarNombreEmpresa(idEmpresa)
                idTipoAuditoria = Request("IdTipoAuditoria")
                idTrabajoAuditoria = Request("idTrabajoAuditoria")
                CargarNombreTrabajoAuditoria(idTrabajoAuditoria)
                LlenarFactores(idTipoAuditoria, idTrabajoAuditoria)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If
            ' lblIdEmpresa may now hold the auditing company's id from CargarNombreEmpresa rather
            ' than the requested one.
            If Not lblIdEmpresa.Text = "" Then
                idEmpresa = lblIdEmpresa.Text
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the fiscal period as "FechaInicio-FechaFin" from the first row returned; an empty
    ''' result makes the Rows(0) access throw.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim ServicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim DAOPlanAnual As New audDaoPlanAnualAuditoria
        Dim dsPlanAnual As DataSet
        dsPlanAnual = DAOPlanAnual.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsPlanAnual.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPlanAnual.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    ''' <summary>
    ''' Returns the audit type name from the first row of the lookup; CargarNombreTrabajoAuditoria
    ''' uses it as a label prefix.
    ''' </summary>
    Protected Function CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)
        Dim ServicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsTiposAuditoria As DsTiposAuditoria
        dsTiposAuditoria = ServicioPlaneacionAuditoria.ConsultarTiposAuditoria(IdTipoauditoria)
        Return dsTiposAuditoria.TipoAuditoria(0).NombreAuditoria
    End Function

    ''' <summary>
    ''' Sets the company name, then the audited-process label, and returns that label text.
    ''' </summary>
    Private Function CargarNombreTrabajoAuditoria(ByVal idTrabajoAuditoria As Integer)
        Dim ServicioPlaneacionAuditoria As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim ServicioTrabajosAuditoria As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsTrabajosAuditoria As DsTrabajosAuditoria
        Dim DsEmpresa As DsEmpresa
        dsTrabajosAuditoria = ServicioPlaneacionAuditoria.CargarProceso(idTrabajoAuditoria)
        DsEmpresa = ServicioTrabajosAuditoria.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa.Item(0).nombreEmpresa
        ' When the returned row has no job id, the label falls back to the raw idTrabajoAuditoria
        ' from the request and is left with its current visibility.
        If dsTrabajosAuditoria.TblTrabajosAuditoria(0).IsidTrabajoAuditoriaNull() Then
            lblProcesoAuditado.Text = Request("idTrabajoAuditoria")
        Else
            ' For example, type "Interna" and job "Compras" give "Interna: Compras".
            lblProcesoAuditado.Text = CargarTipoAuditorias(Request("IdTipoAuditoria")) & ": " & dsTrabajosAuditoria.TblTrabajosAuditoria(0).NombreTrabajoAuditoria
            lblProcesoAuditado.Visible = True
        End If
        Return lblProcesoAuditado.Text
    End Function

    ''' <summary>
    ''' Binding the grid raises RowDataBound once per row, which is where the footer totals are
    ''' built.
    ''' </summary>
    Private Sub LlenarFactores(ByVal idTipoAuditoria As Integer, ByVal idProceso As Integer)
        Dim ServicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado
        dsFactorRiesgoProcesoAuditado = ServicioPlaneacionAuditoria.ConsultarFactoresRiesgoPorProcesoPeso _
                                        (idTipoAuditoria, idProceso, Request("periodoFiscal"), Request("idEmpresa"))

        Panel1.Visible = True
        gvListaFactoresProceso.DataSource = dsFactorRiesgoProcesoAuditado
        gvListaFactoresProceso.DataBind()
        gvListaFactoresProceso.Visible = True
        ' The chart report takes its filters straight from the request, not from the idProceso
        ' argument.
        Dim reporte As Com.Alvozo.Reportes.ReporteGraficaResultadosCuestionarioNivSegProceso = rvFactoresNivSeg.Report
        reporte.IdEmpresa = Request("IdEmpresa")
        reporte.IdProceso = Request("idTrabajoAuditoria")
        reporte.IdTipoAuditoria = Request("IdTipoAuditoria")
        lblNoEmpresa.Visible = False
        rvFactoresNivSeg.Visible = True

    End Sub

    ''' <summary>
    ''' Fills the company name and decides which id lblIdEmpresa holds: the passed id, or
    ''' idEmpresaAuditora when the row has one.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim ServicioPlaneacionAuditoria As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa
        DsEmpresa = ServicioPlaneacionAuditoria.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa.Item(0).nombreEmpresa
        If DsEmpresa.TblEmpresa(0).IsidEmpresaAuditoraNull() Then
            lblIdEmpresa.Text = idEmpresa
        Else
            lblIdEmpresa.Text = DsEmpresa.TblEmpresa(0).idEmpresaAuditora
            ' This label text is replaced later in Page_Load by CargarNombreTrabajoAuditoria.
            lblProcesoAuditado.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblProcesoAuditar"), String)) & ": " & DsEmpresa.TblEmpresa(0).nombreEmpresa
            lblProcesoAuditado.Visible = True
        End If
        Return lblIdEmpresa.Text
    End Function

    ''' <summary>
    ''' A non-empty lblIdEmpresa, kept in view state, is taken as proof the page was opened with
    ''' parameters; those parameters are then forwarded from the current request.
    ''' </summary>
    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        If lblIdEmpresa.Text <> "" Then
            Response.Redirect("ListaTrabajosAuditoriaResultadosEstimaSeguridad.aspx?IdEmpresa=" & _
                Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & _
                "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("ListaTrabajosAuditoriaResultadosEstimaSeguridad.aspx")
        End If
    End Sub
    ''' <summary>
    ''' Forwards company, audit type, job, fiscal period and user to the prioritisation report, or
    ''' opens it bare when no company was loaded.
    ''' </summary>
    Protected Sub btnreporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnreporte.Click
        If lblIdEmpresa.Text <> "" Then
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionProcesosPorNivelSeg.aspx?IdEmpresa=" & _
            Request("IdEmpresa") & "&IdTipoAuditoria=" & _
                Request("IdTipoAuditoria") & "&IdTrabajoAuditoria=" & _
                Request("idTrabajoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & _
            Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionProcesosPorNivelSeg.aspx")
        End If

    End Sub

    ''' <summary>
    ''' Footer rows are bound after all data rows, so the sums are complete when written. Example:
    ''' rows with weights 0.3 and 0.7 show 1.0 in cell 2. A DBNull value makes Convert.ToDecimal
    ''' throw.
    ''' </summary>
    Protected Sub gvListaFactoresProceso_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaFactoresProceso.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            totalponderacion = totalponderacion + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "ponderacionFactor"))
            totalpesoFactor = totalpesoFactor + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "pesoFactor"))
        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            ' Cells 1, 2 and 5 are assumed to be the label, ponderacion and peso columns of the
            ' grid layout.
            e.Row.Cells(1).Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblpuntajeSeguridad"), String))
            e.Row.Cells(2).Text = CStr(totalponderacion)
            e.Row.Cells(5).Text = CStr(totalpesoFactor)

            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
        End If
    End Sub
End Class
