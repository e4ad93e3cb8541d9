' Offers a form for saving a company-type name within one company's context, then sends the user
' back to the company edit page. On first load it builds the menu from the query values, copies
' the company id and auditor name into labels, and looks up the company name. Those labels carry
' the values across postbacks, and idEmpresa is restored from them on every request. Saving packs
' the entered name into a one-row typed dataset for the configuration service, and business-logic
' errors go to the error control.
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio

Partial Public Class audEditarTipoE
    Inherits BasePage
    ''' <summary>
    ''' Set again from lblIdEmpresa on each request, because the page instance does not keep fields
    ''' between postbacks.
    ''' </summary>
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim MasterPg As EncabezadoAudap = CType(Master, EncabezadoAudap)

            Dim strQuery As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal")

            MasterPg.CargarMenu("040201", 8, strQuery, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)
                CargarNombreEmpresa(idEmpresa)
            End If
            If Not IsNothing(Request("Auditora")) Then
                ' Stored HTML-encoded; btnVolverTE_Click decodes it before reusing it in a URL.
                lblAuditora.Text = Server.HtmlEncode(Request("Auditora"))
            End If
        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim audiservicio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa = audiservicio.CargarEmpresa(idEmpresa)

        ' With no matching company row, both name labels are hidden instead of left empty.
        If dsEmpresa.TblEmpresa.Count > 0 Then
            lblNombreE.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreE.Visible = False
            lblNomEmpresa.Visible = False
        End If
    End Sub

    Protected Sub btnAgregarTE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarTE.Click
        Dim ds As New LogicaNegocio.DsTipoEmpresa
        ' Adds one blank row so the code below can address it as index 0.
        ds.TblTipoEmpresa.AddTblTipoEmpresaRow(ds.TblTipoEmpresa.NewTblTipoEmpresaRow)

        ' An empty label sends idTipoEmpresa 0.
        If lblIdTipoE.Text <> "" Then
            ds.TblTipoEmpresa(0).idTipoEmpresa = CInt(lblIdTipoE.Text)
        Else
            ds.TblTipoEmpresa(0).idTipoEmpresa = 0
        End If
        ds.TblTipoEmpresa(0).nombreTipoEmpresa = txtNombreTipoE.Text

        Dim audiServicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Try
            audiServicio.GuardarTipoEmpresa(ds)
            lblMensExitoTipoE.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblMensExitoTipoE.Visible = True
            btnVolverTE.Visible = True
            btnAgregarTE.Visible = False
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarTE.Visible = True
            btnVolverTE.Visible = True
        End Try
    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Response.Redirect(Session("paginaVolver"))
    End Sub

    Protected Sub btnVolverTE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolverTE.Click
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
            ' Decoding undoes the encoding from Page_Load before URL-encoding, e.g. "A&B" is
            ' stored as "A&amp;B", decoded to "A&B" and sent as "A%26B".
            Response.Redirect("EditarEmpresa.aspx?IdEmpresa=" & idEmpresa & "&Auditora=" & Server.UrlEncode(Server.HtmlDecode(lblAuditora.Text)) & "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("EditarEmpresa.aspx?Auditora=" & Server.UrlEncode(Server.HtmlDecode(lblAuditora.Text)) & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub
End Class
