Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteEscenarioObjetivo
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep As Com.Alvozo.Reportes.ReporteEscenarioObjetivo = CType(rvEscenarioObjetivo.Report, Com.Alvozo.Reportes.ReporteEscenarioObjetivo)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                ' IdTipoEscenario is copied only inside the IdEmpresa check, so a request without
                ' IdEmpresa leaves both report values unset.
                rep.IdTipoEscenario = Request("IdTipoEscenario")
            End If

            ' Any modulo key, even an empty one, selects study menu 0404 at level 8 with the
            ' request's study id. This page reads modulo, not mod.
            If Not IsNothing(Request("modulo")) Then
                Dim audap As EncabezadoAudap = Me.Master
                Dim url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
                audap.CargarMenu("0404", 8, url, Request("idEstudio"), Request("idEmpresa"))
                audap.RutaPagina("0404010102", url)
            Else
                Dim audap As EncabezadoAudap = Me.Master
                ' Without modulo, the link drops idEstudio and the page sits under menu 0403 with
                ' study 0.
                Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
                audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
                audap.RutaPagina("0403020201", url)
            End If
        End If
    End Sub

End Class
