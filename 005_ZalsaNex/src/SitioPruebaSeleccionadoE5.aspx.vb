Imports Com.Alvozo.Reportes

Partial Public Class SitioPruebaSeleccionadoE5
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the report and the menu on the first load, then checks for data on every request,
    ''' postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvSitioPruebaSeleccionado.Report, Com.Alvozo.Reportes.SitioPruebaSeleccionadoE5)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
                ' The stage is the first six characters of "id", e.g. "0404070101" gives "040407".
                rep.IdEtapa = Left(Request("id"), 6)
                rep.PageSettings.Landscape = True
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            Dim url = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            mPagina.CargarMenu("0404", 6, url, Request("IdEstudio"), Request("IdEmpresa"))
            mPagina.RutaPagina("0404070101", url)
        End If

        ' Runs outside the IsPostBack block, so the no-data check is applied again on every
        ' postback; the string is converted to Integer at the call.
        ExisteInfo(Request("idEstudio"))
    End Sub

    ''' <summary>
    ''' Asks the report class whether the study has data and swaps the viewer for a notice when it
    ''' has none.
    ''' </summary>
    Protected Sub ExisteInfo(IdEstudio As Integer)
        Dim rep = CType(rvSitioPruebaSeleccionado.Report, Com.Alvozo.Reportes.SitioPruebaSeleccionadoE5)
        ' A Shared method on the report class does the check, so no report instance is needed.
        Dim siExiste As Boolean = Com.Alvozo.Reportes.SitioPruebaSeleccionadoE5.ExisteInfo(IdEstudio)

        ' When data exists, visibility is not changed and stays as the markup sets it.
        If Not siExiste Then
            lblNoInfo.Visible = True
            rvSitioPruebaSeleccionado.Visible = False
        End If
    End Sub
End Class
