Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports System.Data

Public Class ListaTrabajosAuditoriaResultadosEstimaExpoRiesgos
    Inherits BasePage

    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Rebuilt on every request, postbacks included, passing the company, fiscal period and
        ' user from the query string into the master page menu.
        DirectCast(Master, EncabezadoAudap).CargarMenuPlaneacionAnualInternas("040202", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"), CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))

        ' Hidden at the start of each request so that an error shown on one postback does not stay
        ' on the next; only the row command handler shows it again.
        ucErroresLN.Visible = False
        ' Dropdown, company name, period and company id are loaded once; on postbacks the controls
        ' keep them through view state.
        If (Not IsPostBack) Then

            If (Not IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarTipoAuditorias()
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                ' The label keeps the company id across postbacks, because the idEmpresa field
                ' starts empty on each new page instance.
                lblIdEmpresa.Text = CStr(idEmpresa)
            End If

            If (Not lblIdEmpresa.Text = "") Then
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Mótetodo que carga el servicio que nos regresa los datos de la configuración de AnnoFiscal
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim ServicioLogicaPlanAnual As IaudPlaneacionAuditoria 'Declaración del servicio de Planeación Auditoria Anual
        Dim DaoPlaneacion As audDaoPlanAnualAuditoria
        ServicioLogicaPlanAnual = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        DaoPlaneacion = New audDaoPlanAnualAuditoria
        Dim Planeacion As DataSet
        Planeacion = DaoPlaneacion.ConsultarAnnoFiscal(annoFiscal)

        ' Builds the period text as FechaInicio, a dash, then FechaFin, all taken from the first
        ' row; the query must return at least one row or this line throws.
        lblPeriodoPlanAuditoria.Text = Planeacion.Tables(0).Rows(0)("FechaInicio") & "-" & Planeacion.Tables(0).Rows(0)("FechaFin")

    End Sub

    ''' <summary>
    ''' Loads the audit works for the given type, using the company and fiscal period from the query
    ''' string, then shows either the panel or the "no answers" resource message.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Int32)
        Dim Trabajos As DsTrabajosAuditoria
        Dim deaudDaoTrabajoAuditoria As New audDaoTrabajoAuditoria
        Trabajos = deaudDaoTrabajoAuditoria.ConsultarTrabajosparaestimacion(idTipoAuditoria, CInt(Request("idempresa")), CInt(Request("periodoFiscal")))
        ' The panel is shown only when a real type (id above zero) returns at least one work; with
        ' `And` both sides are evaluated, so Tables(0) is read even when the id is 0.
        If idTipoAuditoria > 0 And Trabajos.Tables(0).Rows.Count > 0 Then
            Panel1.Visible = True
            lblNoRespondeTotalCuestionarios.Visible = False
        Else
            lblNoRespondeTotalCuestionarios.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblnoRespondeTotalCuestionarios")))
            lblNoRespondeTotalCuestionarios.Visible = True
            Panel1.Visible = False

        End If
        ' The grid is bound even when the result is empty, so rows left from a previously selected
        ' type are cleared.
        gvListaTrabajosAudInterna.DataSource = Trabajos
        gvListaTrabajosAudInterna.DataBind()
        gvListaTrabajosAudInterna.Visible = True

    End Sub
    ''' <summary>
    ''' Relabels grid column 1 with the name of the selected audit type, read from the first row of
    ''' the type query, which must not be empty.
    ''' </summary>
    Protected Sub CargarTipoAuditoriasGrid(ByVal IdTipoauditoria As Integer)
        Dim ServicioPlanAnual As IaudPlaneacionAuditoria
        ServicioPlanAnual = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' Declaración del servicio de Planeación Auditoria Anual
        Dim DsTipoAuditoria As DsTiposAuditoria
        DsTipoAuditoria = ServicioPlanAnual.ConsultarTiposAuditoria(IdTipoauditoria)
        gvListaTrabajosAudInterna.Columns(1).HeaderText = DsTipoAuditoria.TipoAuditoria(0).NombreAuditoria
    End Sub
    Protected Sub CargarTipoAuditorias()
        Dim ServicioLogicaPlanAnual As IaudPlaneacionAuditoria 'Declaración del servicio de Planeación Auditoria Anual
        ServicioLogicaPlanAnual = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        'Se asigna el servicio a la variable de LogicaNegocio 
        ' Declaración DataTable de TipoAuditoNecToria
        Dim DtTipoAudNec As DsTiposAuditoria.TipoAuditoriaDataTable
        ' The dropdown shows NombreAuditoria and carries idTipoAuditoria as its value, which later
        ' feeds LlenarTrabajosAuditoria and the redirect.
        DtTipoAudNec = ServicioLogicaPlanAnual.ObtenerTipoAuditoria()
        'Se llena el Dataset con los tipos de auditoría
        drpTipoAuditoria.DataSource = DtTipoAudNec
        drpTipoAuditoria.DataTextField = DtTipoAudNec.NombreAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = DtTipoAudNec.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()
        WebCambios.adicionaVacioADropDownSeleccione(drpTipoAuditoria)
    End Sub


    ''' <summary>
    '''  cargará los datos de la empresa( id y nombre)
    ''' </summary>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)

        Dim servicioConfiguracionEmpresa As Configuracion.IConfiguracionEmpresa

        'Obtención del servicio al cual invocará los métodos.
        servicioConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa
        dsEmpresa = servicioConfiguracionEmpresa.CargarEmpresa(idEmpresa)

        ' If the company is not found, both the name label and its caption are hidden instead of
        ' showing an empty name.
        If dsEmpresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False

        End If

    End Sub

    Protected Sub gvListaTrabajosAudInterna_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaTrabajosAudInterna.RowCommand
        ' Takes the company from the query string rather than from the field or label, so the
        ' redirect keeps the value the page was opened with.
        Dim idEmpresa As Integer = CInt(Request("IdEmpresa"))
        Dim IdTrabajoAuditoria As Integer
        Try

            If e.CommandName = "MATRIZEXPORIESGO" Then
                ' CommandArgument holds the row index; for example, index 2 reads DataKeys(2), the
                ' id of the work on the third row.
                IdTrabajoAuditoria = CInt(gvListaTrabajosAudInterna.DataKeys(CInt(e.CommandArgument)).Value)
                ' Redirecciona a la pagina de resultados de la fase 1
                Response.Redirect("FactorPonderacionCategoriaTotal.aspx?IdEmpresa=" & CStr(idEmpresa) & "&idTipoAuditoria=" & drpTipoAuditoria.SelectedValue & "&IdTrabajoAuditoria=" & CStr(IdTrabajoAuditoria) & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

            End If

        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are shown in the error control; any other exception
            ' leaves this handler.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)

        End Try
    End Sub

    Private Sub drpTipoAuditoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged

        ' An empty value means no type is chosen: the panel is hidden and the grid keeps whatever
        ' it last showed.
        If drpTipoAuditoria.SelectedValue = "" Then
            Panel1.Visible = False
            Exit Sub
        End If
        ' Binds the works first and then renames column 1 to the name of the chosen type.
        LlenarTrabajosAuditoria(CInt(drpTipoAuditoria.SelectedValue))
        CargarTipoAuditoriasGrid(CInt(drpTipoAuditoria.SelectedValue))
    End Sub

End Class
