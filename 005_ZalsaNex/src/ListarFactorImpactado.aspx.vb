Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Reportes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Comunes
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class ListarFactorImpactado
    Inherits BasePage
    ''' <summary>
    ''' Set from lblIdEmpresa on every request, because page fields start empty on each round trip
    ''' while the label's text is kept across postbacks.
    ''' </summary>
    Private idEmpresa As Integer
    Private idFactorI As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on each request so an error shown by an earlier row command does not linger.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The label carries the company id into later postbacks; a non-numeric IdEmpresa
                ' makes CInt throw here.
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)
                CargarNombreEmpresa(idEmpresa)
                LlenarDatosFactorI(idEmpresa)
            End If
        End If
        ' Runs on postbacks too, before the grid and button handlers that read idEmpresa.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresaBO As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
                      LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dataempresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        dataempresa = configuracionEmpresaBO.CargarEmpresa(IdEmpresa)
        ' Takes the first row of TblEmpresa, so CargarEmpresa must return at least one row for the
        ' id.
        lblNombreEmpresa.Text = dataempresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub LlenarDatosFactorI(ByVal idEmpresa As Integer)
        Dim configuracionSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = _
                LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dataList As DataSet
        dataList = configuracionSGR.ConsultarFactorI(idEmpresa)

        gvListaFactorI.DataSource = dataList
        gvListaFactorI.DataBind()

        ' With no rows the grid is hidden and the global Idioma resource lblNoExiste is shown in
        ' its place.
        If dataList.Tables(0).Rows.Count <= 0 Then
            gvListaFactorI.Visible = False
            lbFactorI.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lbFactorI.Visible = True
        Else
            gvListaFactorI.DataSource = dataList
            gvListaFactorI.DataBind()
            gvListaFactorI.Visible = True
            lbFactorI.Visible = False
        End If
    End Sub

    Protected Sub gvListaFactorI_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFactorI.RowCommand
        idEmpresa = CInt(lblIdEmpresa.Text)
        Try
            ' CommandArgument holds the clicked row's factor id; the edit page receives it
            ' together with the company id.
            If (e.CommandName = "EDITAR") Then
                Dim idFactorI As Integer = CInt(e.CommandArgument)
                Response.Redirect("EditarFactorImpactado.aspx?IdFactorI=" & idFactorI & "&IdEmpresa=" & idEmpresa)
            ElseIf (e.CommandName = "ELIMINAR") Then
                Dim idFactorI As Integer = CInt(e.CommandArgument)
                Dim configuracionSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                configuracionSGR.EliminarFactorI(idFactorI)
                Response.Redirect("ListarFactorImpactado.aspx?IdEmpresa=" & idEmpresa)
            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The grid keeps no data between requests, so the list is queried again with the company id
    ''' restored in Page_Load before the new page index is bound.
    ''' </summary>
    Protected Sub gvListaFactorI_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaFactorI.PageIndexChanging
        Dim configuracionSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = _
                 LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dataList As DataSet
        dataList = configuracionSGR.ConsultarFactorI(idEmpresa)
        gvListaFactorI.PageIndex = e.NewPageIndex
        gvListaFactorI.DataSource = dataList
        gvListaFactorI.DataBind()

    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVolver.Click
        idEmpresa = CInt(lblIdEmpresa.Text)
        Response.Redirect("ParametrosSGR.aspx?IdEmpresa=" & idEmpresa)

    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' Passes only the company id, with no IdFactorI, to the edit page.
        Response.Redirect("EditarFactorImpactado.aspx?idEmpresa=" & idEmpresa)

    End Sub
End Class
