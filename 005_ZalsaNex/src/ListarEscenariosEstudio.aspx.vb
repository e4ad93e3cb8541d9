Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.MensajesRiesgos
Imports Com.Alvozo.Core.Seguridad
Imports Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
''' <summary>
''' Lists the scenarios of a study and lets the user open, for each one, the page that relates it to
''' control objectives, then marks the stage finished once every listed scenario is related. On
''' first load it reads the study from the query string and loads it to fill the company and study
''' labels. It binds the scenario grid, builds the master menu and breadcrumb, and colours the notes
''' button. ObtenerIdEmpresa must run before LlenarDatosEscenarios because it sets the
''' actualizarEstado field that LlenarDatosEscenarios reads. RowDataBound writes each row's Yes/No
''' label, which ControlarEstadosDeRelacionEscenarioObjetivo later counts.
''' </summary>
Public Class ListarEscenariosEstudio
    Inherits BasePage

    ''' <summary>
    ''' Is True only when the loaded study is not yet finished; it is not kept across postbacks, so
    ''' it only matters during the first load.
    ''' </summary>
    Dim actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' Replaces any IdEmpresa taken from the query string with the study's own company,
                ' and sets actualizarEstado before the grid is filled.
                ObtenerIdEmpresa(lblIdEstudio.Text)
                LlenarDatosEscenarios(lblIdEstudio.Text)
            End If

            Dim parametros As String
            Dim paginaMaster As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            paginaMaster.CargarMenu("0404", 6, parametros, lblIdEstudio.Text, lblIdEmpresa.Text)
            paginaMaster.RutaPagina("04040405", parametros)
            ValidarsiExistenToDos()
        End If
    End Sub

    ''' <summary>
    ''' Colours the notes button red if any note is still pending and green otherwise, including
    ''' when there are no notes.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim existenToDos As Boolean = False
        Dim objdao As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim ds As DataSet
        Dim objDaoUsuario As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsUsuario As DataSet = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Expects the profile query to return at least one row. A consultant or profile 17 gets
        ' the notes filtered by their own user id; any other profile gets the supervisor list.
        If (dsUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsUsuario.Tables(0).Rows(0).Item("idPerfil") = 17) Then
            ds = objdao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            ds = objdao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If
        For Each row As DataRow In ds.Tables(0).Rows
            ' The status value is trimmed so that a padded "P" still counts as pending.
            If Trim(row("estado")) = "P" Then
                existenToDos = True
                Exit For
            End If
        Next

        If existenToDos = True Then
            btnAgregarToDos.BackColor = Color.Red
        Else
            btnAgregarToDos.BackColor = Color.Green
        End If
    End Sub
    ''' <summary>
    ''' DataBind raises RowDataBound for each row, so every Yes/No label is already filled when the
    ''' state check below counts them.
    ''' </summary>
    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaTres
        Dim dsEscenarios As DsEstudioEscenario
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsEscenarios = servicio.ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(idEstudio)
        gvListaEscenario.DataSource = dsEscenarios
        gvListaEscenario.DataBind()
        gvListaEscenario.Visible = True
        Dim sesionActual As Sesion = DirectCast(Session(WebCambios.DATOS_SESION), Sesion)
        ' Profile 6 never updates the stage state. The check also runs only when the study was
        ' found to be unfinished.
        If sesionActual.IdPerfil <> 6 And actualizarEstado Then
            ControlarEstadosDeRelacionEscenarioObjetivo()
        End If
    End Sub

    Protected Sub gvListaEscenario_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEscenario.RowCommand
        Try
            If (e.CommandName = "RELACIONAR") Then
                ' CommandArgument carries the scenario's IdEstudioEscenario, which is passed on
                ' together with the current company, study and user.
                Response.Redirect("EstablecerRelacionObjetivosControlConEscenarios.aspx?IdEstudioEscenario=" & e.CommandArgument & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
        End Try
    End Sub

    Protected Sub gvListaEscenario_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenario.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblSi As Label = e.Row.FindControl("lblSi")

            Dim lblRelacionado As Label = e.Row.FindControl("lblRelacionado")

            ' lblSi holds the bound boolean as text, so "True" maps to the localized Yes and any
            ' other value maps to No.
            If (lblSi.Text = Boolean.TrueString) Then
                lblRelacionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))

            Else
                lblRelacionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If

        End If
    End Sub

    Private Sub ControlarEstadosDeRelacionEscenarioObjetivo()
        Dim servicio As ISistemaGestionRiesgosEtapaTres
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        Dim cantidadEscenariosRelacionados As Integer
        For Each row As GridViewRow In gvListaEscenario.Rows
            If (row.RowType = DataControlRowType.DataRow) Then
                Dim lblRelacionado As Label
                lblRelacionado = row.FindControl("lblRelacionado")
                ' This matches the same localized resource string that RowDataBound wrote, so both
                ' places must use the same key.
                If (lblRelacionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))) Then
                    cantidadEscenariosRelacionados += 1
                End If
            End If
        Next
        ' The report is enabled as soon as at least one scenario is related.
        btnReporte.Enabled = cantidadEscenariosRelacionados > 0
        Dim daoMenu As New SiteMapDao
        ' This runs when every row is related; for example, 3 rows with 3 Yes labels. An empty
        ' grid also satisfies 0 = 0.
        If cantidadEscenariosRelacionados = gvListaEscenario.Rows.Count Then
            Dim opcioMenu As String = daoMenu.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
            ' Menu codes are compared as strings, so progress never moves back. "04040408" is
            ' kept, while "04040403" is raised to "04040406".
            Dim opcioMenuAActualizar As String = IIf(opcioMenu > "04040406", opcioMenu, "04040406")
            daoMenu.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "040404", opcioMenuAActualizar)
            servicio.FijarEstadoTerminadoEnEstablecerRelacionEscenariosObjetivos(lblIdEstudio.Text)
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim parametros As String

        parametros = "../Reportes/Etapa3/ReporteEscenariosObjetivosControl.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar"

        Response.Redirect(parametros)
    End Sub

    ''' <summary>
    ''' Takes the first row of the loaded study to get its company, its names and its finished flag.
    ''' </summary>
    Private Sub ObtenerIdEmpresa(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = servicio.CargarEstudio(idEstudio)

        lblIdEmpresa.Text = dsEstudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio

        If Not dsEstudio.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If

    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Passes the incoming id value through unchanged, so the notes page opens in the same
        ' context that ValidarsiExistenToDos queried.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
