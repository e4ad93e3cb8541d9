Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Public Class MenuSeguridad
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' On postbacks the label keeps its text, so only the first load reads IdEmpresa from
            ' the request.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
            End If

            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The header receives this query string so its links carry the company and user ids
            ' forward.
            Dim args As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")

            ' The security section uses menu code "0401", while the configuration page uses "0403"
            ' with the same remaining arguments.
            master.CargarMenu("0401", 8, args, 0, lblIdEmpresa.Text)
            master.RutaPagina("0401", args)
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmp As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ejemploEmpresa As Integer
        Dim datos As DsEmpresa = configuracionEmp.CargarEmpresa(IdEmpresa)
        ' When no company row comes back, the method returns before the sample check, leaving
        ' lblNombreEmpresa unchanged.
        If datos.TblEmpresa.Count = 0 Then Exit Sub
        ejemploEmpresa = dao.EmpresaEjemplo(IdEmpresa)
        ' A positive count from EmpresaEjemplo adds the localized "lblEjemplo" suffix after a
        ' hyphen.
        If ejemploEmpresa > 0 Then
            lblNombreEmpresa.Text = datos.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = datos.TblEmpresa(0).nombreEmpresa
        End If
    End Sub

End Class
