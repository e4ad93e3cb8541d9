Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria

''' <summary>
''' Shows, for the company and fiscal period named in the query string, the company's name, the
''' period's date range and a grid of the companies audited under it, with a message instead when
''' there are none. On first load the master page menu, labels and grid are filled. Later postbacks
''' page the grid or redirect a "VER" row to a detail report. The company id travels between
''' requests in a label, and the query-string values are passed along to every link built here.
''' </summary>
Public Class ProgramacionGeneraPlanEmpresa
    Inherits BasePage

#Region "Propiedades"

    ''' <summary>
    ''' A new page instance is created for each request, so this starts at zero every time and is
    ''' refilled from lblIdEmpresa in Page_Load.
    ''' </summary>
    Dim idEmpresa As Integer

#End Region

#Region "Metodos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Ocultando Control Usuario Errores Lógica Negocio'
        ucErroresLN.Visible = False
        'Ejecución sólo la primera vez que carga la página, no cuando es PostBack'
        If Not (IsPostBack) Then

            'Cargando menú maestro en la página.
            Dim paginaMaestra As EncabezadoAudap = Me.Master
            ' Shared suffix for the menu and breadcrumb links, so that planning module 2 stays
            ' open with the same company, period and user.
            Dim stringQueryPlaneacion As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            paginaMaestra.CargarMenuPlaneacionAnualExternas("040201", 8, stringQueryPlaneacion, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            paginaMaestra.RutaPagina("0402010304", stringQueryPlaneacion)

            If Not IsNothing(Request.Item("ProgramacionVisita")) Then
                ' The value comes straight from the request, so it is HTML-encoded before it is
                ' shown.
                lblProgramacionVisitas.Text = Server.HtmlEncode(Request.Item("ProgramacionVisita"))
            End If

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                LlenarEmpresasAuditadas(Request.Item("idEmpresa"))
                CargarNombreEmpresa(Request.Item("IdEmpresa"))
                CargarperiodoAnnoFiscal(Request.Item("PeriodoFiscal"))
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                idEmpresa = lblIdEmpresa.Text
            End If

        End If
        ' Runs on postbacks too, so gvEmpresas_RowCommand has the company id when it builds its
        ' redirect.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim daoPlaneacion As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim servicioPlaneacion As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        daoPlaneacion = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria

        Dim dsAnnoFiscalSeleccionado As DataSet
        dsAnnoFiscalSeleccionado = daoPlaneacion.ConsultarAnnoFiscal(annoFiscal)

        ' Uses only the first row of the first table and joins the two dates with a dash, giving
        ' "FechaInicio-FechaFin".
        Me.lblPeriodoPlanAuditoria.Text = dsAnnoFiscalSeleccionado.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnoFiscalSeleccionado.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ' Obtiene el nombre de la empresa que esta seleccionada 
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the first row of the returned company table.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Sub LlenarEmpresasAuditadas(ByVal idEmpresa As Integer)
        Dim emp As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoEmpresa
        Dim Empresas As DsEmpresaXAuditar = emp.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request.Item("idEmpresa"), Request.Item("PeriodoFiscal"))
        ' An empty result hides the grid and shows the localized "lblNoExiste" text, so only one
        ' of the two is visible at a time.
        If (Empresas.Tables(0).Rows.Count <= 0) Then
            Me.gvEmpresas.Visible = False
            Me.lblNoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblNoEmpresa.Visible = True
        Else
            Me.gvEmpresas.DataSource = Empresas
            Me.gvEmpresas.DataBind()
            Me.gvEmpresas.Visible = True
            Me.lblNoEmpresa.Visible = False
        End If
    End Sub

    Protected Sub gvEmpresas_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If (e.CommandName = "VER") Then
                ' The row's command argument must hold a number, for example "15" becomes 15,
                ' which goes into the redirect as IdEmpresaAuditada.
                Dim idEmpresaAuditada As Integer = (CType(e.CommandArgument, Integer))
                Response.Redirect("../Reportes/audPlaneacionAuditoria/programaTrabajosAuditoriasporEmpresadetalle.aspx?IdEmpresaAuditada=" & idEmpresaAuditada & "&IdEmpresa=" & idEmpresa & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught here, and it is shown in the error control
            ' that Page_Load hides on each request.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub


    ''' <summary>
    ''' The grid's data is fetched again from the query-string values, and PageIndex is set before
    ''' DataBind so that the bind shows the requested page.
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging

        Dim emp As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoEmpresa
        Dim Empresas As DsEmpresaXAuditar = emp.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request.Item("idEmpresa"), Request.Item("PeriodoFiscal"))
        Me.gvEmpresas.PageIndex = e.NewPageIndex
        Me.gvEmpresas.DataSource = Empresas
        Me.gvEmpresas.DataBind()

    End Sub
#End Region

End Class
