Imports System.Data
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Code-behind for the internal-control follow-up report. It maps the menu id to a stage, looks up
''' the study's latest cut-off date for that stage and passes it to the report.
''' </summary>
Public Class InFormeSeguimientoControlInterno
    Inherits BasePage

    Private idEmpresa As Integer


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strParameters As String
            strParameters = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & _
                "&idUsuario=" & Request("idUsuario")
            EncabezadoAudap.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' The breadcrumb is fixed to 040408010302 whatever id arrives.
            EncabezadoAudap.RutaPagina("040408010302", strParameters)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            ' The ids here have twelve characters. When none of them matches, lblEtapa keeps its
            ' markup value, and that value is what the cut-off query below receives.
            If Request("id") = "040408010302" Then
                lblEtapa.Text = "040405"
                lblTipoSeguimiento.Text = "CI"
            ElseIf Request("id") = "040408020302" Then
                lblEtapa.Text = "040406"
                lblTipoSeguimiento.Text = "PC"
            ElseIf Request("id") = "040408030302" Then
                lblEtapa.Text = "040407"
                lblTipoSeguimiento.Text = "PS"
            End If


        End If

        Dim dao As New audDaoEjecucionSeguimiento
        Dim ds As DataSet

        ' Runs on every request, before the IdEmpresa test. The first row's idFechaCorte is read
        ' further down, so an empty result table throws there.
        ds = dao.ConsultarMaximaFechadeCorte(CInt(Request("idEstudio")), lblEtapa.Text)

        Dim objReport As Com.Alvozo.Reportes.InFormeSeguimientoControlInterno
        objReport = Me.rvInformeConsolidadoAreasDetallado.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            ' Left keeps the first six characters. For example, 040408020302 becomes 040408, as do
            ' all three known ids, while the actual stage goes to EtapaSeguimiento.
            objReport.IdEtapa = String.Format(Left(Request("id"), 6))
            ' The report level is fixed at P5 and the site and area are fixed at 0, whichever
            ' stage is chosen; only the type and stage vary.
            objReport.NivelInforme = "P5"
            objReport.IdSitioSeleccionado = 0
            objReport.IdEstudioArea = 0
            objReport.IdFechaCorte = ds.Tables(0).Rows(0).Item("idFechaCorte")
            objReport.IdEmpresa = CInt(Request("IdEmpresa"))
            objReport.IdEstudio = CInt(Request("idEstudio"))
            objReport.TipoSeguimiento = lblTipoSeguimiento.Text
            objReport.EtapaSeguimiento = lblEtapa.Text
            objReport.TipoResponsabilidad = "RI"
            objReport.PageSettings.Landscape = True
        End If


    End Sub

End Class
