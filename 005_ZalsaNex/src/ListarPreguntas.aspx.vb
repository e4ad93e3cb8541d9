Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
''' <summary>
''' Lists the questions stored for one criterion of one company, read from the query string, in a
''' pageable grid, and routes the user to edit, delete, nested-list and report pages. Page_Load
''' fills the id labels on the first request, and the helpers and event handlers then read those
''' labels instead of the query string. Each grid load is followed by Permisos, which disables
''' adding and hides delete links for the listed profiles. Row commands and buttons pass the study,
''' user, menu and mode parameters back into the next URL so navigation keeps its context.
''' </summary>
Public Class ListarPreguntas
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request, so an error shown by RowCommand only lasts
        ' for that response.
        ucErroresLN.Visible = False
        If Not IsPostBack Then

            ' The labels keep the ids across postbacks, so later handlers read them instead of the
            ' query string.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdCriterio")) Then
                lblIdCriterio.Text = Request("IdCriterio")
            End If

            ' The labels must already be filled here, since these helpers and
            ' CargarCriterioCobitporId read lblIdEmpresa.Text directly.
            CargarCriterioCobitporId(CInt(lblIdCriterio.Text), CInt(lblIdEmpresa.Text))
            LlenarDatosPreguntasCobit(lblIdCriterio.Text, CInt(lblIdEmpresa.Text))
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            Dim encabezado As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            Dim ruta As String = ""
            ' Without a mod parameter the menu route carries no mode. With one, "&mod=ar" is
            ' appended and the report button is hidden. The first four characters of id are passed
            ' to the menu.
            If String.IsNullOrEmpty(Request("mod")) Then
                ruta = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenu(Left(Request("id"), 4), 8, ruta, 0, CInt(lblIdEmpresa.Text))
            Else
                ruta = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&mod=ar"
                encabezado.CargarMenu(Left(Request("id"), 4), 8, ruta, 0, CInt(lblIdEmpresa.Text))
                btnReporte.Visible = False
            End If

            encabezado.RutaPagina(Request("id"), ruta)

            ' Runs last because it hides delete links in the rows that LlenarDatosPreguntasCobit
            ' just bound.
            Permisos()
        End If

    End Sub


    ''' <summary>
    ''' Looks up the session user's profile for this company from the first row of the result and
    ''' restricts editing for the listed profile values.
    ''' </summary>
    Private Sub Permisos()
        Dim sn As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = sn.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim perfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        If (perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17) Then
            btnAgregarCriterioCobit.Enabled = False

            ' Only the rows currently bound are changed, so every rebind must call this again.
            For Each rowRow As GridViewRow In gvListaCriterioCobit.Rows
                Dim lb As LinkButton = DirectCast(rowRow.FindControl("lnkEliminar"), LinkButton)
                lb.Visible = False
            Next

        End If

    End Sub

    ''' <summary>
    ''' The empty string is passed as the question id, so the query is driven by the criterion and
    ''' company.
    ''' </summary>
    Private Sub LlenarDatosPreguntasCobit(ByVal idCriterio As String, ByVal IdEmpresa As Integer)

        Dim daoPregunta As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio _
                                                                   (LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)

        Dim dsPreguntas As DataSet = daoPregunta.ConsultarPreguntaPorid("", idCriterio, IdEmpresa)


        ' An empty first table hides the grid and shows the localized text under key
        ' lblNoExistePta from the Idioma global resources.
        If dsPreguntas.Tables(0).Rows.Count <= 0 Then
            gvListaCriterioCobit.Visible = False
            lblNoCriterioCobit.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExistePta"), String))
            lblNoCriterioCobit.Visible = True
        Else

            gvListaCriterioCobit.DataSource = dsPreguntas
            gvListaCriterioCobit.DataBind()
            gvListaCriterioCobit.Visible = True
            lblNoCriterioCobit.Visible = False
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim daoEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio _
                                                              (LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = daoEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first company row returned.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub
    Protected Sub btnAgregarCriterioCobit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCriterioCobit.Click
        Response.Redirect("EditarPreguntasCobit.aspx?IdCriterio=" & lblIdCriterio.Text & "&IdEmpresa=" & lblIdEmpresa.Text _
                           & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' The data is fetched again and rebound at the new page index, then Permisos hides the delete
    ''' links on the new page's rows.
    ''' </summary>
    Protected Sub gvListaCriterioCobit_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCriterioCobit.PageIndexChanging

        Dim interfaceAudConfig As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio( _
                                        LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
        Dim dsPreguntas As DataSet = interfaceAudConfig.ConsultarPreguntaPorid("", lblIdCriterio.Text, CInt(lblIdEmpresa.Text))

        gvListaCriterioCobit.PageIndex = e.NewPageIndex
        gvListaCriterioCobit.DataSource = dsPreguntas
        gvListaCriterioCobit.DataBind()
        Permisos()
    End Sub

    Protected Sub gvListaCriterioCobit_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCriterioCobit.RowCommand
        Try


            ' CommandArgument holds the row's id. PREGUNTAS reloads this page for that criterion,
            ' EDITAR opens the editor for that question, and ELIMINAR deletes and then redirects
            ' here so the grid is rebuilt from fresh data.
            Select Case e.CommandName
                Case "PREGUNTAS"
                    Response.Redirect("listarPreguntas.aspx?IdCriterio=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text _
                                       & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&mod=" & Request("mod"))
                Case "EDITAR"

                    Response.Redirect("EditarPreguntasCobit.aspx?IdCriterio=" & lblIdCriterio.Text & "&idPregunta=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text _
                                    & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&mod=" & Request("mod"))
                Case "ELIMINAR"
                    Dim interfaceAudConfig As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio( _
                                                    LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
                    interfaceAudConfig.EliminarPreguntaCobit(CInt(e.CommandArgument))
                    Response.Redirect("ListarPreguntas.aspx?IdCriterio=" & lblIdCriterio.Text & "&IdEmpresa=" & lblIdEmpresa.Text _
                        & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&mod=" & Request("mod"))


            End Select
        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are caught and shown in the error control; others
            ' propagate.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Private Sub CargarCriterioCobitporId(ByVal idCriterio As Integer, ByVal IdEmpresa As Integer)

        Dim daoAud As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio _
                                                        (LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
        Dim DsCriterio As DataTable = daoAud.ConsultarCriterioCobitPorId(CInt(lblIdEmpresa.Text), CStr(idCriterio)).Tables(0)


        ' Builds the heading as id, dash, name from the first row. For example, criterion 12 named
        ' Planning shows "12-Planning".
        lblDescripcionCriterio.Text = DsCriterio.Rows(0)("idCriterio") & "-" & DsCriterio.Rows(0)("nombreCriterio")

    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' The mode parameter is not forwarded to the report page.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/Criterio.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
    End Sub
End Class
