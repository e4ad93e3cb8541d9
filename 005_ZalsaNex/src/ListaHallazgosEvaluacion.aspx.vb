' Binds the findings report on the first request and then builds the master page's menu and
' breadcrumb, while postbacks skip all of it. The report gets company, study and stage ids from
' the query string only when IdEmpresa is present.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes

Public Class ListaHallazgosEvaluacion
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then


            Dim HallazgosE As HallazgosResumidoSitioPrueba = rvListaComprobacion.Report

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                HallazgosE.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                HallazgosE.IdEstudio = CInt(Request.Item("IdEstudio"))
                ' The stage is the first six characters of id. Left returns a shorter string
                ' whole, and returns an empty string for Nothing.
                HallazgosE.IdEtapa = Left(Request("id"), 6)
                HallazgosE.PageSettings.Landscape = True
            End If

            Dim master As EncabezadoAudap = Me.Master

            Dim ruta As String
            ruta = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' CType turns a missing id into 0 and throws InvalidCastException on a non-numeric
            ' one, so these conversions run even when the IdEmpresa guard above was skipped.
            master.CargarMenu("0404", 6, ruta, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))


            ' The stage prefix picks the breadcrumb key: 040406 gives 0404060202 and 040407 gives
            ' 0404070202. Any other prefix sets no breadcrumb.
            If Left(Request("id"), 6) = "040406" Then
                master.RutaPagina("0404060202", ruta)
            ElseIf Left(Request("id"), 6) = "040407" Then
                master.RutaPagina("0404070202", ruta)
            End If
        End If
    End Sub

End Class
