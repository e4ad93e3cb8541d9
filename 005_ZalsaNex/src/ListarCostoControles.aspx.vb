Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Resources.Resource
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Class ListarCostoControles
    Inherits BasePage

    ''' <summary>
    ''' Current company id. Page fields are reset on every request, so Page_Load reloads it from
    ''' lblIdEmpresa, which keeps its text across postbacks through view state.
    ''' </summary>
    Private idEmpresaActual As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        btnVolver.Visible = True

        ' The grid and company name load only on the first request; on postbacks the controls keep
        ' their contents from view state.
        If Not IsPostBack Then
            LlenarDatosCostoControles()
            ' The IdEmpresa request value is copied into the label so it survives later postbacks.
            ' CInt throws if the value is not numeric.
            If IsNothing(Request("IdEmpresa")) = False Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresaActual = CInt(lblIdEmpresa.Text)
                CargarNombreEmpresa(idEmpresaActual)
            End If
        End If

        ' This runs on postbacks too, so btnVolver_Click has the id. If the label is empty,
        ' idEmpresaActual stays 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresaActual = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    Protected Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim IConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = IConfiguracionEmpresa.CargarEmpresa(IdEmpresa)

        ' Uses the first company row returned, so the lookup must find a row for this id.
        lblNombreE.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Private Sub LlenarDatosCostoControles()

        Dim iconfiguracionElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' The cost list is fetched without any company id, so it does not depend on IdEmpresa.
        Dim dsCostoControl As DsCostoControl = iconfiguracionElementoSGR.ConsultarCostoControles()

        gvListaCostoControl.DataSource = dsCostoControl
        gvListaCostoControl.DataBind()

        gvListaCostoControl.Visible = True

    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVolver.Click
        ' If no company was given, idEmpresaActual is 0 and the redirect carries IdEmpresa=0.
        Response.Redirect("ElementosSGR.aspx?IdEmpresa=" & idEmpresaActual)
    End Sub
End Class
