Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Page for one study stage that lists the sites chosen for the study, lets the user pick a site
''' and a verification technique to see its figures grid, and redirects to a checklist report for
''' the ticked sites. The company, study and profile ids are kept in the labels lblIdEmpresa,
''' lblIdEstudio and lblIdPerfil, which later handlers and postbacks read instead of the query
''' string.
''' </summary>
Public Class CheckListE7
    Inherits BasePage

    ''' <summary>
    ''' Shows the view whose index is the clicked item's value. For values 0 to 3 the clicked tab is
    ''' made non-selectable, so clicking it again raises no event, and every other tab is made
    ''' selectable again. For example, clicking value 2 shows view 2, locks tab 2 and unlocks tabs
    ''' 0, 1 and 3.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvGeneraCheckList.ActiveViewIndex = Integer.Parse(e.Item.Value)
        For Pestana As Integer = 0 To MenuPestanas.Items.Count - 1
            If Pestana = e.Item.Value Then

                If e.Item.Value = 0 Then
                    MenuPestanas.Items.Item(Pestana).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items.Item(Pestana).Selectable = False
                End If

                If e.Item.Value = 2 Then
                    MenuPestanas.Items.Item(Pestana).Selectable = False
                End If

                If e.Item.Value = 3 Then
                    MenuPestanas.Items.Item(Pestana).Selectable = False
                End If
            Else
                MenuPestanas.Items.Item(Pestana).Selectable = True
                ' Runs once for each tab other than the clicked one, so any tab change hides the
                ' success message.
                lblExito.Visible = False
            End If

        Next
    End Sub

    ''' <summary>
    ''' Setup runs only on the first request; ValidarEstados at the end runs on every request,
    ''' postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            lblTituloSitio.Text = GetGlobalResourceObject("Menu", "m0404070106") & ", " & GetGlobalResourceObject("Idioma", "lblPruebasSustantivas")
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            ' If a parameter is absent, the label keeps the text it already had.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The label text is converted implicitly to the Integer parameter, so a missing or
            ' non-numeric IdEstudio fails here.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)

            Dim dao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            Dim ultimoTerminado As String = dao.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
            ' The codes are fixed-width digit strings, so the string comparison orders them as
            ' numbers would. The larger of the two is kept: "0404070301" stays as it is, while
            ' "0404070101" is raised to "0404070201".
            Dim nuevoEstado As String = IIf(ultimoTerminado > "0404070201", ultimoTerminado, "0404070201")
            dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070101", nuevoEstado)


            Dim encabezado As EncabezadoAudap = Master
            Dim Qs = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")

            encabezado.CargarMenu("0404", 6, Qs, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            encabezado.RutaPagina("0404070106", Qs)
            ' Permisos may disable the report button, but ConsultarSitiosSeleccionados sets it to
            ' True whenever sites exist. The earlier value is saved first and ANDed back in
            ' afterwards, so a profile that is denied the report stays denied even when sites are
            ' listed.
            Permisos()
            Dim reportePermitido As Boolean = btnReporte.Enabled
            ConsultarSitiosSeleccionados()
            btnReporte.Enabled = btnReporte.Enabled AndAlso reportePermitido
            ValidaRegionalesEstudio()
        End If
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Reads the user's profile for this company from the first row of the result, so an empty
    ''' result throws. Profiles equal to Gestor_de_empresa, Lider_del_equipo or 6 lose the report
    ''' button.
    ''' </summary>
    Private Sub Permisos()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim idPerfil = ds.Tables(0).Rows(0).Item("idPerfil")
        If idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 6 Then
            btnReporte.Enabled = False
        End If
        ' ConsultarSitiosSeleccionados compares this stored value with 17.
        lblIdPerfil.Text = ds.Tables(0).Rows(0).Item("idPerfil")
    End Sub

#Region "Cargar Encabezados"

    ''' <summary>
    ''' Fills the header labels from the first study row returned by the service.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim estudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = estudio.TblEstudio.Item(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Runs on every request and rebuilds the header menu with level 8. It reads idEmpresa and
    ''' idEstudio straight from the request rather than from the labels. The stage is the first six
    ''' characters of the "id" parameter.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim DaoRegionales As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRegionales
        Dim DaoSitio As New AccesoDatosImpl.audEjecutarAuditoria.DaoSitio
        Dim tablaSitio, tablaRegional As DataSet
        tablaSitio = DaoSitio.ConsultarSitio(lblIdEstudio.Text, Left(Request("id"), 6), "")
        tablaRegional = DaoRegionales.ConsultarRegionalesdelEstudio(lblIdEstudio.Text, Left(Request("id"), 6))
        Dim DaoEstadosEtapas As New AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim MaximoPasoTerminado As DataSet = DaoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(lblIdEstudio.Text, lblIdEmpresa.Text)

        Dim dao As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia

        Dim encabezado As EncabezadoAudap = Master
        Dim Qs = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
        ' If the highest finished step is below the current page id, the states are reset to the
        ' range from "0404070101" to "0404070201".
        If MaximoPasoTerminado.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070101", "0404070201")
        End If

        ' Rows.Count cannot be negative, so exactly one branch runs: menu option "0404070107" is
        ' enabled only while the study has regionals for this stage.
        If tablaRegional.Tables(0).Rows.Count > 0 Then
            dao.ActivarOpcionMenu("0404070107", Request("idEstudio"), True, "")
        ElseIf tablaRegional.Tables(0).Rows.Count = 0 Then
            dao.ActivarOpcionMenu("0404070107", Request("idEstudio"), False, "")
        End If

        encabezado.CargarMenu("0404", 8, Qs, Request("idEstudio"), Request("idEmpresa"))

    End Sub

#End Region

    ''' <summary>
    ''' Binds the sites into both the grid and the site dropdown, then loads the techniques for
    ''' whichever site the dropdown ends up selecting. Each dropdown item gets one extra lookup to
    ''' decide its suffix.
    ''' </summary>
    Private Sub ConsultarSitiosSeleccionados()
        Dim DaoSitio As New AccesoDatosImpl.audEjecutarAuditoria.DaoSitio

        Dim tablaSitios As DataSet

        ' For profile 17, sites are filtered to the current user's id; every other profile passes
        ' an empty user and gets all sites.
        Dim usuario As String = IIf(lblIdPerfil.Text = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")
        tablaSitios = DaoSitio.ConsultarSitioSeleccionadosCheckList(lblIdEstudio.Text, Left(Request("id"), 6), "", usuario)

        If tablaSitios.Tables(0).Rows.Count > 0 Then
            gvAreasYOficinasPruebas.DataSource = tablaSitios.Tables(0)
            gvAreasYOficinasPruebas.DataBind()
            gvAreasYOficinasPruebas.Visible = True

            Me.drpSitioPrueba.DataSource = tablaSitios.Tables(0)
            drpSitioPrueba.DataTextField = "nombreSitio"
            drpSitioPrueba.DataValueField = "idSitio"
            Me.drpSitioPrueba.DataBind()

            Dim ds As DataSet
            For Each item As ListItem In drpSitioPrueba.Items
                ds = DaoSitio.ConsultaSitioPorId(item.Value, "")
                ' A site whose idSitioDebilidad is DBNull is tagged " (E5)"; otherwise it is
                ' tagged " (E6)".
                If IsDBNull(ds.Tables(0).Rows(0).Item("idSitioDebilidad")) Then
                    item.Text += " (E5)"
                Else
                    item.Text += " (E6)"
                End If
            Next

            btnReporte.Enabled = True
        Else
            gvAreasYOficinasPruebas.Visible = False
            btnReporte.Enabled = False
        End If

        CargarTecnicasVerificacion()

    End Sub

    ''' <summary>
    ''' Copies the checked state of the header checkbox to the chkSitio box of each data row,
    ''' skipping header and footer rows.
    ''' </summary>
    Protected Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim chkTodos As CheckBox
        chkTodos = sender
        Dim gvr As GridViewRow
        Dim chkNombreSitio As CheckBox

        For i = 0 To Me.gvAreasYOficinasPruebas.Rows.Count - 1
            gvr = Me.gvAreasYOficinasPruebas.Rows(i)
            If gvr.RowType = DataControlRowType.DataRow Then
                chkNombreSitio = gvr.FindControl("chkSitio")
                chkNombreSitio.Checked = chkTodos.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every bound site starts out ticked, so by default the report includes all listed sites.
    ''' </summary>
    Protected Sub gvAreasYOficinasPruebas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvAreasYOficinasPruebas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkNombreSitio As CheckBox
            chkNombreSitio = e.Row.FindControl("chkSitio")
            chkNombreSitio.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the techniques for the currently selected site. When some exist, the first is selected
    ''' and its figures are loaded. When none exist, both the dropdown and the figures grid are
    ''' emptied, so no stale figures from another site remain.
    ''' </summary>
    Public Sub CargarTecnicasVerificacion()
        Dim daoTecnica As New AccesoDatosImpl.audConfiguracionAuditoria.DaoTecnicaAuditoria
        Dim ds = daoTecnica.ConsultarTecnicaAuditoriaSeleccionadaE7(lblIdEstudio.Text, drpSitioPrueba.SelectedValue, "", "")

        If ds.Tables(0).Rows.Count > 0 Then
            drpTecnicasVerificacion.DataSource = ds.Tables(0)
            drpTecnicasVerificacion.DataTextField = "descripcionLista"
            drpTecnicasVerificacion.DataValueField = "idTecnica"
            drpTecnicasVerificacion.DataBind()
            drpTecnicasVerificacion.SelectedIndex = 0

            CargarCifra()
        Else
            drpTecnicasVerificacion.Items.Clear()
            gvCifra.DataSource = Nothing
            gvCifra.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Loads the figures for the selected study, technique and site. Headers for columns 2 to 5 are
    ''' built from the company's first four answer rows, so fewer than four rows throws. For
    ''' example, a first row with valorRespuesta "1" and descripcionA "x" gives column 2 the header
    ''' "1: " plus the localized "S" text plus " (x)". Column 5 uses the fixed suffix " (NS)".
    ''' </summary>
    Private Sub CargarCifra()
        Dim daoCifra As New AccesoDatosImpl.audEtapaSiete.audCifra
        Dim ds = daoCifra.CifraTecnicaAmenaza(lblIdEstudio.Text, drpTecnicasVerificacion.SelectedValue, drpSitioPrueba.SelectedValue)

        Dim dao As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoRespuesta
        Dim Respuestas = dao.ConsultarRespuesta(Request("idEmpresa"))
        gvCifra.Columns(2).HeaderText = Respuestas.Tables(0).Rows(0).Item("valorRespuesta").ToString & ": " & GetGlobalResourceObject("Idioma", "S") & " (" & Respuestas.Tables(0).Rows(0).Item("descripcionA").ToString & ")"
        gvCifra.Columns(3).HeaderText = Respuestas.Tables(0).Rows(1).Item("valorRespuesta").ToString & ": " & GetGlobalResourceObject("Idioma", "CS") & " (" & Respuestas.Tables(0).Rows(1).Item("descripcionA").ToString & ")"
        gvCifra.Columns(4).HeaderText = Respuestas.Tables(0).Rows(2).Item("valorRespuesta").ToString & ": " & GetGlobalResourceObject("Idioma", "SAV") & " (" & Respuestas.Tables(0).Rows(2).Item("descripcionA").ToString & ")"
        gvCifra.Columns(5).HeaderText = Respuestas.Tables(0).Rows(3).Item("valorRespuesta").ToString & ": " & GetGlobalResourceObject("Idioma", "NS") & " (NS)"
        gvCifra.Columns(6).HeaderText = String.Format(GetGlobalResourceObject("idioma", "lblComentarios"))
        gvCifra.DataSource = ds.Tables(0)
        gvCifra.DataBind()
    End Sub

    ''' <summary>
    ''' Changing the technique only reloads the figures, keeping the selected site.
    ''' </summary>
    Protected Sub drpTecnicasVerificacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpTecnicasVerificacion.SelectedIndexChanged
        CargarCifra()
    End Sub

    ''' <summary>
    ''' Changing the site reloads the techniques, and that in turn reloads the figures.
    ''' </summary>
    Protected Sub drpSitioPrueba_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpSitioPrueba.SelectedIndexChanged
        CargarTecnicasVerificacion()
    End Sub

    ''' <summary>
    ''' Keeps the study's regional table in step with the stage. Regionals that passed in the study
    ''' but are missing from the table are added, and those in the table that did not pass are
    ''' removed.
    ''' </summary>
    Public Sub ValidaRegionalesEstudio()
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRegionales
        Dim ds As DataSet = dao.ConsultarRegionalesquepasaronenEstudioynoEstanenEstudioRegional(lblIdEstudio.Text, Left(Request("id"), 6))
        Dim dsRegionalesPorQuitar As DataSet = dao.ConsultarRegionalesquenopasaronenEstudioyEstanenEstudioRegional(Request("idEstudio"), Left(Request("id"), 6))

        Dim dsTablaEstudioRegional As New LogicaNegocio.DsEstudioRegional
        Dim dsTablaEstudioRegionalPorQuitar As New LogicaNegocio.DsEstudioRegional
        Dim numeroRecorrido1 = 0
        Dim numeroRecorrido2 = 0
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                ' A new row is appended to an empty typed table on each pass, so
                ' Item(numeroRecorrido1) is always the row just added. The same holds for
                ' numeroRecorrido2 below.
                dsTablaEstudioRegional.TblEstudioRegional.AddTblEstudioRegionalRow(dsTablaEstudioRegional.TblEstudioRegional.NewTblEstudioRegionalRow)
                dsTablaEstudioRegional.TblEstudioRegional.Item(numeroRecorrido1).idRegional = row("idZona")
                dsTablaEstudioRegional.TblEstudioRegional.Item(numeroRecorrido1).idEstudio = lblIdEstudio.Text
                dsTablaEstudioRegional.TblEstudioRegional.Item(numeroRecorrido1).idEtapa = Left(Request("id"), 6)

                numeroRecorrido1 += 1
            Next
            ' An ExceptionLogicaNegocio from any insert is rethrown as is, so the remaining rows
            ' are not added.
            Try
                For Each row As LogicaNegocio.DsEstudioRegional.TblEstudioRegionalRow In dsTablaEstudioRegional.TblEstudioRegional.Rows
                    dao.AgregarRegionalesdeEstudio(row)
                Next
            Catch ex As LogicaNegocio.ExceptionLogicaNegocio
                Throw
            End Try
        End If
        If dsRegionalesPorQuitar.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dsRegionalesPorQuitar.Tables(0).Rows
                dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.AddTblEstudioRegionalRow(dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.NewTblEstudioRegionalRow)
                dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.Item(numeroRecorrido2).idRegional = row("idRegional")
                dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.Item(numeroRecorrido2).idEstudio = lblIdEstudio.Text
                dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.Item(numeroRecorrido2).idEtapa = Left(Request("id"), 6)

                numeroRecorrido2 += 1
            Next
            Try
                For Each row As LogicaNegocio.DsEstudioRegional.TblEstudioRegionalRow In dsTablaEstudioRegionalPorQuitar.TblEstudioRegional.Rows
                    dao.QuitarRegionalesdeEstudio(row)
                Next
            Catch ex As LogicaNegocio.ExceptionLogicaNegocio

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Collects the text of cell 1 from each ticked row, joined with commas. For example, ticked
    ''' rows "12" and "15" give "12,15," and then "12,15" once the last comma is trimmed. With no
    ''' row ticked, it shows lblNoSitiosSel and stays on the page instead of redirecting.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim sitios = ""
        Dim chkNombreSitio As CheckBox

        For Each row As GridViewRow In Me.gvAreasYOficinasPruebas.Rows
            chkNombreSitio = row.FindControl("chkSitio")
            If chkNombreSitio.Checked Then
                sitios += row.Cells(1).Text + ","
            End If
        Next
        lblNoSitiosSel.Visible = (sitios = "")
        If sitios <> "" Then
            sitios = Left(sitios, Len(sitios) - 1)
            Response.Redirect("~/Reportes/audEtapa7/ListaChequeo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&Formato=F" & "&Sitio=" & sitios)
        End If

    End Sub
End Class
