Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports System.Web
Partial Public Class ListarRelacionModeloRiesgoCategoria
    Inherits BasePage

    ''' <summary>
    ''' Field values do not survive between requests, so Page_Load restores this id from
    ''' lblIdModRiesgo on every request before any event handler reads it.
    ''' </summary>
    Dim idModRiesgo As Integer
    ''' <summary>
    ''' Holds the company that owns the risk model, restored from lblIdEmpresa on every request and
    ''' used by the two navigation buttons.
    ''' </summary>
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request("IdModRiesgo")) Then
                ' The query value is a string compared with 1, so "1" picks the menu code 040202
                ' with moduloplaneacion=1 in the menu query string, and any other value picks
                ' 040201 with moduloplaneacion=2.
                If Request("moduloplaneacion") = 1 Then

                    Dim mstEncabezadoReporte As EncabezadoAudap
                    mstEncabezadoReporte = CType(Master, EncabezadoAudap)

                    Dim cadenaB As String
                    cadenaB = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal")

                    mstEncabezadoReporte.CargarMenu("040202", 8, cadenaB, Request("PeriodoFiscal"), Request("IdEmpresa"))
                Else

                    Dim mstEncabezadoReporte As EncabezadoAudap
                    mstEncabezadoReporte = CType(Master, EncabezadoAudap)

                    Dim cadenaB As String
                    cadenaB = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal")

                    mstEncabezadoReporte.CargarMenu("040201", 8, cadenaB, Request("PeriodoFiscal"), Request("IdEmpresa"))

                End If
                idModRiesgo = CType(Request("IdModRiesgo"), Integer)
                lblIdEmpresa.Text = LlenarDatosModeloRiesgo(CType(Request("IdModRiesgo"), Integer))
                ' The category query uses the IdEmpresa query value, not the model's company id
                ' that was just loaded.
                LlenarDatosCategoriaAmenaza(CType(Request("IdModRiesgo"), Integer), CType(Request("IdEmpresa"), Integer))
                lblIdModRiesgo.Text = idModRiesgo
                idEmpresa = CType(lblIdEmpresa.Text, Integer)
            End If

        End If

        ' Runs on postbacks as well, so handlers like PageIndexChanging and the buttons see the
        ' ids set on the first load.
        If lblIdModRiesgo.Text <> "" Then
            idModRiesgo = CType(lblIdModRiesgo.Text, Integer)
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CType(lblIdEmpresa.Text, Integer)
        End If

    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object, which here is the model's idEmpresa as
    ''' text. It reads only row 0 of each dataset, so it needs the model and company to exist.
    ''' lblNombreModelo uses the company from the query string, while lblNombreEmpresa uses the
    ''' model's company.
    ''' </summary>
    Private Function LlenarDatosModeloRiesgo(ByVal idModRiesgo As Integer)
        Dim svcEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        svcEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa
        dsEmpresa = svcEmpresa.CargarEmpresa(CType(Request("IdEmpresa"), Integer))

        Dim dsModelo As DsModeloRiesgo
        dsModelo = svcEmpresa.CargarModeloRiesgoPorIdModelo(idModRiesgo)

        lblNombreModelo.Text = ": " & dsModelo.TblModRiesgo(0).nombreModalidad & " " & dsEmpresa.TblEmpresa(0).nombreEmpresa
        lblIdEmpresa.Text = dsModelo.TblModRiesgo(0).idEmpresa
        CargarNombreEmpresa(CType(lblIdEmpresa.Text, Integer))
        Return lblIdEmpresa.Text

    End Function

    ''' <summary>
    ''' Shows the name of the given company, reading only the first row returned.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim svcEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        svcEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa
        dsEmpresa = svcEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Private Sub LlenarDatosCategoriaAmenaza(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer)

        Dim svcEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        svcEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsCategoria As DsCategoriaRiesgo
        dsCategoria = svcEmpresa.ConsultarCategoriasPorModeloRiesgo(idModRiesgo, idEmpresa)

        ' An empty result hides the grid and shows the localized "lblNoExiste" resource text.
        ' String.Format with no arguments returns that text as it is.
        If dsCategoria.Tables(0).Rows.Count > 0 Then

            gvListaRelModeloCategoria.DataSource = dsCategoria
            gvListaRelModeloCategoria.DataBind()
            gvListaRelModeloCategoria.Visible = True
            lblNoRelacion.Visible = False
        Else
            gvListaRelModeloCategoria.Visible = False
            lblNoRelacion.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            lblNoRelacion.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Only the "ELIMINAR" command acts, and its CommandArgument must parse as the relation's
    ''' integer id. After deleting, it redirects to this page with the same parameters, so the grid
    ''' is rebuilt from fresh data.
    ''' </summary>
    Protected Sub gvListaRelModeloCategoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRelModeloCategoria.RowCommand

        Try
            Dim idRelModeloCat As Integer
            If e.CommandName = "ELIMINAR" Then
                idRelModeloCat = CType(e.CommandArgument, Integer)
                Dim svcConfiguracion As audConfiguracion.IaudConfiguracionElementoSGR
                svcConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionElementoSGR)

                svcConfiguracion.EliminarRelacionModeloCategoria(idRelModeloCat)

                Response.Redirect("ListarRelacionModeloRiesgoCategoria.aspx?" & "IdModRiesgo=" & idModRiesgo & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idEmpresa=" & Request("IdEmpresa"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The grid keeps no data source across postbacks, so the categories are queried again before
    ''' binding the new page. This uses idModRiesgo restored in Page_Load and the IdEmpresa query
    ''' value.
    ''' </summary>
    Protected Sub gvListaRelModeloCategoria_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaRelModeloCategoria.PageIndexChanging
        Dim svcEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        svcEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsRelacion As DsCategoriaRiesgo
        dsRelacion = svcEmpresa.ConsultarCategoriasPorModeloRiesgo(idModRiesgo, CType(Request("IdEmpresa"), Integer))

        gvListaRelModeloCategoria.PageIndex = e.NewPageIndex
        gvListaRelModeloCategoria.DataSource = dsRelacion
        gvListaRelModeloCategoria.DataBind()
    End Sub

    Protected Sub btnEstablecerRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEstablecerRelacion.Click
        ' Passes idEmpresa, which is the model's company taken from the label, rather than the
        ' IdEmpresa query value.
        Response.Redirect("EstablecerRelModeloCategoria.aspx?" & "IdEmpresa=" & idEmpresa & "&IdModRiesgo=" & Request("IdModRiesgo") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal"))
    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' Returns to the model selection page, keeping moduloplaneacion and PeriodoFiscal so the
        ' menu context stays the same.
        Response.Redirect("../audPlaneacionAuditoria/audSeleccionModeloRiesgo.aspx?" & "IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal"))
    End Sub


End Class
