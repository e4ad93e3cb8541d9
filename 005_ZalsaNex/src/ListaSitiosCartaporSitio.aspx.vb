Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Lists the sites of a study for a CartadeEntrega report and shows, for each site, whether it has
''' been answered and which action is offered. On the first request, Page_Load sets up the master
''' page's menu and breadcrumb, fills the study and company labels, and binds the sites grid through
''' ConsultarSitosparaInforme. Binding fires RowDataBound for each row. It reads the report level
''' and state to set the answered and action labels, then calls
''' validarDocumentacionHallazgosporSitio, which hides the action until the site's findings are
''' complete and an opinion exists. Messages about missing work build up in lblSitiosCompletar
''' across all rows, and the EDITAR command redirects to the letter page with the chosen site.
''' </summary>
Public Class ListaSitiosCartaporSitio
    Inherits BasePage
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup and binding run only on the initial request, so postbacks such as row commands do
        ' not query the data again.
        If Not Page.IsPostBack Then
            Dim master As EncabezadoAudap = DirectCast(Page.Master, EncabezadoAudap)
            ' The same query string goes to both master calls, so the menu and breadcrumb keep the
            ' current empresa, estudio and usuario values.
            Dim os As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, os, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            master.RutaPagina("040406020501", os)

            ' Names and sites are loaded only when IdEmpresa is present in the request.
            If Not IsNothing(Request("IdEmpresa")) Then
                ObtenerNombresDeEstudioYEmpresa(CInt(Request("idEstudio")))
                idEmpresa = CInt(Request("IdEmpresa"))
                ConsultarSitosparaInforme()
                ValidarEstados()
            End If

        End If
    End Sub

    Public Sub ValidarEstados()
    End Sub

    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicioNegocioEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsestudio As DsEstudio = servicioNegocioEstudio.CargarEstudio(idEstudio)
        ' Reads only the first row of TblEstudio, so the study must exist and return at least one
        ' row.
        lblNombreEstudio.Text = dsestudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsestudio.TblEstudio(0).nombreEmpresa
    End Sub

    Private Sub ConsultarSitosparaInforme()

        Dim DaoCartaEntrega As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria()
        Dim dsSitios As DataSet
        Dim perfildata As DataSet
        Dim DaoUsuario As New DaoUsuario ' capa datos

        ' The profile lookup uses the session user together with the requested empresa and
        ' estudio, and it expects at least one row back.
        perfildata = DaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio")) 'consulta el tipo de perfil del usuario
        ' Only profile 17 passes the session user's id as the last argument of the site query;
        ' every other profile passes an empty string.
        If perfildata.Tables(0).Rows(0)("idPerfil") = 17 Then
            ' Left keeps the first six characters of id, so "ABCDEFGH" becomes "ABCDEF". An id
            ' shorter than six characters is passed whole.
            dsSitios = DaoCartaEntrega.ConsultarSitiosParaInforme(Request("idEstudio"), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            dsSitios = DaoCartaEntrega.ConsultarSitiosParaInforme(Request("idEstudio"), Left(Request("id"), 6), "", "")
        End If
        ' When no sites come back, the grid is hidden instead of showing an empty table.
        If dsSitios.Tables(0).Rows.Count > 0 Then
            gvAreasYOficinasPruebas.DataSource = dsSitios.Tables(0)
            gvAreasYOficinasPruebas.DataBind()
            gvAreasYOficinasPruebas.Visible = True
        Else
            gvAreasYOficinasPruebas.Visible = False
        End If
    End Sub

    Protected Sub gvAreasYOficinasPruebas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvAreasYOficinasPruebas.RowCommand
        Try
            If e.CommandName = "EDITAR" Then
                ' Forwards the current query values and adds the row's CommandArgument as
                ' idSitioSeleccionado.
                Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idSitioSeleccionado=" & e.CommandArgument)

            End If


        Catch ex As ExceptionLogicaNegocio

        End Try
    End Sub

    Protected Sub gvAreasYOficinasPruebas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvAreasYOficinasPruebas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' The text of lblSitioSeleccionado serves as the site id for both the letter query and
            ' the findings check.
            Dim lblEstado As System.Web.UI.WebControls.Label = e.Row.FindControl("lblSitioSeleccionado")
            Dim lblRespondido As System.Web.UI.WebControls.Label = e.Row.FindControl("lblRespondido")
            Dim lblAccion As System.Web.UI.WebControls.Label = e.Row.FindControl("lblAccionHacer")
            Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria()
            Dim ds As DataSet
            ' This first query supplies NivelInforme from its first row, which the second query
            ' needs. Each data row therefore makes two database calls.
            ds = dao.ConsultarNivelCartaEntrega(Request("id"))

            ds = dao.ConsultardatosGeneralCartaEntrega(Left(Request("id"), 6), Request("idEmpresa"), Request("idEstudio"), lblEstado.Text, 0, (ds.Tables(0).Rows(0)("NivelInforme")), "")

            ' Decision table: no rows or a null EstadoInforme gives No/Redactar. State 1 gives
            ' Si/Editar only when periodoRevisado is set. State 2 gives Si/Editar only when
            ' ValidadorInforme is set. Any other state leaves the labels as the template renders
            ' them.
            If ds.Tables(0).Rows.Count > 0 Then    'Controla si hay al menos 1 registro.
                If ds.Tables(0).Rows(0)("EstadoInforme") Is DBNull.Value Then    'Si el estado es null.
                    lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                    lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "Redactar")))
                ElseIf Not ds.Tables(0).Rows(0)("EstadoInforme") Is DBNull.Value Then      'Si tiene estado. Hay que controlar en que estado se encuentra
                    If ds.Tables(0).Rows(0)("EstadoInforme") = 1 Then      'Si el estado es  1. Esta en redacción.
                        If Not ds.Tables(0).Rows(0)("periodoRevisado") Is DBNull.Value Then     'Si el periodo revisado tiene un valor.
                            lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")))
                            lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEditar")))
                        Else        'Si el periodo revisado no tiene un valor.
                            lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                            lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "Redactar")))
                        End If
                    ElseIf ds.Tables(0).Rows(0)("EstadoInforme") = 2 Then     'Si el estado es  2. Esta en validador.
                        If Not ds.Tables(0).Rows(0)("ValidadorInforme") Is DBNull.Value Then    'Si el validador tiene un valor.
                            lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")))
                            lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEditar")))
                        Else        'Si el validador no tiene un valor.
                            lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                            lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "Redactar")))
                        End If
                    End If
                End If
            ElseIf ds.Tables(0).Rows.Count = 0 Then
                lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                lblAccion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "Redactar")))
            End If

            ' Runs after the labels are set, so it can still hide the action label whatever state
            ' was shown. The label text is converted implicitly to the Integer site id.
            validarDocumentacionHallazgosporSitio(lblEstado.Text, lblAccion)
        End If
    End Sub

    ''' <summary>
    ''' Counts the site's incomplete findings, meaning those not answered, without recommendations,
    ''' or without a validation record. Any incomplete finding hides the action. With none, the
    ''' action is shown only if an opinion record exists. Each missing-work message is appended to
    ''' lblSitiosCompletar at most once.
    ''' </summary>
    Public Sub validarDocumentacionHallazgosporSitio(ByVal idSitio As Integer, ByVal lblAccion As Label)

        Dim conZReg = 0
        Dim DCtrlHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos()
        Dim dsHallazgo As DataSet
        Dim DCtrlRecomaHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos()
        Dim dsRecomHallazgo As DataSet
        Dim DCtrlValPtrabajo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoValidacionHallazgo()
        Dim dsValidacionHallazgo As DataSet

        dsHallazgo = DCtrlHallazgo.ConsultarHallazgosporSitioyAmenaza(idSitio, Request("idEstudio"), Left(Request("id"), 6), "")
        For Each row As DataRow In dsHallazgo.Tables(0).Rows
            dsRecomHallazgo = DCtrlRecomaHallazgo.ConsultarrecomendacionesHallazgos(CStr(row("idHallazgo")), "")
            dsValidacionHallazgo = DCtrlValPtrabajo.ConsultarvalidacionHallazgo(CInt(row("idHallazgo")), "")
            ' Example: for findings A (answered, 2 recommendations, 1 validation) and B (not
            ' answered), only B counts, so conZReg is 1 and the action is hidden.
            If row("Respondido") = False Or dsRecomHallazgo.Tables(0).Rows.Count = 0 Or dsValidacionHallazgo.Tables(0).Rows.Count = 0 Then
                conZReg = conZReg + 1
            End If
        Next
        If conZReg > 0 Then
            lblAccion.Visible = False
            ' The Contains check keeps the message from repeating when several rows fail for the
            ' same reason.
            If Not lblSitiosCompletar.Text.Contains(CStr(GetGlobalResourceObject("idioma", "FaltansitiosDocumentarHallazgos"))) Then lblSitiosCompletar.Text += " " & GetGlobalResourceObject("idioma", "FaltansitiosDocumentarHallazgos")
        ElseIf conZReg = 0 Then
            Dim daopruebas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorPruebas
            Dim DSopinionPruebas As DataSet
            DSopinionPruebas = daopruebas.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", idSitio, 0)
            ' Without an opinion row the action stays hidden and the opinion message is added
            ' once.
            If DSopinionPruebas.Tables(0).Rows.Count = 0 Then
                lblAccion.Visible = False
                If Not lblSitiosCompletar.Text.Contains(CStr(GetGlobalResourceObject("idioma", "FaltansitiosOpinar"))) Then lblSitiosCompletar.Text += " " & GetGlobalResourceObject("idioma", "FaltansitiosOpinar")
            ElseIf DSopinionPruebas.Tables(0).Rows.Count > 0 Then
                lblAccion.Visible = True

            End If

        End If


    End Sub

End Class
