Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
''' <summary>
''' Shows the report of selected threats by category for a study, or a no-data label when the study
''' has none.
''' </summary>
Public Class ReporteAmenazasSelPorCategoriaEnEstudio
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The DAO is resolved through the service locator and cast to its interface before
            ' use.
            Dim daoEstudioRiesgoAmenaza As IDaoEstudioRiesgoAmenaza = CType(ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
            Dim tblRiesgoAmenazaEstudio As New DataTable("Table")
            ' The DAO result is merged into a new table named Table, and that table's row count
            ' decides which control is shown.
            tblRiesgoAmenazaEstudio.Merge(CType(daoEstudioRiesgoAmenaza.ConsultarAmenazasSeleccionadasPorCategoriaEnEstudio(CInt(Request("IdEstudio"))).TblRiesgoAmenazaEstudio, DataTable))

            ' With at least one row the viewer gets its ids, and with zero rows the viewer is
            ' hidden and lblNoInfo is shown instead.
            If (tblRiesgoAmenazaEstudio.Rows.Count > 0) Then

                Dim reporte As Com.Alvozo.Reportes.ReporteAmenazasSelPorCategoriaEnEstudio = CType(rvAmenazasSelPorCategoriaEnEstudio.Report, Com.Alvozo.Reportes.ReporteAmenazasSelPorCategoriaEnEstudio)
                If Not IsNothing(Request("IdEmpresa")) Then
                    reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                    reporte.IdEstudio = CInt(Request("IdEstudio"))
                End If
            Else
                rvAmenazasSelPorCategoriaEnEstudio.Visible = False
                lblNoInfo.Visible = True
            End If



            ' Header setup runs in both branches, so the menu appears even when there is no data.
            Dim objEnc As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim url = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            objEnc.CargarMenu("0404", 6, url, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            objEnc.RutaPagina("04040304", url)

        End If
    End Sub

End Class
