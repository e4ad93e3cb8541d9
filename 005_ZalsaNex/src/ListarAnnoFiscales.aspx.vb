Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl
''' <summary>
''' Lists the fiscal years in a grid and lets the user add a new one or edit an existing one in a
''' second view of the multiview, saving a start date and an end date one day short of a year later.
''' The hidden label lblAgrega carries the mode between postbacks: "si" is set by the add buttons
''' and makes save insert, while an empty value set by the grid's EDITAR command makes save update.
''' On every request the save button may be disabled by the user's profile, a closed planning state
''' or the demo company check, while the other handlers only change its visibility.
''' </summary>
Public Class ListarAnnoFiscales
    Inherits BasePage


    ''' <summary>
    ''' Menu setup, the grid and the company name load only on the first request; the permission and
    ''' licence checks run on every postback too, so the save button's Enabled state is worked out
    ''' again before any click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim MasterPage As EncabezadoAudap
            Dim ruta As String = ""
            ' Query string handed to the master page menu so its links keep the company and user
            ' ids.
            ruta = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            MasterPage = CType(Master, EncabezadoAudap)
            MasterPage.CargarMenu("0402", 0, ruta, Request("PeriodoFiscal"), Request("IdEmpresa"))
            MasterPage.RutaPagina("0402", ruta)
            Dim menu As Menu = CType(Master.FindControl("mnMenu"), Menu)
            menu.Enabled = False
            ' Without an IdEmpresa parameter the grid and company name stay unloaded.
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosAnnofiscal()
                CargarNombreEmpresa(Request("idEmpresa"))
            End If
        End If
        ValidarPermisosSoloLectura()
        ValidarSihayLicencia()
    End Sub

    ''' <summary>
    ''' Returns 1 and disables save when the demo is in use and the current company is the demo
    ''' company, otherwise 0.
    ''' </summary>
    Public Function ValidarSihayLicencia() As Integer
        Dim daoLicencia As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audValidaDemo
        Dim dtsLicencia As DataSet
        Dim contador As Integer = 0
        dtsLicencia = daoLicencia.ConsultarSiExisteLicencia("")
        If dtsLicencia.Tables(0).Rows.Count > 1 Then  'Significa que estan usando el demo
            Dim dtsEmpresaDemo As DataSet = daoLicencia.ConsultarEmpresaDemo("")
            ' Compares the demo company's id with the query string value by late-bound equality.
            If dtsEmpresaDemo.Tables(0).Rows(0).Item("idEmpresa") = Request("idEmpresa") Then  'La empresa a la que entro es el demo
                btnGuardar.Enabled = False
                contador += 1
            End If
        End If
        ValidarSihayLicencia = contador
    End Function

    ''' <summary>
    ''' Gives read-only access by disabling save for the Gestor_de_empresa and Lider_del_equipo
    ''' profiles or once the planning of the requested fiscal period is finished; a user with no
    ''' profile row for the company is redirected to SinPermisos.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim usuario As DataSet
        usuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim daoPlaneacion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dtsConsultaPlan As DataSet
        dtsConsultaPlan = daoPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        If usuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        'Se pregunta el perfil del usuario para habilitar o inhabilitar los controles
        If usuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or usuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnGuardar.Enabled = False
        End If
        'Si ya fue cerrado el estado de planeación se inhabilita el botón guardar
        If dtsConsultaPlan.Tables(0).Rows.Count > 0 Then
            ' The terminado column is checked as both 1 and True so that numeric and boolean
            ' columns are both handled.
            If dtsConsultaPlan.Tables(0).Rows(0).Item("terminado") = 1 Or dtsConsultaPlan.Tables(0).Rows(0).Item("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows the company name from the configuration service and hides the label when no company
    ''' row comes back.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa
        servicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        If empresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passing 0 to ConsultarAnnofiscal loads the list bound to the grid; an empty result hides the
    ''' grid and shows the localized lblNoExiste text instead.
    ''' </summary>
    Private Sub LlenarDatosAnnofiscal()
        Dim daoannofiscal As New audDaoAnnoFiscal
        Dim dtsAnnofiscal As DataSet
        dtsAnnofiscal = daoannofiscal.ConsultarAnnofiscal(0)
        If dtsAnnofiscal.Tables(0).Rows.Count() <= 0 Then
            gvAnnoFiscal.Visible = False
            lblAnnoFiscales.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblAnnoFiscales.Visible = True
        Else
            gvAnnoFiscal.DataSource = dtsAnnofiscal.Tables(0)
            gvAnnoFiscal.DataBind()
            gvAnnoFiscal.Visible = True
            lblAnnoFiscales.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit view in insert mode, proposing the year from ConsultarAnnofiscalSiguiente and
    ''' clearing the start date.
    ''' </summary>
    Protected Sub btnAgregarAnnoFiscal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarAnnoFiscal.Click
        Dim daoannofiscal As New audDaoAnnoFiscal
        Dim dtsAnnofiscal As DataSet
        dtsAnnofiscal = daoannofiscal.ConsultarAnnofiscalSiguiente()
        lblAgrega.Text = "si"
        ' A value of 1 or less falls back to 2011, so with no usable suggestion the box shows
        ' 2011.
        If dtsAnnofiscal.Tables(0).Rows(0).Item("AnnoFiscal") > 1 Then
            txtAnnoFiscal.Text = dtsAnnofiscal.Tables(0).Rows(0).Item("AnnoFiscal")
        Else
            txtAnnoFiscal.Text = 2011
        End If
        txtFechaInicial.Text = ""
        btnAdicionarotro.Visible = False
        btnGuardar.Visible = True
        mvAnnoFiscal.SetActiveView(vwEdicion)

    End Sub
    ''' <summary>
    ''' Same as the add button but with no 2011 fallback and no change of view, and it also hides
    ''' the success label.
    ''' </summary>
    Private Sub btnAdicionarotro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarotro.Click
        Dim daoannofiscal As New audDaoAnnoFiscal
        Dim dtsAnnofiscal As DataSet
        dtsAnnofiscal = daoannofiscal.ConsultarAnnofiscalSiguiente()
        lblAgrega.Text = "si"
        txtAnnoFiscal.Text = dtsAnnofiscal.Tables(0).Rows(0).Item("AnnoFiscal")
        txtFechaInicial.Text = ""
        btnAdicionarotro.Visible = False
        btnGuardar.Visible = True
        lblExito.Visible = False
    End Sub
    ''' <summary>
    ''' Both modes save only when the year of the entered start date equals the fiscal year typed;
    ''' otherwise the localized lblMismoanno message is shown and the edit view stays open.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim daoannofiscal As New audDaoAnnoFiscal
        Try
            If lblAgrega.Text.Trim = "" Then
                If Year(txtFechaInicial.Text) = txtAnnoFiscal.Text Then
                    ' End date is the start plus one year minus one day: a start of 2012-03-15
                    ' gives 2013-03-15, then 2013-03-14.
                    daoannofiscal.ActualizarAnnoFiscal(txtAnnoFiscal.Text.Trim(), txtFechaInicial.Text.Trim(), DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 1, CDate(txtFechaInicial.Text))))
                    LlenarDatosAnnofiscal()
                    mvAnnoFiscal.SetActiveView(vwConsulta)
                    lblExito.Visible = False
                    lblNoFechas.Visible = False
                    btnGuardar.Visible = False
                    btnAdicionarotro.Visible = True
                Else
                    If Year(txtFechaInicial.Text) <> txtAnnoFiscal.Text Then
                        lblNoFechas.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMismoanno"))
                        lblNoFechas.Visible = True
                        lblExito.Visible = False
                        lblNoFechas.Visible = True
                    End If
                End If
            Else
                If Year(txtFechaInicial.Text) = txtAnnoFiscal.Text Then
                    ' InsertarAnnoFiscal takes start, end, then year, while ActualizarAnnoFiscal
                    ' takes the year first.
                    daoannofiscal.InsertarAnnoFiscal(txtFechaInicial.Text.Trim(), DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 1, CDate(txtFechaInicial.Text))), txtAnnoFiscal.Text.Trim())
                    Dim daoannofiscal2 As New audDaoAnnoFiscal
                    Dim dtsAnnofiscal2 As DataSet
                    dtsAnnofiscal2 = daoannofiscal2.ConsultarAnnofiscalSiguiente()
                    ' After the insert, the next suggested year plus one is placed in the year
                    ' box, ready for another entry.
                    If dtsAnnofiscal2.Tables(0).Rows(0).Item("AnnoFiscal") > 1 Then
                        txtAnnoFiscal.Text = dtsAnnofiscal2.Tables(0).Rows(0).Item("AnnoFiscal") + 1
                    End If

                    ' The grid is rebound after the save so that it shows the new or changed row.
                    LlenarDatosAnnofiscal()
                    mvAnnoFiscal.SetActiveView(vwConsulta)
                    lblExito.Visible = False
                    lblNoFechas.Visible = False
                    btnGuardar.Visible = False
                    btnAdicionarotro.Visible = True
                Else
                    If Year(txtFechaInicial.Text) <> txtAnnoFiscal.Text Then
                        lblNoFechas.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMismoanno"))
                        lblNoFechas.Visible = True
                        lblExito.Visible = False
                        lblNoFechas.Visible = True
                    End If
                    lblExito.Visible = False
                    lblNoFechas.Visible = True
                End If
            End If
        Catch ex As ExceptionLogicaNegocio
            lblNoFechas.Text = ex.Message
            lblNoFechas.Visible = True
            lblExito.Visible = False
            btnGuardar.Visible = True
            btnAdicionarotro.Visible = False
        End Try
    End Sub

    Protected Sub btnCalendarioinicial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendarioinicial.Click
        Calendarinicial.Visible = True
    End Sub

    Protected Sub Calendarinicial_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendarinicial.SelectionChanged
        ' The date becomes text by implicit conversion in the current culture; save parses that
        ' same text back with Year and CDate.
        txtFechaInicial.Text = Calendarinicial.SelectedDate
        Calendarinicial.Visible = False
    End Sub
    ''' <summary>
    ''' Weekends are drawn in bold red, and days before today cannot be selected, so a start date is
    ''' always today or later (Compare returns 0 or more).
    ''' </summary>
    Protected Sub Calendarinicial_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendarinicial.DayRender
        Dim weekendStyle As New Style()
        weekendStyle.ForeColor = Drawing.Color.Red
        weekendStyle.Font.Bold = True
        If e.Day.IsWeekend Then
            e.Cell.ApplyStyle(weekendStyle)
        End If
        Dim hoy As Date
        hoy = Date.Today
        Dim r As Integer
        r = Date.Compare(e.Day.Date, hoy)
        If r >= 0 Then
            e.Day.IsSelectable = True
        Else
            e.Day.IsSelectable = False
        End If
    End Sub

    ''' <summary>
    ''' The grid keeps no data source across postbacks, so the list is queried again before binding
    ''' the new page.
    ''' </summary>
    Protected Sub gvListaAnnoFiscal_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvAnnoFiscal.PageIndexChanging
        Dim daoannofiscal As New audDaoAnnoFiscal
        Dim dtsAnnofiscal As DataSet
        dtsAnnofiscal = daoannofiscal.ConsultarAnnofiscal(0)
        gvAnnoFiscal.PageIndex = e.NewPageIndex
        gvAnnoFiscal.DataSource = dtsAnnofiscal.Tables(0)
        gvAnnoFiscal.DataBind()
    End Sub


    ''' <summary>
    ''' The command argument is read as an integer id before the command name is checked; EDITAR
    ''' loads that row's year and start date and clears lblAgrega so that save runs as an update.
    ''' </summary>
    Protected Sub gvListaAnnoFiscal_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvAnnoFiscal.RowCommand
        Dim idEmpresa As Integer
        idEmpresa = Request("IdEmpresa")
        Dim id As Int32 = CInt(e.CommandArgument)
        Dim daoannofiscal As New audDaoAnnoFiscal
        Dim dtsAnnofiscal As DataSet
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    dtsAnnofiscal = daoannofiscal.ConsultarAnnofiscal(id)
                    lblAgrega.Text = ""
                    txtAnnoFiscal.Text = dtsAnnofiscal.Tables(0).Rows(0).Item("AnnoFiscal")
                    txtFechaInicial.Text = dtsAnnofiscal.Tables(0).Rows(0).Item("fechaInicio")
                    btnAdicionarotro.Visible = False
                    btnGuardar.Visible = True
                    mvAnnoFiscal.SetActiveView(vwEdicion)

            End Select
        Catch ex As ExceptionLogicaNegocio
            ' On a business error the list view comes back with the message in the list label.
            mvAnnoFiscal.SetActiveView(vwConsulta)
            lblAnnoFiscales.Text = ex.Message
            lblAnnoFiscales.Visible = True

        End Try
    End Sub
End Class
