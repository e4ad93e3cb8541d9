' Lists a company's risk categories that are not yet linked to a risk model, and lets the user
' link one per click. On the first load the page builds the menu from the query string, shows the
' model and company names and binds the grid. The company and model IDs are kept in labels, which
' keep their values across postbacks, so Page_Load copies them back into fields before the grid
' and button handlers use them. Linking saves a one-row dataset and reloads this page with a
' success flag. The other buttons redirect while passing along the same query values.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Public Class EstablecerRelModeloCategoria
    Inherits BasePage

    Private idModeloCategoria As Integer

    ''' <summary>
    ''' Page instances are rebuilt on every request, so these start at 0 and are refilled from the
    ''' labels in Page_Load.
    ''' </summary>
    Private idEmpresa As Integer
    Private idmodRiesgo As Integer


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            ' A value of 1 selects menu code "040202" and passes moduloplaneacion=1 to the menu.
            ' Any other value, or a missing one, selects "040201" with moduloplaneacion=2.
            If Request("moduloplaneacion") = 1 Then
                CType(Master, EncabezadoAudap).CargarMenu("040202", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal"), CType(Request("PeriodoFiscal"), Integer), CType(Request("IdEmpresa"), Integer))
            Else
                CType(Master, EncabezadoAudap).CargarMenu("040201", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal"), CType(Request("PeriodoFiscal"), Integer), CType(Request("IdEmpresa"), Integer))
            End If
            If Not IsNothing(Request("IdModRiesgo")) Then
                ' The company ID comes from the model row, not from the query string.
                ' LlenarDatosModeloRiesgo stores it in the label itself and also returns it.
                lblIdEmpresa.Text = LlenarDatosModeloRiesgo(CType(Request("IdModRiesgo"), Integer))
                lblIdModRiesgo.Text = Request("IdModRiesgo")

                LlenarDatosCategoriasRiesgo(CType(lblIdEmpresa.Text, Integer), CType(lblIdModRiesgo.Text, Integer))
                idmodRiesgo = CInt(lblIdModRiesgo.Text)
                idEmpresa = CInt(lblIdEmpresa.Text)

            End If
        End If

        ' The redirect after a successful link adds "Exito=1". Any value for this key shows the
        ' message.
        If Not IsNothing(Request("exito")) Then
            lblRelacionExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblRelacionExito"), String))
            lblRelacionExito.Visible = "true"
        End If
        ' Page_Load runs before control events, so RowCommand, PageIndexChanging and the buttons
        ' see these restored IDs.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdModRiesgo.Text <> "" Then
            idmodRiesgo = CInt(lblIdModRiesgo.Text)
        End If

    End Sub


    ''' <summary>
    ''' Reads row 0 of both lookups, so both the model and the company must exist. The description's
    ''' company name comes from the query-string IdEmpresa, while the returned ID comes from the
    ''' model.
    ''' </summary>
    Private Function LlenarDatosModeloRiesgo(ByVal idModRiesgo As Integer)
        Dim daoConfiguracion As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim tblEmpresa As DsEmpresa = daoConfiguracion.CargarEmpresa(CType(Request("IdEmpresa"), Integer))
        Dim dsModelosRiesgo As DsModeloRiesgo = daoConfiguracion.CargarModeloRiesgoPorIdModelo(idModRiesgo)
        lblDescripcion.Text = ": " & dsModelosRiesgo.TblModRiesgo(0).nombreModalidad & " " & tblEmpresa.TblEmpresa(0).nombreEmpresa
        lblIdEmpresa.Text = dsModelosRiesgo.TblModRiesgo(0).idEmpresa
        CargarNombreEmpresa(CInt(lblIdEmpresa.Text))

        Return lblIdEmpresa.Text
    End Function

    ''' <summary>
    ''' Uses a different configuration service than LlenarDatosModeloRiesgo, but makes the same
    ''' CargarEmpresa call.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim daoConfiguracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim tblEmpresa As DsEmpresa = daoConfiguracion.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = tblEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Sub LlenarDatosCategoriasRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer)
        Dim daoConfiguracion As IaudConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
        Dim tblModeloCategoria As DsModeloCategoria = daoConfiguracion.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(idEmpresa, idModRiesgo)
        ' An empty result hides the grid and shows the "no categories" message instead.
        If tblModeloCategoria.Tables(0).Rows.Count <= 0 Then
            gvListaCategorias.Visible = False
            lblNoCategorias.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExisteControl"), String))
            lblNoCategorias.Visible = True
        Else
            gvListaCategorias.DataSource = tblModeloCategoria
            gvListaCategorias.DataBind()
            gvListaCategorias.Visible = True
            lblNoCategorias.Visible = False
        End If
    End Sub

    Protected Sub gvListaCategorias_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCategorias.RowCommand
        Dim idCategoriaRiesgo As Integer
        Dim tblModeloCategoria As New DsModeloCategoria()
        ' A blank row is added first so that index 0 exists for the assignments below.
        tblModeloCategoria.TblModeloCategoria.AddTblModeloCategoriaRow(tblModeloCategoria.TblModeloCategoria.NewTblModeloCategoriaRow)
        Try
            If e.CommandName = "ESTABLECER RELACION" Then
                ' CommandArgument must convert to an integer category ID. A conversion failure is
                ' not an ExceptionLogicaNegocio, so the Catch below does not handle it.
                idCategoriaRiesgo = CInt(e.CommandArgument)
                tblModeloCategoria.TblModeloCategoria(0).idModeloCategoria = 0
                tblModeloCategoria.TblModeloCategoria(0).idModRiesgo = idmodRiesgo
                tblModeloCategoria.TblModeloCategoria(0).idCategoriaRiesgo = idCategoriaRiesgo

                Dim daoConfiguracion As IaudConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
                daoConfiguracion.EstablecerRelacionModeloCategoria(tblModeloCategoria)

                Dim Exito As Integer
                Exito = 1
                ' Reloading with a GET makes the page rebind on a non-postback load, so the newly
                ' linked category drops out of the list. The query keys match the ones Page_Load
                ' reads.
                Response.Redirect("EstablecerRelModeloCategoria.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdModRiesgo=" + Request("IdModRiesgo") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&Exito=" & Exito)

            End If


        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions reach here. They are shown in the error control, and
            ' any earlier success message is hidden.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            lblRelacionExito.Visible = False

        End Try
    End Sub

    ''' <summary>
    ''' The grid does not keep its data source across postbacks, so the list is queried again using
    ''' the IDs restored in Page_Load.
    ''' </summary>
    Protected Sub gvListaCategorias_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCategorias.PageIndexChanging

        Dim daoConfiguracion As IaudConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)
        Dim tblModeloCategoria As DsModeloCategoria = daoConfiguracion.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(idEmpresa, idmodRiesgo)
        gvListaCategorias.PageIndex = e.NewPageIndex
        gvListaCategorias.DataSource = tblModeloCategoria
        gvListaCategorias.DataBind()
    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' Passes the restored company ID plus the original query values back to the relation list.
        Response.Redirect("ListarRelacionModeloRiesgoCategoria.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdModRiesgo=" + Request("IdModRiesgo") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("PeriodoFiscal"))
    End Sub

    Protected Sub btnMantCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantCategoria.Click
        Response.Redirect("audListarCategorias.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdModRiesgo=" + Request("IdModRiesgo") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("PeriodoFiscal"))
    End Sub

End Class
