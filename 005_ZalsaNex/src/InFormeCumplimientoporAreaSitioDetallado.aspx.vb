Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl

Public Class InFormeCumplimientoporAreaSitioDetallado
    Inherits BasePage

    Private idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The selected sites and areas are copied into labels on the first load only. The labels
        ' keep their text across postbacks, so later requests configure the report with the same
        ' selection.
        If Not IsPostBack Then
            Dim pagina As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            pagina.RutaPagina("040406030402", parametros)
            If (Not IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
            If (Not IsNothing(Request("idSitiosSeleccionados"))) Then
                lblIdSitioSeleccionado.Text = Request("idSitiosSeleccionados")
            Else
                ' The integer 0 converts implicitly to the text "0" when no sites were passed in.
                lblIdSitioSeleccionado.Text = 0
            End If
            ' This page reads the area from idAreasSeleccionados. The site-threat page reads it
            ' from idEstudioArea instead.
            If (Not IsNothing(Request("idAreasSeleccionados"))) Then
                lblIdEstudioArea.Text = Request("idAreasSeleccionados")
            Else
                lblIdEstudioArea.Text = 0
            End If
        End If
        Dim reporte As Com.Alvozo.Reportes.InFormeCumplimientoporAreaSitioDetallado = rvInformeControlInternoDetallado.Report
        ' Level "AS" takes the site and area from the labels, not from constants. The label text
        ' is assigned straight to the report properties, with no explicit conversion.
        If (Not IsNothing(Request("IdEmpresa"))) Then
            reporte.IdEmpresa = Request("IdEmpresa")
            reporte.IdEstudio = Request("idEstudio")
            reporte.IdEtapa = Left(Request("id"), 6)
            reporte.NivelInforme = "AS"
            reporte.IdSitioSeleccionado = lblIdSitioSeleccionado.Text
            reporte.IdEstudioArea = lblIdEstudioArea.Text
            reporte.IdFechaCorte = 0
            reporte.PageSettings.Landscape = True
        End If
    End Sub

End Class
