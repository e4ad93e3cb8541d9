Imports Com.Alvozo.Reportes.ReporteResultadosFactoresNivSeg
Public Class ReporteResultadosFactoresNivSeg
    Inherits BasePage

    ''' <summary>
    ''' Filled from the request in Page_Load whenever IdEmpresa is present; otherwise stays 0.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEmpresaAuditada As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MasterPage As EncabezadoAudap = Me.Master
        ' moduloplaneacion is fixed at 2 in the menu links; respuestasFactor treats any value
        ' other than 1 as its external branch, which uses this same
        ' CargarMenuPlaneacionAnualExternas menu.
        Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        MasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))

        Dim ReporteResultadosFactoresNivSeg As Com.Alvozo.Reportes.ReporteResultadosFactoresNivSeg = rvResultFactoresPorEntidad.Report
        ' Only IdEmpresa is checked, yet four more parameters are read. Assigning a missing
        ' IdEmpresaAuditada to the Integer field gives 0, and a non-numeric one throws
        ' InvalidCastException.
        If Not IsNothing(Request("IdEmpresa")) Then
            ReporteResultadosFactoresNivSeg.IdEmpresa = Request("IdEmpresa")
            ReporteResultadosFactoresNivSeg.IdEmpresaAuditada = Request("IdEmpresaAuditada")
            ReporteResultadosFactoresNivSeg.AnnoFiscal = Request("PeriodoFiscal")
            ' The sector id comes from the IdSectorE parameter, not from the idSector key used by
            ' the other pages.
            ReporteResultadosFactoresNivSeg.IdSector = Request("IdSectorE")
            idEmpresa = Request("IdEmpresa")
            idEmpresaAuditada = Request("IdEmpresaAuditada")
        End If
    End Sub

End Class
