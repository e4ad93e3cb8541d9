Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls

Public Class ListarAgentesGeneradoresEstudio
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Ids are read only on the first request; later postbacks, such as grid row commands, read
        ' them back from the labels instead.
        If Not IsPostBack Then


            'LLena Id de Empresa (auditora), Id de Usuario y Id de Estudio
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))
            End If
            ' The grid and the heading names load only when a study id is supplied; the encoded
            ' label text is passed as the Integer study id.
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Server.HtmlEncode(Request("IdEstudio"))
                LlenarDatosAgentes(lblIdEstudio.Text)
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            End If
            Dim MasterPage As EncabezadoAudap = Me.Master
            ' With ids 3, 7 and 12 this gives "?idEmpresa=3&idUsuario=7&idEstudio=12"; a missing
            ' company or study id leaves its value empty.
            Dim ParamURL As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            ' The menu and the page path both receive the same query string, so their links carry
            ' the current ids.
            MasterPage.CargarMenu("0404", 6, ParamURL, lblIdEstudio.Text, lblIdEmpresa.Text)
            MasterPage.RutaPagina("0404030701", ParamURL)
        End If

    End Sub

    'Llenar Datos del Estudio en Historia de Auditoria
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim SGER As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dtsestudio As DsEstudio

        dtsestudio = SGER.CargarEstudio(idEstudio)

        ' Only the first row of the loaded study is read, so the study id must match a row.
        Me.lblNombreEstudio.Text = dtsestudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dtsestudio.TblEstudio(0).nombreEmpresa

    End Sub

    Private Sub LlenarDatosAgentes(idEstudio As Integer)
        Dim SI As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenaza As DsEstudioAmenazaAgente

        ' Each grid row holds one generating agent's inherent risk for this study.
        dsEstudioAmenaza = SI.ConsultarRiesgoInherentePorAgenteGenerador(idEstudio)

        gvListaAgentes.DataSource = dsEstudioAmenaza
        gvListaAgentes.DataBind()
        gvListaAgentes.Visible = True
    End Sub

    Protected Sub gvListaAgentes_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAgentes.RowCommand
        Try

            ' The row's CommandArgument is the agent id; the company, study and user ids are
            ' forwarded with it to the segment report.
            If e.CommandName = "VER" Then
                Response.Redirect("ReporteRISegmento.aspx" & "?IdEmpresa=" & lblIdEmpresa.Text & "&IdAgente=" & e.CommandArgument & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
            End If

        Catch exLogicaNegocio As ExceptionLogicaNegocio
        End Try
    End Sub

End Class
