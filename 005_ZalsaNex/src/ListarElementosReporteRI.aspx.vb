Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Lists the categories, organizational areas or scenarios of one risk study, chosen by the
''' VistaReporte request value, and redirects to ReportesRiesgoInherente.aspx for the row the user
''' picks. On the first request Page_Load reads the study id, loads the company and study names
''' through ObtenerIdEmpresa, and then binds one of three grids in LlenarDatos. The labels
''' lblIdEstudio, lblIdEmpresa and lblVistaReporte carry the ids and the view number across
''' postbacks, because the vistaReporte field starts at zero on each request. Each grid's RowCommand
''' handler builds its redirect from these labels and the clicked row's command argument.
''' </summary>
Public Class ListarElementosReporteRI
    Inherits BasePage
    ''' <summary>
    ''' View number: 1 for categories, 2 for areas and 3 for scenarios. It stays 0 when no view is
    ''' given, and it is restored from lblVistaReporte on postbacks.
    ''' </summary>
    Private vistaReporte As Integer

#Region "Page Events"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' This must be set before LlenarDatos runs below, because that method picks the grid
            ' from this value. The text is converted implicitly to Integer.
            If Not IsNothing(Request("VistaReporte")) Then
                vistaReporte = Request("VistaReporte")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' This call also fills the company and study name labels as a side effect.
                lblIdEmpresa.Text = ObtenerIdEmpresa(lblIdEstudio.Text)
                LlenarDatos(lblIdEstudio.Text)
            End If


            ' Saved here so that postbacks, where the field is back to zero, can restore the view
            ' in the check below.
            lblVistaReporte.Text = vistaReporte
            Dim _Master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' If IdEstudio is absent, both id labels keep their existing text, and the same query
            ' string goes to both master-page calls.
            Dim query As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            _Master.CargarMenu("0404", 6, query, lblIdEstudio.Text, lblIdEmpresa.Text)
            _Master.RutaPagina("04040306", query)
        End If

        If (lblVistaReporte.Text <> "") Then
            vistaReporte = lblVistaReporte.Text
        End If
        ' At most one heading shows. For example, view 2 shows only lblListadoAreas, and view 0
        ' hides all three.
        lblListadoCategoria.Visible = vistaReporte = 1
        lblListadoAreas.Visible = vistaReporte = 2
        lblListadoEscenarios.Visible = vistaReporte = 3

    End Sub
#End Region
    Private Function ObtenerIdEmpresa(ByVal idEstudio As Integer) As Integer
        Dim servicioEstudioRiesgo As ISistemaGestionRiesgosEtapaUno = _
        CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), _
              ISistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = servicioEstudioRiesgo.CargarEstudio(idEstudio)

        ' Only the first row of TblEstudio is read.
        lblIdEmpresa.Text = estudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio

        ' The label text is returned and converted implicitly to the Integer return type.
        Return lblIdEmpresa.Text
    End Function
    Private Sub LlenarDatos(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaDos = _
        CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), _
              ISistemaGestionRiesgosEtapaDos)
        ' A view outside 1 to 3 binds no grid and leaves the grids' visibility untouched.
        Select Case vistaReporte
            Case 1
                Dim categorias As DsEstudioCategoria = servicio.ConsultarCategoriasCriticasPorEstudio(idEstudio)
                gvListaCategoria.DataSource = categorias
                gvListaCategoria.DataBind()
                gvListaCategoria.Visible = True
                gvListaArea.Visible = False
                gvListaEscenario.Visible = False
            Case 2
                Dim areas As DsEstudioArea = servicio.ConsultarAreasOrgAsociadasAIdEstudio(idEstudio)
                gvListaArea.DataSource = areas
                gvListaArea.DataBind()
                gvListaArea.Visible = True
                gvListaCategoria.Visible = False
                gvListaEscenario.Visible = False
            Case 3
                Dim escenarios As DsEstudioEscenario = servicio.ConsultarEscenariosPorIdEstudio(idEstudio)

                gvListaEscenario.DataSource = escenarios
                gvListaEscenario.DataBind()
                gvListaEscenario.Visible = True
                gvListaCategoria.Visible = False
                gvListaArea.Visible = False
        End Select


    End Sub


    ''' <summary>
    ''' CommandArgument supplies the clicked category row's id, sent as IdEstudioCategoria. The
    ''' study, company and user ids come from the labels and the request.
    ''' </summary>
    Protected Sub gvListaCategoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCategoria.RowCommand
        Try
            If e.CommandName = "VER REPORTE" Then
                Response.Redirect("ReportesRiesgoInherente.aspx?IdEstudioCategoria=" & e.CommandArgument & "&IdEstudio=" & lblIdEstudio.Text & _
                                   "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            'Se controla el error cuando el usuario navega hacia atras con el botón del navegador
        End Try
    End Sub


    ''' <summary>
    ''' This is the same as the category handler, except that the row id is sent as IdEstudioArea.
    ''' </summary>
    Protected Sub gvListaArea_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaArea.RowCommand
        Try
            If e.CommandName = "VER REPORTE" Then
                Response.Redirect("ReportesRiesgoInherente.aspx?IdEstudioArea=" & e.CommandArgument & "&IdEstudio=" & lblIdEstudio.Text & _
                                    "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            'Se controla el error cuando el usuario navega hacia atras con el botón del navegador
        End Try
    End Sub


    ''' <summary>
    ''' This is the same as the category handler, except that the row id is sent as
    ''' IdEstudioEscenario.
    ''' </summary>
    Protected Sub gvListaEscenario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEscenario.RowCommand
        Try
            If e.CommandName = "VER REPORTE" Then
                Response.Redirect("ReportesRiesgoInherente.aspx?IdEstudioEscenario=" & e.CommandArgument & "&IdEstudio=" & lblIdEstudio.Text & _
                                    "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            'Se controla el error cuando el usuario navega hacia atras con el botón del navegador
        End Try

    End Sub

End Class
