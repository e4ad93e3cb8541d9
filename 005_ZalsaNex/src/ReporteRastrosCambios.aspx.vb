Imports Com.Alvozo.Reportes
Imports LogicaNegocio
Imports Comunes
Public Class ReporteRastrosCambios
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' Every filter is copied from the request only when its key exists; otherwise the
            ' report property keeps the value it already holds.
            Dim rpt As Com.Alvozo.Reportes.ReporteRastrosCambios = rvReporteRastrosCambios.Report

            If Not IsNothing(Request("IdEmpresa")) Then
                rpt.IdEmpresa = Request("IdEmpresa")
            End If

            ' tabla, tipoOperacion and the option flags are independent; any subset may be
            ' supplied.
            If Not IsNothing(Request("tabla")) Then
                rpt.tabla = Request("tabla")
            End If
            If Not IsNothing(Request("tipoOperacion")) Then
                rpt.tipoOperacion = Request("tipoOperacion")
            End If
            If Not IsNothing(Request("opcionFecha")) Then
                rpt.opcionFecha = Request("opcionFecha")
            End If
            If Not IsNothing(Request("opcionUsuario")) Then
                rpt.opcionUsuario = Request("opcionUsuario")
            End If
            ' fechaDe and fechaHasta are assigned straight from request text, with no parsing or
            ' range check on this page.
            If Not IsNothing(Request("fechaDe")) Then
                rpt.fechaDe = Request("fechaDe")
            End If
            If Not IsNothing(Request("fechaHasta")) Then
                rpt.fechaHasta = Request("fechaHasta")
            End If
            If Not IsNothing(Request("cadenaUsuarios")) Then
                rpt.cadenaUsuarios = Request("cadenaUsuarios")
            End If

            ' Unlike the other filters, IdEstudio is always set: a missing key forces 0 instead of
            ' leaving the prior value.
            If Not IsNothing(Request("IdEstudio")) Then
                rpt.IdEstudio = Request("IdEstudio")
            Else
                rpt.IdEstudio = 0
            End If

            Dim encabezado = CType(Me.Master, EncabezadoAudap)
            ' The header link carries only company and user, not the filter values, so menu links
            ' lose the current filters.
            Dim vinculo As String = "?idEmpresa=" + Request("IdEmpresa") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0403", 8, vinculo, 0, Request("IdEmpresa"))
            encabezado.RutaPagina("0403020301", vinculo)

        End If
    End Sub

End Class
