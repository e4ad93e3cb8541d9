Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class DistribucionDeControlesEnObjetivos
    Inherits BasePage


    ''' <summary>
    ''' Company and study ids are set from the query string on the first load and restored from
    ''' lblIdEmpresa and lblIdEstudio on each later request, because fields start over with every
    ''' request.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    ''' <summary>
    ''' Scenario whose objectives are shown; only MostrarObjetivosControl sets it, from the selected
    ''' item of drpEscenarios.
    ''' </summary>
    Private idEstudioEscenario As Integer
    ''' <summary>
    ''' True when the loaded study is not finished. obtenerNombreEmpresaAndEstudio sets it and
    ''' LlenarDatosEscenarios passes it to the scenario query, so both must run in that order within
    ''' the same request.
    ''' </summary>
    Private actualizarEstado As Boolean

    ''' <summary>
    ''' Método Page_Load de la página
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of every request, so it shows only the errors
        ' raised in the request that filled it.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim paginaMenu = CType(Master, EncabezadoAudap)
            ' The same three request values go into the menu links; a missing value leaves its
            ' parameter empty in the string.
            Dim ParametrosURL As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            ' The menu is loaded for section 0404 with level 8, the value of
            ' Constantes.AplicacionEB.AuditorOperativo, and 0404050404 is the code this page gives
            ' to the page path on the next line.
            paginaMenu.CargarMenu("0404", 8, ParametrosURL, CInt(Request.Item("idEstudio")), CInt(Request.Item("IdEmpresa")))
            paginaMenu.RutaPagina("0404050404", ParametrosURL)
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If
            If Not IsNothing(Request.Item("IdEstudio")) Then
                idEstudio = CInt(Request.Item("IdEstudio"))
                ' The study name load comes first because it sets actualizarEstado, which the
                ' scenario load on the next line reads.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosEscenarios(idEstudio, idEmpresa)

            End If
            ' Copying the ids into labels keeps them across postbacks; without IdEstudio the label
            ' holds 0 and no scenarios are loaded.
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblIdEstudio.Text = CStr(idEstudio)
        End If

        ' On postbacks the fields are empty again and are refilled from the labels; on the first
        ' load this only rereads the values written above.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If
        ' Both steps run on every request, first load and postbacks alike.
        habilitarControles()
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Función que define el estado de la etapa de auditoría a desarrollar
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValidarEstados()

        Dim DaoEstadosEtapas = New audDaoEstadosEtapas()
        ' Ids are read from the request here, not from the fields that Page_Load set.
        Dim DataMaximo As DataSet = DaoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        ' When the furthest finished step of the audit (column maximo) is below the request's id
        ' value, the menu states from this page's code 0404050404 to 0404050501 are set to T, and
        ' the menu is rebuilt so it shows the new states in the same response.
        If DataMaximo.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim DaoTreeMenu As SiteMapDao = SiteMapDao.ObtenerInstancia()
            DaoTreeMenu.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050404", "0404050501")
            Dim paginaMenu = CType(Master, EncabezadoAudap)
            Dim ParametrosURL As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            paginaMenu.CargarMenu("0404", 8, ParametrosURL, CInt(Request.Item("idEstudio")), CInt(Request.Item("IdEmpresa")))

        End If
    End Sub

    ''' <summary>
    ''' For profile 6 the report list, the scenario list, the report button and both grids are added
    ''' to ControlesExcluidosReadOnly, the collection inherited from BasePage, which is returned;
    ''' other profiles get it unchanged.
    ''' </summary>
    Public Function habilitarControles() As Object

        Dim sesionActual = CType(Session(WebCambios.DATOS_SESION), Sesion)
        If sesionActual.IdPerfil = 6 Then
            ControlesExcluidosReadOnly.Add(drpReportes)
            ControlesExcluidosReadOnly.Add(drpEscenarios)
            ControlesExcluidosReadOnly.Add(btnReporte)
            ControlesExcluidosReadOnly.Add(gvListaControles)
            ControlesExcluidosReadOnly.Add(gvListaobjetivos)
        End If
        Return ControlesExcluidosReadOnly

    End Function


    ''' <summary>
    ''' Llena el combo de escenarios
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <param name="idEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer, ByVal idEmpresa As Integer)
        Dim dsEstudioEscenario As DsEstudioEscenario
        Dim IFachada As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        dsEstudioEscenario = IFachada.ConsultarEscenariosPorIdEstudioParaRelacionControlObjetivo(idEstudio, idEmpresa, actualizarEstado)

        ' Text and value fields come from the typed table's column names, so each item shows a
        ' scenario's description and keeps its idEstudioEscenario.
        drpEscenarios.DataSource = dsEstudioEscenario
        drpEscenarios.DataTextField = dsEstudioEscenario.TblEstudioEscenario.descripcionEscenarioColumn.ColumnName
        drpEscenarios.DataValueField = dsEstudioEscenario.TblEstudioEscenario.idEstudioEscenarioColumn.ColumnName
        drpEscenarios.DataBind()
        ' After DataBind the first scenario is selected, so SelectedValue is empty only when no
        ' scenarios came back, and then no objectives are loaded.
        If drpEscenarios.SelectedValue <> "" Then
            MostrarObjetivosControl()
        End If

    End Sub

    ''' <summary>
    ''' Muestra en la tabla los resultados del estudio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MostrarObjetivosControl()
        Dim dsEscenarioObjetivoEstudio As DsEscenarioObjetivoEstudio
        Dim IFachada As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        ' CInt needs a non-empty value; both callers check that SelectedValue is not empty before
        ' coming here.
        idEstudioEscenario = CInt(drpEscenarios.SelectedValue)
        dsEscenarioObjetivoEstudio = IFachada.ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(idEstudioEscenario)
        ' Each bind raises gvListaobjetivos_RowDataBound once per row, which colors the rating
        ' cells.
        gvListaobjetivos.DataSource = dsEscenarioObjetivoEstudio
        gvListaobjetivos.DataBind()
        gvListaobjetivos.Visible = True
        lblObjetivos.Visible = True
        ' The controls of the first objective are shown at once: with objectives 15 and 22, the
        ' control grid shows those of 15.
        If dsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudio.Count > 0 Then
            CargarControlesAsociadosAObjetivo(dsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudio(0).idEscenarioObjetivoEstudio)
        Else
            ' Sin objetivos no hay controles: ningún objetivo tiene el id 0.
            CargarControlesAsociadosAObjetivo(0)
        End If
    End Sub

    ''' <summary>
    ''' Método .checkedChanged de los checks en la grilla
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub chkSeleccionarObjetivo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Checking a box acts as a single choice. It unchecks every other data row's box, compared
        ' by reference, and then loads the controls of the checked objective, whose id comes from
        ' the hidden label in the same row.
        Dim chk = CType(sender, CheckBox)
        Dim ObjetivoRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblIdEscenarioObjetivoEstudio = CType(ObjetivoRow.FindControl("lblIdEscenarioObjetivoEstudio"), Label)
        If chk.Checked Then
            For Each Objetivo As GridViewRow In gvListaobjetivos.Rows
                If Objetivo.RowType = DataControlRowType.DataRow Then
                    Dim chkObjetivo As CheckBox = CType(Objetivo.FindControl("chkObjetivo"), CheckBox)
                    If Not chkObjetivo.Equals(chk) Then
                        chkObjetivo.Checked = False
                    End If
                End If
            Next
            CargarControlesAsociadosAObjetivo(CInt(lblIdEscenarioObjetivoEstudio.Text))
        Else
            ' Unchecking the box hides the control grid and the control detail and shows the
            ' no-controls message instead.
            lblNoControles.Visible = True
            gvListaControles.Visible = False
            lblControles.Visible = False
            tblControl.Visible = False
            lblControl.Visible = False
        End If
        ' Focus moves to the control grid after either branch.
        gvListaControles.Focus()
    End Sub

    ''' <summary>
    ''' Llena el grid con los controles asociados al objetivo
    ''' </summary>
    ''' <param name="IdEscenarioObjetivoEstudio"></param>
    ''' <remarks></remarks>
    Public Sub CargarControlesAsociadosAObjetivo(ByVal IdEscenarioObjetivoEstudio As Integer)

        Dim dsControl As DsControl
        Dim IFachada As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        dsControl = IFachada.ConsultarControlesRelacionadosConObjetivos(IdEscenarioObjetivoEstudio)
        ' With at least one control, the grid and detail are shown and the first control's detail
        ' is loaded. Otherwise every control panel is hidden and lblNoControles is shown, as with
        ' id 0 when a scenario has no objectives.
        If dsControl.TblControl.Count > 0 Then
            gvListaControles.DataSource = dsControl
            gvListaControles.DataBind()
            gvListaControles.Visible = True
            lblNoControles.Visible = False
            lblControles.Visible = True
            tblControl.Visible = True
            lblControl.Visible = True
            CargarControl(dsControl.TblControl(0).idControl)
        Else
            lblNoControles.Visible = True
            gvListaControles.Visible = False
            lblControles.Visible = False
            tblControl.Visible = False
            lblControl.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Método CheckedChanged de los Checks del grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub chkSeleccionarControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' This uses the same single-choice pattern as the objectives, over chkControl in
        ' gvListaControles; the id comes from lblIdControl in the checked row.
        Dim chk = CType(sender, CheckBox)
        Dim ControlRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblIdControl = CType(ControlRow.FindControl("lblIdControl"), Label)
        ' Unchecking does nothing, so the detail of the last loaded control stays on screen.
        If chk.Checked Then
            For Each Control As GridViewRow In gvListaControles.Rows
                If Control.RowType = DataControlRowType.DataRow Then
                    Dim chkControl As CheckBox = CType(Control.FindControl("chkControl"), CheckBox)
                    If Not chkControl.Equals(chk) Then
                        chkControl.Checked = False
                    End If
                End If
            Next
            CargarControl(CInt(lblIdControl.Text))
            txtDescripcionControl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Carga los datos del control asociado al objetivo
    ''' </summary>
    ''' <param name="idControl"></param>
    ''' <remarks></remarks>
    Public Sub CargarControl(ByVal idControl As Integer)
        ' The detail comes from the configuration service rather than the stage-four service used
        ' for the grids. It reads only the first row, so idControl must match an existing control.
        Dim ifachada As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsControl As DsControl = ifachada.ConsultarControlPorIdControl(idControl)
        txtDescripcionControl.Text = dsControl.TblControl(0).descripcionControl
        txtDetalleControl.Text = dsControl.TblControl(0).detalleControl
        txtClaseControl.Text = dsControl.TblControl(0).nombreClase
        txtTipoControl.Text = dsControl.TblControl(0).nombreTipo
        ' txtIdControl takes the id from the fetched row, not from the argument.
        txtIdControl.Text = CStr(dsControl.TblControl(0).idControl)
        tblControl.Visible = True
        lblControl.Visible = True

    End Sub

    ''' <summary>
    ''' Método .SelectedIndexChanged del combo escenarios
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub drpEscenarios_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpEscenarios.SelectedIndexChanged
        ' Choosing another scenario reloads its objectives and, through MostrarObjetivosControl,
        ' the controls of its first objective.
        If drpEscenarios.SelectedValue <> "" Then
            MostrarObjetivosControl()
        End If
    End Sub

    ''' <summary>
    ''' Método Click del botón Ver Reportes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Values 1 and 2 open stage-4 reports and 3 opens a stage-5 report, each with the company,
        ' study and user of the current request; any other value leaves the page as it is.
        Dim reporte As String = drpReportes.SelectedValue

        If reporte = CStr(1) Then
            Response.Redirect("~/Reportes/Etapa4/ReporteObjetivosControlPorEscenariosDetalle.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))


        ElseIf reporte = CStr(2) Then
            Response.Redirect("~/Reportes/Etapa4/ReporteControlesQueSatisfacenObjetivosDeControl.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

        ElseIf reporte = CStr(3) Then
            Response.Redirect("~/Reportes/audEtapa5/ReporteConsolidadoPEObjetivosControl.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

        End If

    End Sub

    ''' <summary>
    ''' Obtiene el Nombre del Estudio y la Empresa dado su identificador
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio
        Dim IFachada As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' Only the first study row is read; the company name also comes from that row.
        dsEstudio = IFachada.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        ' actualizarEstado is set only here and only to True; for a finished study it keeps its
        ' starting False.
        If dsEstudio.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub

    ''' <summary>
    ''' Método RowDataBound para pintar el grid con colores semaforo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub gvListaobjetivos_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaobjetivos.RowDataBound

        ' Only data rows are colored; header and footer rows are skipped.
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim lblColor As Label
            lblColor = CType(e.Row.FindControl("lblColor"), Label)
            ' The rating arrives as text in the hidden lblColor of the row; any value other than
            ' the four cases below leaves the row's default colors.
            Dim color_Riesgo As String = lblColor.Text

            'Colores del semáforo de calificación
            Select Case color_Riesgo

                Case "rojo"
                    ' Cells 4 and 6 get the same colors, so the two rated columns must stay at
                    ' those positions in the grid; for example, naranja gives both an orange
                    ' background with white text.
                    e.Row.Cells(4).BackColor = Drawing.Color.Red
                    e.Row.Cells(4).ForeColor = Drawing.Color.White
                    e.Row.Cells(6).BackColor = Drawing.Color.Red
                    e.Row.Cells(6).ForeColor = Drawing.Color.White
                Case "amarillo"
                    e.Row.Cells(4).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(4).ForeColor = Drawing.Color.Black
                    e.Row.Cells(6).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(6).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(4).BackColor = Drawing.Color.Orange
                    e.Row.Cells(4).ForeColor = Drawing.Color.White
                    e.Row.Cells(6).BackColor = Drawing.Color.Orange
                    e.Row.Cells(6).ForeColor = Drawing.Color.White
                Case "verde"
                    e.Row.Cells(4).BackColor = Drawing.Color.LightGreen
                    e.Row.Cells(4).ForeColor = Drawing.Color.Black
                    e.Row.Cells(6).BackColor = Drawing.Color.LightGreen
                    e.Row.Cells(6).ForeColor = Drawing.Color.Black

            End Select
        End If

    End Sub

End Class
