Imports System.Web.UI
Partial Public Class MenuPrincipal
    Inherits BasePage

    ''' <summary>
    ''' Fields do not survive between requests, so this value is rebuilt from the label on every
    ''' load.
    ''' </summary>
    Private idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim args As String = "?idEmpresa=" & Request("IdEmpresa")

            ' PeriodoFiscal and IdEmpresa are passed straight from the query string.
            master.CargarMenu("04", 0, args, Request("PeriodoFiscal"), Request("IdEmpresa"))

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                lblIdEmpresa.Text = idEmpresa
            End If
        End If

        ' This runs on postbacks too, restoring the id from the label's persisted text.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
    End Sub
End Class
