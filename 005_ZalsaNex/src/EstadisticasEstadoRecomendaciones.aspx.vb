Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
''' <summary>
''' Code-behind that turns a menu id into a stage code and a tracking type and feeds them to the
''' recommendation-status statistics report.
''' </summary>
Public Class EstadisticasEstadoRecomendaciones
    Inherits BasePage

    Private idEmpresa As Integer


    ''' <summary>
    ''' Labels keep their Text in view state, so on postbacks the report is rebuilt from the stage
    ''' and type set on the first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strParameters As String
            strParameters = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & _
                "&idUsuario=" & Request("idUsuario")
            EncabezadoAudap.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ' When id is missing, the breadcrumb falls back to 0404080102. The label mapping below
            ' has no such fallback, so the labels keep their markup values in that case.
            EncabezadoAudap.RutaPagina(If(Request("id"), "0404080102"), strParameters)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If


            ' For example, id 0404080202 sets stage 040406 and type PC; any other id leaves both
            ' labels unchanged.
            If Request("id") = "0404080102" Then
                lblEtapa.Text = "040405"
                lblTipoSeguimiento.Text = "CI"
            ElseIf Request("id") = "0404080202" Then
                lblEtapa.Text = "040406"
                lblTipoSeguimiento.Text = "PC"
            ElseIf Request("id") = "0404080302" Then
                lblEtapa.Text = "040407"
                lblTipoSeguimiento.Text = "PS"
            End If

        End If

        Dim objReport As Com.Alvozo.Reportes.EstadisticasEstadoRecomendaciones
        objReport = Me.rvHallazgos.Report

        ' The report gets its company, study, type and stage only when IdEmpresa is present, and
        ' it always prints in landscape.
        If Not IsNothing(Request("IdEmpresa")) Then
            objReport.IdEmpresa = CInt(Request("IdEmpresa"))
            objReport.IdEstudio = CInt(Request("idEstudio"))
            objReport.TipoSeguimiento = lblTipoSeguimiento.Text
            objReport.IdEtapa = lblEtapa.Text
            idEmpresa = CInt(Request("IdEmpresa"))
            objReport.PageSettings.Landscape = True
        End If
    End Sub

End Class
