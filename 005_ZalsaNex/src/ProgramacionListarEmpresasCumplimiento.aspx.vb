Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.Excepciones
Imports Com.Alvozo.LogicaNegocio.DsEmpresa.TblEmpresaDataTable
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa


Public Class ProgramacionListarEmpresasCumplimiento
    Inherits BasePage
    ''' <summary>
    ''' Page instance fields do not survive postbacks, so this value is rebuilt on every request
    ''' from lblIdEmpresa, whose text is kept in view state.
    ''' </summary>
    Private idEmpresa As Integer


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then

            Dim menu As EncabezadoAudap = Master
            ' The query string carries company, fiscal period and user into the menu links, with
            ' moduloplaneacion fixed at 2; a missing request value adds nothing after its key.
            Dim info As String = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + _
            Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            menu.CargarMenuPlaneacionAnualExternas("040201", 8, info, Request("PeriodoFiscal"), Request("IdEmpresa"))
            menu.RutaPagina("0402010403", info)

            If Not IsNothing(Request("ProgramacionVisita")) Then
                ' The label text is HTML-encoded because it comes straight from the request.
                lblProgramacionVisitas.Text = Server.HtmlEncode(Request("ProgramacionVisita"))
            End If


            If Not IsNothing(Request("IdEmpresa")) Then

                ' All three loaders take their inputs from the query string, so they run only on
                ' the first load, when IdEmpresa is present.
                LlenarEmpresasAuditadas(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)

            End If

        End If
        ' This runs on postbacks too, so gvEmpresas_RowCommand has idEmpresa set when it builds
        ' its redirect.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

    End Sub


    ''' <summary>
    ''' Shows the first row's FechaInicio and FechaFin joined by a dash; if the data set has no
    ''' rows, Rows(0) throws.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim servicioPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ''' <summary>
    ''' Shows the name from the first company row that the configuration service returns for the
    ''' code.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)

        Dim servicioConfiguracionEmpresa As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicioConfiguracionEmpresa.CargarEmpresa(codigoEmpresa)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub


    Private Sub LlenarEmpresasAuditadas(ByVal idEmpresa As Integer)


        Dim empresasDao = New audDaoEmpresa

        Dim ds As Com.Alvozo.LogicaNegocio.DsEmpresaXAuditar
        ' The query uses idEmpresa and PeriodoFiscal from the query string.
        ds = empresasDao.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idEmpresa"), Request("PeriodoFiscal"))

        ' With no rows, the grid is hidden and the lblNoExiste text from the Idioma resources is
        ' shown.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEmpresa.Visible = True

        Else
            gvEmpresas.DataSource = ds
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False
        End If
    End Sub

    Protected Sub gvEmpresas_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If e.CommandName = "VER" Then
                ' For the VER command, the row's CommandArgument becomes the IdEmpresaAuditada
                ' passed to the report; IdEmpresa comes from the field that Page_Load restored.
                Dim index As Integer = e.CommandArgument
                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteCantidadesSeguimientoPlanExternas.aspx?IdEmpresaAuditada=" & CStr(index) & "&IdEmpresa=" & CStr(idEmpresa) & "&moduloplaneacion=2&PeriodoFiscal=" + _
            Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio

            ' Only ExceptionLogicaNegocio is caught; its errors are shown in ucErroresLN, which
            ' Page_Load hides again on the next request.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)

        End Try
    End Sub

    ''' <summary>
    ''' The grid keeps no data between requests, so the rows are queried again, and PageIndex is set
    ''' before DataBind so the requested page is the one rendered.
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging


        Dim empresasDao = New audDaoEmpresa

        Dim ds As Com.Alvozo.LogicaNegocio.DsEmpresaXAuditar
        ds = empresasDao.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idEmpresa"), Request("PeriodoFiscal"))


        gvEmpresas.PageIndex = e.NewPageIndex
        gvEmpresas.DataSource = ds
        gvEmpresas.DataBind()
    End Sub
End Class
