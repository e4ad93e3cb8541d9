Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

Public Class EditarFactorImpactado
    Inherits BasePage

    ''' <summary>
    ''' On the first load IdEmpresa is required, since CInt of an empty label fails, and the label
    ''' keeps it for postbacks. Without IdFactorI the page opens blank for a new factor.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            lblIdEmpresa.Text = Request("IdEmpresa")
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            If Not IsNothing(Request("IdFactorI")) Then
                CargarFactorI(CInt(Request("IdFactorI")))
            End If
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Filling lblIdFactorI marks the page as editing; btnAceptar_Click reads it to decide between
    ''' a new factor and an existing one.
    ''' </summary>
    Private Sub CargarFactorI(ByVal IdFactorI As Integer)
        Dim configuracionSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsFactorI As DsFactorImpactado = configuracionSGR.CargarFactorI(IdFactorI)
        lblIdFactorI.Text = dsFactorI.TblFactorImpactado(0).idFactorImpactado
        txtDescripcion.Text = dsFactorI.TblFactorImpactado(0).descripcionFactor
    End Sub

    ''' <summary>
    ''' Guarda el factor (nuevo si no tiene id) y vuelve a la lista; una descripción repetida se muestra en ucErroresLN.
    ''' </summary>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim dsFactorI As New DsFactorImpactado
        ' A one-row dataset carries the factor to the service; an empty lblIdFactorI becomes id 0,
        ' the new-factor case.
        dsFactorI.TblFactorImpactado.AddTblFactorImpactadoRow(dsFactorI.TblFactorImpactado.NewTblFactorImpactadoRow())
        If lblIdFactorI.Text <> "" Then
            dsFactorI.TblFactorImpactado(0).idFactorImpactado = lblIdFactorI.Text
        Else
            dsFactorI.TblFactorImpactado(0).idFactorImpactado = 0
        End If
        dsFactorI.TblFactorImpactado(0).idEmpresa = lblIdEmpresa.Text
        dsFactorI.TblFactorImpactado(0).descripcionFactor = txtDescripcion.Text

        Dim configuracionSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' On a business error the page stays, showing the errors and keeping the typed
        ' description; only a successful save goes back to the list.
        Try
            configuracionSGR.GuardarFactorI(dsFactorI)
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            Exit Sub
        End Try
        Response.Redirect("ListarFactorImpactado.aspx?IdEmpresa=" & lblIdEmpresa.Text)
    End Sub

    ''' <summary>
    ''' Returns to the same company's list without saving.
    ''' </summary>
    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        Response.Redirect("ListarFactorImpactado.aspx?IdEmpresa=" & lblIdEmpresa.Text)
    End Sub
End Class
