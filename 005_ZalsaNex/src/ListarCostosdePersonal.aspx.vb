Imports System.Web.UI.Page
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Web.HttpServerUtility

Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Partial Public Class ListarCostosdePersonal
    Inherits BasePage

#Region "Variables"

    ''' <summary>
    ''' Shows a company's personnel costs for one study in a paged grid, whose footer carries column
    ''' totals. On first load the master page builds the menu and breadcrumb from the query-string
    ''' ids, the study and company names are shown, and the grid is bound. If the highest finished
    ''' step is below the requested id, step states are updated and the menu is rebuilt. Paging
    ''' queries the data again, and the report button redirects with the same ids. The three totals
    ''' below are summed during each DataBind and read when the footer row is bound.
    ''' </summary>
    Dim parametros As String

    Dim totalTiempo As Decimal
    Dim totalHoras As Decimal
    Dim totalAuditoria As Decimal

#End Region

#Region "Metodos"

#Region "Page Life Cicle"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim objEncabezadoMaestro As EncabezadoAudap
            objEncabezadoMaestro = Me.Master
            ' Query string passed to the menu and breadcrumb so their links keep the company,
            ' study and user ids; id is left out here.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            objEncabezadoMaestro.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))

            objEncabezadoMaestro.RutaPagina("0404010202", parametros)
            obtenerNombreEmpresaAndEstudio(Request("idEstudio"))

            Dim dsPasoMaximo As DataSet
            Dim objSiteMap As New SiteMapDao
            Dim objEstados As New audDaoEstadosEtapas

            LlenarCostosdePersonal()

            ' Reads the highest finished audit step for this study and company; the code expects
            ' at least one row with a "maximo" column.
            dsPasoMaximo = objEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
            ' For example, if maximo is 3 and id is 4, the states are updated and the menu is
            ' reloaded.
            If dsPasoMaximo.Tables(0).Rows(0)("maximo") < Trim(Request("id")) Then
                objSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010203")

                ' Rebuilt with id appended so the reloaded menu reflects the step that was just
                ' reached.
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id")
                objEncabezadoMaestro.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("idEmpresa"))
            End If


        End If
    End Sub

#End Region

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim objBlEstudio As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio
        objBlEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = objBlEstudio.CargarEstudio(idEstudio)
        ' Takes the first study row, so an unknown study id fails here instead of showing empty
        ' labels.
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Binding here raises RowDataBound for each shown row and then for the footer, which fills the
    ''' totals.
    ''' </summary>
    Private Sub LlenarCostosdePersonal()
        Dim objDaoCostosdePersonal As New audDaoCostosdePersonal
        Dim dtCostosdePersonal As DataTable
        Dim dsCostosdePersonal As DataSet

        dsCostosdePersonal = objDaoCostosdePersonal.ConsultarCostosdePersonal(Request("idEmpresa"), Request("idEstudio"))
        dtCostosdePersonal = dsCostosdePersonal.Tables(0)

        gvCostosPersonal.DataSource = dtCostosdePersonal
        gvCostosPersonal.DataBind()
    End Sub

    Protected Sub gvCostosPersonal_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvCostosPersonal.PageIndexChanging
        Dim objDaoCostosdePersonal As New audDaoCostosdePersonal

        Dim dtCostosdePersonal As DataTable
        Dim dsCostosdePersonal As DataSet

        ' Nothing is cached between postbacks, so the rows are fetched again before the page index
        ' changes.
        dsCostosdePersonal = objDaoCostosdePersonal.ConsultarCostosdePersonal(Request("idEmpresa"), Request("idEstudio"))
        dtCostosdePersonal = dsCostosdePersonal.Tables(0)
        ' Set before DataBind so the grid renders the requested page.
        gvCostosPersonal.PageIndex = e.NewPageIndex
        gvCostosPersonal.DataSource = dtCostosdePersonal
        gvCostosPersonal.DataBind()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa1/CostosPersonal.aspx" & "?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub

    ''' <summary>
    ''' Data rows add their values before the footer is bound. Only rows on the current page are
    ''' bound, so the footer totals cover the visible page.
    ''' </summary>
    Protected Sub gvCostosPersonal_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvCostosPersonal.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            ' totalTiempo sums horasauditor, totalHoras sums costohora, and totalAuditoria sums
            ' valortotal.
            totalTiempo += System.Convert.ToDecimal(System.Web.UI.DataBinder.Eval(e.Row.DataItem, "horasauditor"))
            totalHoras += System.Convert.ToDecimal(System.Web.UI.DataBinder.Eval(e.Row.DataItem, "costohora"))
            totalAuditoria += System.Convert.ToDecimal(System.Web.UI.DataBinder.Eval(e.Row.DataItem, "valortotal"))


        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then

            e.Row.Cells(1).Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblTotal")))
            ' The format adds thousands separators and two decimals, so 1234.5 shows as 1,234.50.
            e.Row.Cells(2).Text = Format(totalTiempo, "##,##0.00")
            e.Row.Cells(3).Text = Format(totalHoras, "##,##0.00")
            e.Row.Cells(4).Text = Format(totalAuditoria, "##,##0.00")

            e.Row.Cells(2).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(3).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(4).ForeColor = System.Drawing.Color.DarkOrange

        End If

    End Sub

#End Region

End Class
