Imports System.Data
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Code-behind for the follow-up tests report. The menu id picks the stage, type and level,
''' optional query values choose the site and area, and the stage's latest cut-off date completes
''' the report parameters.
''' </summary>
Public Class InFormeSeguimientoPruebas
    Inherits BasePage

    Private idEmpresa As Integer


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strParameters As String
            strParameters = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & _
                "&idUsuario=" & Request("idUsuario")
            EncabezadoAudap.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            EncabezadoAudap.RutaPagina("040408010302", strParameters)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            ' Each id sets three labels together. For example, 040408030302 gives stage 040407,
            ' type PS and level P7.
            If Request("id") = "040408010302" Then
                lblEtapa.Text = "040405"
                lblTipoSeguimiento.Text = "CI"
                lblNivel.Text = "P5"
            ElseIf Request("id") = "040408020302" Then
                lblEtapa.Text = "040406"
                lblTipoSeguimiento.Text = "PC"
                lblNivel.Text = "P6"
            ElseIf Request("id") = "040408030302" Then
                lblEtapa.Text = "040407"
                lblTipoSeguimiento.Text = "PS"
                lblNivel.Text = "P7"
            End If

        End If

        ' Site and area are read again on every request, not kept from the first load. A missing
        ' value becomes "0" after the integer is converted to label text.
        If Not IsNothing(Request("idSitiosSeleccionados")) Then
            lblIdSitioSeleccionado.Text = Request("idSitiosSeleccionados")
        Else
            lblIdSitioSeleccionado.Text = 0
        End If

        If Not IsNothing(Request("idEstudioArea")) Then
            lblIdEstudioArea.Text = Request("idEstudioArea")
        Else
            lblIdEstudioArea.Text = 0
        End If

        ' The query runs with the stage held in lblEtapa, so it depends on the mapping above
        ' having matched on the first load.
        Dim dao As New audDaoEjecucionSeguimiento
        Dim ds As DataSet

        ' The first row of the first table supplies IdFechaCorte, so the query must return at
        ' least one row.
        ds = dao.ConsultarMaximaFechadeCorte(CInt(Request("idEstudio")), lblEtapa.Text)

        Dim objReport As Com.Alvozo.Reportes.InFormeSeguimientoPruebas
        objReport = Me.rvInformeSeguimientoPruebas.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            objReport.IdEmpresa = CInt(Request("IdEmpresa"))
            objReport.IdEstudio = CInt(Request("idEstudio"))
            ' All three known ids share the prefix 040408, so IdEtapa is the same for each of
            ' them, and the stage-specific code goes to EtapaSeguimiento.
            objReport.IdEtapa = Left(Request("id"), 6)
            objReport.NivelInforme = lblNivel.Text
            ' These parameters are taken from label text and converted to whatever types the
            ' report properties declare.
            objReport.IdSitioSeleccionado = lblIdSitioSeleccionado.Text
            objReport.IdEstudioArea = lblIdEstudioArea.Text
            objReport.IdFechaCorte = ds.Tables(0).Rows(0).Item("idFechaCorte")
            objReport.TipoSeguimiento = lblTipoSeguimiento.Text
            objReport.EtapaSeguimiento = lblEtapa.Text
            ' The responsibility type is fixed at RI here rather than read from the request.
            objReport.TipoResponsabilidad = "RI"
            objReport.PageSettings.Landscape = True
        End If


    End Sub

End Class
