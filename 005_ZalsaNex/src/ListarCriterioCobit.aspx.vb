Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Lists the CriterioCobit records of the company named by the IdEmpresa query value, and sends the
''' user to the edit, questions and report pages while carrying idEstudio, idUsuario, id and mod
''' along in each link.
''' </summary>
Public Class ListarCriterioCobit
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request, so the error control shows only when the current
        ' request's row command fails.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The company id is kept in this label, and every later handler reads the label
                ' rather than the query string.
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                LlenarDatosCriterioCobit(CInt(lblIdEmpresa.Text))
            End If
            Dim MasterAudap As EncabezadoAudap = Me.Master
            Dim cad As String = ""
            ' An empty or absent mod means the normal menu link and a visible report button. Any
            ' non-empty mod appends the fixed value "&mod=ar" and hides the report button.
            If String.IsNullOrEmpty(Request("mod")) Then
                cad = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                ' Left takes only the first four characters of id, so "12345678" becomes "1234"
                ' for the menu, while RutaPagina below receives the full id.
                MasterAudap.CargarMenu(Microsoft.VisualBasic.Left(Request("id"), 4), 8, cad, 0, CInt(lblIdEmpresa.Text))
            Else
                cad = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&mod=ar"
                MasterAudap.CargarMenu(Microsoft.VisualBasic.Left(Request("id"), 4), 8, cad, 0, CInt(lblIdEmpresa.Text))
                btnReporte.Visible = False
            End If
            MasterAudap.RutaPagina(Request("id"), cad)
            ' This must run after LlenarDatosCriterioCobit, because it hides the delete links in
            ' rows that already exist in the grid.
            Permisos()
        End If
    End Sub

    Private Sub Permisos()
        Dim objUsuario As New DaoUsuario
        ' The profile comes from the first row of the first table, so the query must return at
        ' least one row.
        Dim dsPerfil As DataSet = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        ' Profiles 6 and 17 get the same restrictions as team leader and company manager: no
        ' adding and no delete links. Any profile not listed keeps both.
        Select Case dsPerfil.Tables(0).Rows(0).Item("idPerfil")
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17
                btnAgregarCriterioCobit.Enabled = False
                For Each fila As GridViewRow In gvListaCriterioCobit.Rows
                    Dim lnkEliminar As LinkButton = fila.FindControl("lnkEliminar")
                    lnkEliminar.Visible = False
                Next

            Case Sesion.perfilEnum.Consultor
                ' A consultant may add criteria only when mod is present, and never sees delete
                ' links.
                btnAgregarCriterioCobit.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                For Each fila As GridViewRow In gvListaCriterioCobit.Rows
                    Dim lnkEliminar As LinkButton = fila.FindControl("lnkEliminar")
                    lnkEliminar.Visible = False
                Next
        End Select
    End Sub

    Private Sub LlenarDatosCriterioCobit(ByVal idEmpresa As Integer)
        Dim objAud As IaudConfiguracionAuditoria
        objAud = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        Dim dsCriterioCobitd As DsCriterioCobit
        ' This reads the id from lblIdEmpresa rather than the idEmpresa parameter. Both hold the
        ' same value on the only call path.
        dsCriterioCobitd = objAud.CargarCriterioCobit(CInt(lblIdEmpresa.Text), "")
        ' With no rows, the grid is hidden and a localized "does not exist" message takes its
        ' place.
        If dsCriterioCobitd.TblCriterioCobit.Rows.Count > 0 Then
            gvListaCriterioCobit.DataSource = dsCriterioCobitd
            gvListaCriterioCobit.DataBind()
            gvListaCriterioCobit.Visible = True
            lblNoCriterioCobit.Visible = False
        Else
            gvListaCriterioCobit.Visible = False
            lblNoCriterioCobit.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoCriterioCobit.Visible = True
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim ConfiguracionEmpresa As IConfiguracionEmpresa
        ConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa
        DsEmpresa = ConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub btnAgregarCriterioCobit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCriterioCobit.Click
        Response.Redirect("EditarCriterioCobit.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&mod=" & Request("mod"))
    End Sub

    Protected Sub gvListaCriterioCobit_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCriterioCobit.PageIndexChanging

        Dim objAud As IaudConfiguracionAuditoria
        objAud = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)

        Dim dsCriterioCobit As DsCriterioCobit
        ' Paging loads its data through ConsultarCriterioCobitPorIdEmpresa, which is a different
        ' method from the CargarCriterioCobit call used on first load.
        dsCriterioCobit = objAud.ConsultarCriterioCobitPorIdEmpresa(CInt(lblIdEmpresa.Text), "")

        gvListaCriterioCobit.PageIndex = e.NewPageIndex
        gvListaCriterioCobit.DataSource = dsCriterioCobit
        gvListaCriterioCobit.DataBind()


        ' DataBind rebuilds the rows and resets the visibility of the delete links, so Permisos
        ' must run again after each page change.
        Permisos()
    End Sub

    Protected Sub gvListaCriterioCobit_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCriterioCobit.RowCommand
        Try
            Dim objAud As IaudConfiguracionAuditoria
            ' CommandArgument carries the id of the row's criterion, and each command passes it on
            ' to its target.
            Select Case e.CommandName
                Case "PREGUNTAS"
                    Response.Redirect("ListarPreguntas.aspx?IdCriterio=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&mod=" & Request("mod"))
                Case "EDITAR"
                    Response.Redirect("EditarCriterioCobit.aspx?IdCriterio=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&mod=" & Request("mod"))
                Case "ELIMINAR"
                    objAud = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
                    objAud.EliminarCriterioCobit(CInt(e.CommandArgument))
                    ' After a delete, redirecting to this same page reloads it as a first request,
                    ' so the list, the menu and the permissions are all rebuilt.
                    Response.Redirect("ListarCriterioCobit.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&mod=" & Request("mod"))
            End Select
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub


    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' This link carries no mod value, unlike the other links on the page.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteCobit.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
