Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Agrega un sector económico; lo abre "Ver sectores" del formulario de empresa, al que vuelve.
''' </summary>
Partial Public Class EditarSectorE
    Inherits BasePage

    ''' <summary>
    ''' Errors are hidden on each request, so they show only after the click that caused them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
    End Sub

    Protected Sub btnAgregarSE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarSE.Click
        ' A new sector always goes with id 0 and an empty description; only its name comes from
        ' the form.
        Dim ds As New DsSectorEconomico
        ds.TblSectorEconomico.AddTblSectorEconomicoRow(ds.TblSectorEconomico.NewTblSectorEconomicoRow)
        ds.TblSectorEconomico(0).idSector = 0
        ds.TblSectorEconomico(0).nombreSector = txtNombreSectorE.Text
        ds.TblSectorEconomico(0).descripcionSector = ""

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Try
            servicio.GuardarSectorEconomico(ds)
            lblMensExitoSE.Text = CType(GetGlobalResourceObject("Idioma", "lblExito"), String)
            lblMensExitoSE.Visible = True
            ' After a successful save the add button is hidden, so the same name can't be sent
            ' twice from this page; after a business error it stays for another try.
            btnAgregarSE.Visible = False
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub btnVolverSE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolverSE.Click
        ' The new-company form sends IdEmpresa=0 while its company is not saved yet: it reopens empty.
        If Val(Request("IdEmpresa")) > 0 Then
            Response.Redirect("EditarEmpresa.aspx?IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario"))
        Else
            ' Val gives 0 for a missing or non-numeric IdEmpresa, so those cases also land here;
            ' idUsuario is passed on in both branches.
            Response.Redirect("EditarEmpresa.aspx?idUsuario=" & Request("idUsuario"))
        End If
    End Sub
End Class
