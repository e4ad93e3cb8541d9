Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports System.Data.SqlClient
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Web
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria


''' <summary>
''' Lists the economic sectors of a company's external annual planning for one fiscal period, marks
''' each as complete or not, and lets the user pick one to weight its categories. On first load the
''' page builds the planning menu, binds the grid, and fills the company and period labels from the
''' request. Binding runs the row handler, which queries each sector's weighting data and raises
''' contador for each sector still pending. Page_Load then reads contador to choose which planning
''' state update to record. Choosing a row redirects to the category weighting page, carrying the
''' sector id and the request's period and user.
''' </summary>
Public Class ListarSectorParaImpactoxFactor
    Inherits BasePage
    Private idEmpresa As Integer
    ''' <summary>
    ''' Counts the grid rows shown as "No" in the current request. It starts at zero on each request
    ''' and is read by Page_Load only after the grid is bound.
    ''' </summary>
    Private contador As Integer = 0



    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim Master As EncabezadoAudap = DirectCast(Me.Master(), EncabezadoAudap)
            ' The same query string is reused for the menu links and the page path, so each link
            ' carries company, module 2, fiscal period and user from the current request.
            Dim menu As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Master.CargarMenuPlaneacionAnualExternas("040201", Me.CSFZalsaNex.siteMapExternas, menu, Request("PeriodoFiscal"), Request("IdEmpresa"))

            '****************************************************************************************************************************************************
            'SE DEBE ENVIAR EL NRO DE LA OPCION DE MENU PADRE
            '****************************************************************************************************************************************************

            ' New Lines to Highligth children of MPA MENU
            Master.RutaPagina("0402010104", menu)
            ' Must run before the contador checks below, because DataBind raises RowDataBound for
            ' each row and that handler is where contador is increased.
            LlenarDatosSectorEconomico()

            ' The company name and fiscal period labels are filled only when IdEmpresa is present.
            ' lblIdEmpresa also feeds the redirect in the row command.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If
            Dim daoEstados As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
            Dim maximoTerminado As DataSet
            maximoTerminado = daoEstados.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))

            ' Expects at least one row with a maximo column. When no sector is pending and the
            ' highest finished step is below the request's id, the states between 0402010103 and
            ' 0402010201 are marked "T" and the menu is rebuilt to show them.
            If contador = 0 And maximoTerminado.Tables(0).Rows(0).Item("maximo") < Request("id") Then
                Dim fachadaSitemap As Dao.SiteMapDao = Dao.SiteMapDao.ObtenerInstancia
                fachadaSitemap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010103", "0402010201")
                Dim menuEstado As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                Master.CargarMenuPlaneacionAnualExternas("040201", Me.CSFZalsaNex.siteMapExternas, menuEstado, Request("PeriodoFiscal"), Request("IdEmpresa"))
            End If
            ' When any sector is pending, states are marked "T" only up to 0402010104, and the
            ' menu is rebuilt again.
            If contador > 0 Then
                Dim fachadaSitemap As Dao.SiteMapDao = Dao.SiteMapDao.ObtenerInstancia
                fachadaSitemap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010103", "0402010104")
                Dim menuEstado As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                Master.CargarMenuPlaneacionAnualExternas("040201", Me.CSFZalsaNex.siteMapExternas, menuEstado, Request("PeriodoFiscal"), Request("IdEmpresa"))
            End If
        End If
    End Sub

    'cargar el año fiscal 
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim fachadaConfEmp As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria()
        Dim ds As DataSet
        ds = dao.ConsultarAnnoFiscal(annoFiscal)
        ' Reads only the first row; the label shows its start and end values joined by a hyphen.
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    'cargar nombre Empresa
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        Dim fachadaEmp As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa = fachadaEmp.CargarEmpresa(codigoEmpresa)
        ' Takes the name from the first company row returned.
        lblNombreE.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub LlenarDatosSectorEconomico()

        Dim dao As New audDaoSectorEconomico()
        Dim ds As DsSectorEconomico = dao.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))
        gvListaSectorE.DataSource = ds
        gvListaSectorE.DataBind()

    End Sub


    ' ir al siguiente paso 
    Protected Sub gvListaSectorE_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaSectorE.RowCommand
        If e.CommandName = "ASIGNAR" Then
            ' The command argument becomes the idSectorE parameter. For example, argument 7 with
            ' label 12 redirects to
            ' FactorPonderacionPorCategoria.aspx?idSectorE=7&IdEmpresa=12&moduloplaneacion=2&PeriodoFiscal=...
            Dim index As Integer = CInt(e.CommandArgument)
            If lblIdEmpresa.Text <> "" Then
                idEmpresa = CInt(lblIdEmpresa.Text)
                Response.Redirect("FactorPonderacionPorCategoria.aspx?idSectorE=" & index & "&IdEmpresa=" & idEmpresa & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            Else
                ' Without a company label, the IdEmpresa parameter is left out of the query
                ' string.
                Response.Redirect("FactorPonderacionPorCategoria.aspx?idSectorE=" & index & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
    End Sub


    Protected Sub gvListaSectorE_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaSectorE.PageIndexChanging
        Dim fachadaEmp As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoSector As New audDaoSectorEconomico()
        Dim dsSectorE As DsSectorEconomico = daoSector.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))
        ' The data is queried again because the grid keeps no data source between postbacks. The
        ' new page index is set before binding so that page is rendered. Binding here runs
        ' RowDataBound again, but contador is not read afterwards in this postback.
        gvListaSectorE.PageIndex = e.NewPageIndex
        gvListaSectorE.DataSource = dsSectorE
        gvListaSectorE.DataBind()

    End Sub

    Protected Sub gvListaSectorE_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaSectorE.RowDataBound
        ' Header, footer and pager rows are skipped, since they hold no lblSi or lblidSector
        ' controls.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblEstado As System.Web.UI.WebControls.Label = DirectCast(e.Row.FindControl("lblSi"), Label)
            Dim idSector As Label = DirectCast(e.Row.FindControl("lblidSector"), Label)
            Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
            Dim datasetSumaPonderacionSector As DataSet
            Dim datasetPonderacionCategorias As DataSet

            datasetSumaPonderacionSector = dao.Consultarlasumadeponderacionporsector(Request("periodoFiscal"), Request("idEmpresa"), idSector.Text)
            datasetPonderacionCategorias = dao.Consultarcategoriassinimpactoexternas(Request("periodoFiscal"), Request("idEmpresa"), 2, idSector.Text)
            ' A sector shows the "lblSi" text only when both queries return no rows. A single row
            ' in either query shows "lblNo" and raises contador, which then steers the state
            ' update in Page_Load.
            If datasetSumaPonderacionSector.Tables(0).Rows.Count = 0 And datasetPonderacionCategorias.Tables(0).Rows.Count = 0 Then
                lblEstado.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")))
            Else
                lblEstado.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                contador = contador + 1
            End If

        End If
    End Sub
End Class
