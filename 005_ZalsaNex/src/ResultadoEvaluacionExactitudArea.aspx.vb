Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Web.UI
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.Core.Seguridad.Dao.Infraestructura
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos

''' <summary>
''' Shows one area's audit results for a study and stage: the auditor's opinion on the area,
''' per-site averages with colored status cells, findings with their recommendations for a chosen
''' site, two charts, and a matrix counting each motive per site. The company and study ids come
''' from the query string and are kept in labels, and the stage id is the first six characters of
''' the "id" parameter; nearly every loader reads these together with the selected area. On the
''' first request Page_Load runs all loaders for the default area, and changing the area reruns
''' them. ValidarEstado and CargarGraficas run on every request. ValidarEstado tags each area in the
''' dropdown as finished or under study, depending on whether an opinion exists for it, and updates
''' menu states; saving an opinion reruns it.
''' </summary>
Public Class ResultadoEvaluacionExactitudArea
    Inherits BasePage

    ''' <summary>
    ''' Shows the view whose index is the clicked item's Value, so item values must be "0", "1", "2"
    ''' in view order, or Int32.Parse throws. The clicked tab is made non-selectable while it is
    ''' active and every other tab becomes selectable again. The success label is hidden and the
    ''' charts are reconfigured inside the Else branch, so they run once for each tab that was not
    ''' clicked.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = Int32.Parse(e.Item.Value)
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            ' The loop index is compared with the string Value through implicit conversion, so "1"
            ' matches i = 1.
            If i = e.Item.Value Then
                ' The three checks do the same thing; a clicked value outside 0–2 leaves that
                ' tab's Selectable flag unchanged.
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If

                If e.Item.Value = 2 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                lblExito.Visible = False
                CargarGraficas()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The first-request loaders run in a fixed order: CargarArea binds the area dropdown, whose
    ''' SelectedValue all later loaders read, and CargarSitio binds the site dropdown that
    ''' CargarHallazgos reads. ValidarEstado and CargarGraficas sit outside the IsPostBack check, so
    ''' they run on every request, before control events such as an area change or a save are
    ''' raised.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then
            ' On the first request tab 0 starts selected, and selected tabs get a solid black
            ' border.
            Me.MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If

        If IsPostBack = False Then

            ' A missing parameter leaves the label at its markup value;
            ' obtenerNombreEmpresaAndEstudio then converts lblIdEstudio.Text to Integer, so the
            ' study id must be numeric.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If
            obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            CargarArea()
            CargarSitio()
            CargarHallazgos()

            LlenarDatosOpinion()
            CargarSitiosConResultados()
            CrearMatriz()
            Me.Permisos()

            'Carga los menús
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim menuLimite As String
            ' Carries company, user and study into the menu links, e.g. idEmpresa=3, idUsuario=9,
            ' idEstudio=12 gives "?idEmpresa=3&idUsuario=9&idEstudio=12".
            menuLimite = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            encabezado.CargarMenu("0404", 8, menuLimite, Request("idEstudio"), Request("IdEmpresa"))

            'agrega la ruta del sitemap (make a trail)
            encabezado.RutaPagina("0404070301", menuLimite)
        End If

        ' Runs on postbacks too, so the area texts and menu states follow the saved opinions on
        ' every request.
        ValidarEstado()

        CargarGraficas()

    End Sub

    ''' <summary>
    ''' Disables saving in two cases: the stage state column EstadoE7 is "T", or the user's profile
    ''' is one of those listed below. Both checks read Rows(0), so each query must return at least
    ''' one row or the indexing throws. The session must hold a Sesion under WebCambios.DATOS_SESION
    ''' for the cast to work. This runs only on the first request.
    ''' </summary>
    Private Sub Permisos()
        'deshabilita el boton guardar en caso de que la etapa esté terminada
        Dim daoConsultarEtapaCerrada As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas()
        Dim dsConsultaEtapaCerrada = daoConsultarEtapaCerrada.ConsultarEstadoEtapa(Request("idEstudio"))

        If dsConsultaEtapaCerrada.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            btnGuardar.Enabled = False
        End If

        'Se consultan los perfiles del auditor
        Dim daoPerfil As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim dsPerfil As DataSet = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim perfil = dsPerfil.Tables(0).Rows(0).Item("idPerfil")
        ' Either condition alone disables the button, and nothing here enables it again.
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = 17 OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks menu states as finished up to a route code, then tags every area in the dropdown as
    ''' finished or under study. An area is finished when it has an auditor opinion stored under the
    ''' same keys that LlenarDatosOpinion and btnGuardar_Click use.
    ''' </summary>
    Public Sub ValidarEstado(Optional ByVal MenuLimite As String = "")
        Dim stRutaMenu As String
        Dim daoMenu As New SiteMapDao
        'se pasa la etapa sitio des 4 como variable general 
        Dim dao As New audDaoOpinionAuditorPruebas()
        Dim ds As DataSet
        Dim dsProceso4 As DataSet

        Dim menuProceso4 As String

        ' This code sets the lowest route that the state update below will use.
        menuProceso4 = "0404070302"

        stRutaMenu = daoMenu.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
        ' Both operands are strings, so > compares them as text. The codes have equal length, so
        ' this matches numeric order: "0404070201" gives "0404070302", while "0404070401" is kept.
        stRutaMenu = IIf(stRutaMenu > menuProceso4, stRutaMenu, menuProceso4)

        ' A non-empty MenuLimite, as passed by btnGuardar_Click, replaces the computed route
        ' entirely.
        If MenuLimite <> "" Then
            stRutaMenu = MenuLimite
        End If


        'Actualizar etapa Pruebas de cumplimiento por Sitio
        daoMenu.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070301", stRutaMenu)
        'Remueve la palabra terminado del resultado por amenaza
        For index As Integer = 0 To drpAreaSeleccionada.Items.Count - 1
            ' Both suffixes are removed first because this runs on every request and postbacks
            ' restore the item texts with the previous run's suffix. For example, "A1 - EnEstudio"
            ' becomes "A1" and then "A1 - Terminado". Replace removes every occurrence, not only a
            ' trailing one.
            drpAreaSeleccionada.Items(index).Text = Replace(drpAreaSeleccionada.Items(index).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            drpAreaSeleccionada.Items(index).Text = Replace(drpAreaSeleccionada.Items(index).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")

            ' Every area starts tagged as finished; the next loop changes the tag on areas that
            ' have no opinion.
            drpAreaSeleccionada.Items(index).Text = drpAreaSeleccionada.Items(index).Text & " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")
        Next

        'Coloca la palabra terminado y en estudio al resultado por sitio
        Dim existe As Boolean = True
        ' Runs one opinion query per area. Only the resource word is swapped, so " - " stays, and
        ' the second Replace above strips the whole suffix on the next run.
        For i = 0 To drpAreaSeleccionada.Items.Count - 1
            'Selecciona la observación del auditor para luego saber si se termina el ítem o deja en estudio
            ds = dao.ConsultaropinionPruebas(Left(Request("id"), 6), lblIdEstudio.Text, "AS", 0, drpAreaSeleccionada.Items(i).Value)

            If ds.Tables(0).Rows.Count = 0 Then
                drpAreaSeleccionada.Items(i).Text = Replace(drpAreaSeleccionada.Items(i).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                existe = False
            End If

        Next

        ' If any area lacks an opinion, the state update runs again with this page's own code as
        ' the limit instead of the later route computed above.
        If existe = False Then
            daoMenu.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070301", "0404070301")
        End If


    End Sub

    ''' <summary>
    ''' The Integer parameter makes the label text passed by Page_Load convert implicitly. Only the
    ''' first TblEstudio row is read, so the study must exist.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim estudios As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        estudios = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = estudios.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' The item values are idEstudioArea, which every other loader reads through SelectedValue.
    ''' With no areas, SelectedValue is empty.
    ''' </summary>
    Private Sub CargarArea()
        Dim daoResultados As New audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim ds As DataSet
        ds = daoResultados.ConsultarAreasPruebas(lblIdEstudio.Text, Left(Request("id"), 6))

        Dim dao As New audDaoOpinionAuditorPruebas()
        drpAreaSeleccionada.DataSource = ds.Tables(0)
        drpAreaSeleccionada.DataTextField = "identificadorNombre"
        drpAreaSeleccionada.DataValueField = "idEstudioArea"
        drpAreaSeleccionada.DataBind()

    End Sub

    ''' <summary>
    ''' Reloads everything that depends on the area. CargarSitio runs before CargarHallazgos because
    ''' the findings read the site dropdown that it rebinds. CargarSitio also resets the view to the
    ''' first tab.
    ''' </summary>
    Protected Sub drpAreaSeleccionada_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreaSeleccionada.SelectedIndexChanged
        CargarSitio()
        CargarHallazgos()
        LlenarDatosOpinion()
        CargarSitiosConResultados()
        lblExito.Visible = False
        CargarGraficas()
        CrearMatriz()
    End Sub

    ''' <summary>
    ''' Passes "AS" and 0 exactly as ValidarEstado and btnGuardar_Click do, so all three read or
    ''' write the same opinion record for the area.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim daoOpinion As New audDaoOpinionAuditorPruebas()
        Dim ds As DataSet
        'Se consulta las observaciones hechas por el auditor en la etapa 5
        ds = daoOpinion.ConsultaropinionPruebas(Left(Request("id"), 6), lblIdEstudio.Text, "AS", 0, drpAreaSeleccionada.SelectedValue)

        If ds.Tables(0).Rows.Count > 0 Then
            ' Only the first returned row is shown, trimmed of surrounding spaces.
            txtopinionAuditor.Text = Trim(ds.Tables(0).Rows(0).Item("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Stores the opinion for the selected area under the current user, reloads it from the
    ''' database, and shows the success message.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        'Registra las observaciones en la base de datos
        Dim daoOpinion As New audDaoOpinionAuditorPruebas()
        lblAreaSeleccionada.Text = drpAreaSeleccionada.SelectedValue
        ' Uses the same key arguments as LlenarDatosOpinion, so the reload returns the text just
        ' saved.
        daoOpinion.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), lblIdEstudio.Text, "AS", 0, drpAreaSeleccionada.SelectedValue, txtopinionAuditor.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        'Se llena el label con el nuevo valor
        LlenarDatosOpinion()
        lblExito.Text = String.Format(CType(GetGlobalResourceObject("idioma", "lblExito"), String))
        lblExito.Visible = True
        ' Page_Load already ran ValidarEstado before this handler. This second call sees the new
        ' opinion, so the area's tag can switch to finished, and it uses this page's code as the
        ' route limit.
        ValidarEstado("0404070301")

    End Sub

    ''' <summary>
    ''' Binding raises gvListaAmenaza_RowDataBound for each data row and the footer, which color the
    ''' status cells and fill the area averages.
    ''' </summary>
    Private Sub CargarSitiosConResultados()
        Dim dao As New audDaoInformeAuditoria
        Dim ds As DataSet

        ds = dao.PromedioAgrupadoSitioAmenaza(lblIdEmpresa.Text, lblIdEstudio.Text, "", drpAreaSeleccionada.SelectedValue)

        gvListaSitio.DataSource = ds
        gvListaSitio.DataBind()

        gvListaSitio.Visible = True

    End Sub

    ''' <summary>
    ''' Sets parameters on both report viewers for the current area and stage. The first report
    ''' takes the study from the label and the second from the query string; on the first request
    ''' both hold the same IdEstudio value.
    ''' </summary>
    Sub CargarGraficas()
        Dim report As Com.Alvozo.Reportes.GraficaEvaluacionAreaArea = rvGraficaSitio.Report
        report.IdEstudio = lblIdEstudio.Text
        report.IdEmpresa = lblIdEmpresa.Text
        report.IdEstudioArea = drpAreaSeleccionada.SelectedValue
        report.IdEtapa = Left(Request("id"), 6)
        rvGraficaSitio.Visible = True

        'Grafica Evaluacion por Motivo 
        Dim reportMotivo As Com.Alvozo.Reportes.GraficaEvaluacionAreaMotivo = rvGraficaMotivo.Report
        reportMotivo.IdEstudio = Request("IdEstudio")
        reportMotivo.IdEtapa = Left(Request("Id"), 6)
        reportMotivo.IdEstudioArea = drpAreaSeleccionada.SelectedValue
        rvGraficaMotivo.Visible = True
    End Sub
    ''' <summary>
    ''' Wired to gvListaSitio. Data rows take their status from the text of two labels in the row;
    ''' cells 7 and 9 must match the grid's column layout. A status text outside the four listed
    ''' leaves the cell's default colors.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaSitio.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblColorPE As Label = CType(e.Row.FindControl("colorPEEtapa7"), Label)
            Dim lblColorRR As Label = CType(e.Row.FindControl("colorRREtapa7"), Label)
            Dim lblColorE5 As Label = CType(e.Row.FindControl("colorPEEtapa5"), Label)
            Dim Estado As String
            Estado = lblColorPE.Text()

            ' Red, yellow and orange get black text; green gets white text.
            Select Case (Estado)
                Case "rojo"
                    e.Row.Cells(7).BackColor = Drawing.Color.Red
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = Drawing.Color.Orange
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = Drawing.Color.Green
                    e.Row.Cells(7).ForeColor = Drawing.Color.White
            End Select
            Dim Estado2 As String
            Estado2 = lblColorRR.Text()

            Select Case (Estado2)
                Case "rojo"
                    e.Row.Cells(9).BackColor = Drawing.Color.Red
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = Drawing.Color.Orange
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = Drawing.Color.Green
                    e.Row.Cells(9).ForeColor = Drawing.Color.White
            End Select
            'Carga los valores promedios de las empresas
        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            ' The footer runs one extra query for the area averages and reads its first row, so
            ' the query must return a row.
            Dim daoInforme As New audDaoInformeAuditoria
            Dim dsInforme As DataSet
            dsInforme = daoInforme.PromedioAgrupadoArea(lblIdEmpresa.Text, lblIdEstudio.Text, drpAreaSeleccionada.SelectedValue)
            e.Row.Cells(1).Text = String.Format(CType(GetGlobalResourceObject("Idioma", "Promedio"), String))
            e.Row.Cells(2).Text = dsInforme.Tables(0).Rows(0).Item("proPE")
            e.Row.Cells(3).Text = dsInforme.Tables(0).Rows(0).Item("descripcionProPE_AC")
            e.Row.Cells(4).Text = dsInforme.Tables(0).Rows(0).Item("proPuntajeMaximo")
            ' Shows two decimals, e.g. 87.5 becomes "87.50" and 0.456 becomes "0.46".
            e.Row.Cells(5).Text = Format(dsInforme.Tables(0).Rows(0).Item("proPorcentajeCumplimiento"), "#0.00")
            e.Row.Cells(6).Text = dsInforme.Tables(0).Rows(0).Item("valorProPE")
            Dim estadoProPE As Object = dsInforme.Tables(0).Rows(0).Item("colorProPE")
            Select Case estadoProPE
                Case "rojo"
                    e.Row.Cells(7).BackColor = Drawing.Color.Red
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = Drawing.Color.Orange
                    e.Row.Cells(7).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = Drawing.Color.Green
                    e.Row.Cells(7).ForeColor = Drawing.Color.White
            End Select

            ' Setting the text after the colors leaves the cell's colors in place.
            e.Row.Cells(7).Text = dsInforme.Tables(0).Rows(0).Item("descripcionProPE")

            e.Row.Cells(8).Text = dsInforme.Tables(0).Rows(0).Item("valorProRR")
            Dim estadoProRR As Object = dsInforme.Tables(0).Rows(0).Item("colorProRR")
            Select Case estadoProRR
                Case "rojo"
                    e.Row.Cells(9).BackColor = Drawing.Color.Red
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = Drawing.Color.Orange
                    e.Row.Cells(9).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = Drawing.Color.Green
                    e.Row.Cells(9).ForeColor = Drawing.Color.White
            End Select
            e.Row.Cells(9).Text = dsInforme.Tables(0).Rows(0).Item("descripcionProRR")
            e.Row.ForeColor = Drawing.Color.DarkOrange

        End If
    End Sub

    Protected Sub btnReporteResumenSitio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporteResumenSitio.Click
        ' Passes company and study from the labels, and the user and full id from the query
        ' string.
        Response.Redirect("~/Reportes/audEtapa7/EvaluacionSustantivaAreaArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub
    ''' <summary>
    ''' Binds the selected area's sites. With no sites, the site dropdown is hidden and tab 1 is
    ''' disabled. In both branches the view returns to index 0 with tab 0 selected.
    ''' </summary>
    Private Sub CargarSitio()
        Dim daoResultados As New audDaoResultadosEvaluacionCumplimientoporAreaSitio
        Dim ds As DataSet
        ds = daoResultados.ConsultarSitiosporidEstudioArea(Request("idEstudio"), Left(Request("id"), 6), drpAreaSeleccionada.SelectedValue)

        If ds.Tables(0).Rows.Count = 0 Then
            drpSitioSeleccionado.Visible = False
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
            mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 0
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.Items(2).Selectable = True
        Else
            drpSitioSeleccionado.DataSource = ds.Tables(0)
            drpSitioSeleccionado.DataTextField = "nombresitio"
            drpSitioSeleccionado.DataValueField = "idSitioSeleccionado"
            drpSitioSeleccionado.DataBind()
            drpSitioSeleccionado.Visible = True
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Selectable = True
            MenuPestanas.Items(1).Enabled = True
            mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = 0
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.Items(2).Selectable = True
        End If
    End Sub

    ''' <summary>
    ''' Changing the site reloads only the findings; area-level data stays as it is.
    ''' </summary>
    Protected Sub drpSitioSeleccionado_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpSitioSeleccionado.SelectedIndexChanged
        CargarHallazgos()

    End Sub
    ''' <summary>
    ''' Loads the findings for the selected site and stage, with the other filters passed as empty
    ''' strings, and appends each finding's recommendations to its row before binding.
    ''' </summary>
    Private Sub CargarHallazgos()
        Dim dao As New audDaoHallazgos
        Dim daorh As New audDaoRecomendacionesHallazgos()
        Dim IDEtapa As String = Left(Request("id"), 6)
        Dim ds As DataSet
        Dim dsRecomendaciones As DataSet

        ds = dao.ConsultarDatosHallazgos(IDEtapa, Request("idEstudio"), "", "", drpSitioSeleccionado.SelectedValue, "", "", "")

        'BUSCA RECOMENDACIONES ASOCIADAS A CADA HALLAZGO
        For Each fila As DataRow In ds.Tables(0).Rows
            ' Runs one recommendations query per finding.
            dsRecomendaciones = daorh.ConsultarrecomendacionesHallazgos(fila.Item("idHallazgo"), "")
            Dim Contador As Integer = 1
            For Each filaRecomendaciones As DataRow In dsRecomendaciones.Tables(0).Rows
                ' Builds a numbered list after the existing text. With details "a" and "b", the
                ' value gains vbCrLf & "1) a" & vbCrLf & "2) b". The counter restarts at 1 for
                ' each finding.
                fila.Item("recomendaciones") = fila.Item("recomendaciones") & vbCrLf & Contador & ") " & filaRecomendaciones.Item("detalle")
                Contador = Contador + 1
            Next
        Next


        gvListaHallazgos.DataSource = ds
        gvListaHallazgos.DataBind()
        gvListaHallazgos.Visible = True

    End Sub

    Private Sub CargarMotivo()
        Dim dao As New audDaoInformeAuditoria
        Dim ds As DataSet
        ds = dao.MatrizAreaSitioMotivo(lblIdEstudio.Text, "")
        gvMatriz.DataSource = ds.Tables(0)
        gvMatriz.DataBind()
    End Sub

    ''' <summary>
    ''' Builds a matrix with one row per motive and one column per site, fills each cell with that
    ''' motive's count at that site, then adds row totals, column totals, a grand total and
    ''' percentages. The data is built in a DataTable but the counts and sums live in the GridView
    ''' cell texts. The helpers called at the end parse those texts by position, so the column and
    ''' row layout set up here is a contract with them.
    ''' </summary>
    Private Sub CrearMatriz()

        Dim daoinformeProcesoCuatro As New audDaoInformeAuditoria
        Dim dsMotivoPorArea As DataSet = daoinformeProcesoCuatro.ListaMotivoPorArea(lblIdEstudio.Text, drpAreaSeleccionada.SelectedValue)

        'evalua si hay motivos en el estudio 
        If dsMotivoPorArea.Tables(0).Rows.Count > 0 Then

            Dim dsSitio As DataSet
            dsSitio = daoinformeProcesoCuatro.ListaSitioPorArea(lblIdEmpresa.Text, lblIdEstudio.Text, drpAreaSeleccionada.SelectedValue)

            'crea la tabla 
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim dr2 As DataRow

            'crea las dos primeras columnas 
            Dim tipoID As Type = Type.GetType("System.Int32")
            Dim tipoNombre As Type = Type.GetType("System.String")
            Dim columnaID As String = " "
            Dim columnaMotivo As String = "  "
            Dim columnaTotal As String = "  "

            dt.Columns.Add(columnaID, tipoID)
            dt.Columns.Add(columnaMotivo, tipoNombre)

            'crea las primeras colunmas sitios 
            Dim i As Integer = 0
            For Each dr In dsSitio.Tables(0).Rows
                ' Each site column is named by its idSitio, so site ids must be unique; a repeated
                ' name makes Columns.Add throw.
                dt.Columns.Add(dr("idSitio"), tipoNombre)
            Next

            'crea y llena las primeras dos columnas
            Dim ColumnaTotalVecesMotivo As Integer = dsSitio.Tables(0).Rows.Count + 2
            dt.Columns.Add()
            Dim columnaPorcentajeMotivos As Integer = dsSitio.Tables(0).Rows.Count + 3
            dt.Columns.Add()

            ' Each motive row gets only its id and name; its site cells stay empty in the table
            ' and are filled in the grid below.
            For Each dr In dsMotivoPorArea.Tables(0).Rows
                dr2 = dt.NewRow()
                dr2(columnaID) = dr("idMotivo")
                dr2(columnaMotivo) = dr("Motivo")
                dt.Rows.Add(dr2)
            Next
            'Crea los totales 
            Dim filaTotales As Integer = dsMotivoPorArea.Tables(0).Rows.Count + 2
            Dim drMotivos As DataRow
            drMotivos = dt.NewRow()
            drMotivos(columnaMotivo) = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "Totales"), String))
            dt.Rows.Add(drMotivos)

            'Crea la fila de porcentajes 
            Dim filaPorcentajeSitios As Integer = dsMotivoPorArea.Tables(0).Rows.Count + 3
            Dim drPorcentaje As DataRow
            drPorcentaje = dt.NewRow()
            drPorcentaje(columnaMotivo) = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "porcentajeSitios"), String))
            dt.Rows.Add(drPorcentaje)

            ' Binding must come first, because HeaderRow exists only after DataBind. The header
            ' indexes below assume one grid cell per table column, in the same order.
            Me.gvMatriz.DataSource = dt
            Me.gvMatriz.DataBind()

            'Coloca los encabezados 
            Me.gvMatriz.HeaderRow.Cells(0).Visible = True
            Me.gvMatriz.HeaderRow.Cells(0).Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblid"), String))

            Me.gvMatriz.HeaderRow.Cells(1).Visible = True
            Me.gvMatriz.HeaderRow.Cells(1).Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "MotivosNoConformidad"), String))

            Me.gvMatriz.HeaderRow.Cells(ColumnaTotalVecesMotivo).Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "TotalVecesArea"), String))
            Me.gvMatriz.HeaderRow.Cells(ColumnaTotalVecesMotivo).Visible = True

            Me.gvMatriz.HeaderRow.Cells(columnaPorcentajeMotivos).Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "porcentajeMotivos"), String))
            Me.gvMatriz.HeaderRow.Cells(columnaPorcentajeMotivos).Visible = True

            Me.gvMatriz.Width = Integer.Parse("650")

            ' Fills the count cells of each motive row.
            For Each fila As GridViewRow In Me.gvMatriz.Rows

                If fila.RowType = DataControlRowType.DataRow Then

                    fila.Cells(0).Visible = True
                    fila.Cells(0).Font.Bold = True
                    fila.Cells(1).Font.Bold = True
                    Dim CantdadSitioIdMotivo As Decimal = 0

                    ' Cells.Count - 3 is the last site column, since the row has S+4 cells.
                    For i = 2 To fila.Cells.Count - 3
                        If (fila.Cells(0).Text <> "&nbsp;") Then
                            Dim Celda As TableCell = fila.Cells(i)
                            Dim textbox As TextBox = New TextBox()
                            textbox.Width = 45
                            textbox.Height = 17
                            textbox.TextMode = TextBoxMode.SingleLine

                            Celda.Controls.Add(textbox)

                            Dim idSitioHijo As Label = New Label()
                            ' Subtracting 2 maps the column back to its row in dsSitio, because
                            ' site columns start at index 2 in dsSitio order.
                            idSitioHijo.Text = dsSitio.Tables(0).Rows(i - 2)("idSitio")

                            Dim idSitioPadre As Label = New Label()
                            idSitioPadre.Text = dsSitio.Tables(0).Rows(i - 2)("idSitioSeleccionado")

                            Dim nombreSitio As Label = New Label()
                            nombreSitio.Text = dsSitio.Tables(0).Rows(i - 2)("nombreSitio")

                            idSitioHijo.Visible = False
                            Celda.Controls.Add(idSitioHijo)
                            gvMatriz.HeaderRow.Cells(i).ToolTip = nombreSitio.Text

                            Dim daoCuestionario As New audDaoCuestionario()
                            Dim dsCantidadMotivosSitiosArea As DataSet
                            ' Runs one query per motive and site pair, e.g. 5 motives and 3 sites
                            ' give 15 queries.
                            dsCantidadMotivosSitiosArea = daoCuestionario.CantidadMotivos(lblIdEstudio.Text, idSitioPadre.Text, drpAreaSeleccionada.SelectedValue, fila.Cells(0).Text)

                            Dim cantidadMotivosSitioFinal As String = ""

                            'Suma de cantidades
                            For Each drCantidadMotivosSitiosArea As DataRow In dsCantidadMotivosSitiosArea.Tables(0).Rows
                                ' Each returned row overwrites the shown value, so the cell keeps
                                ' the last row's Veces. The running total adds every row, for
                                ' every site in this motive row.
                                cantidadMotivosSitioFinal = Math.Round(drCantidadMotivosSitiosArea("Veces"), 2)
                                CantdadSitioIdMotivo = CantdadSitioIdMotivo + Convert.ToInt32(cantidadMotivosSitioFinal)
                            Next

                            ' With no rows the cell gets "0", so every site cell of a motive row
                            ' holds a number the summing helpers can parse.
                            If cantidadMotivosSitioFinal = "" Then
                                cantidadMotivosSitioFinal = 0
                            End If

                            textbox.Text = cantidadMotivosSitioFinal
                            textbox.ReadOnly = True
                            textbox.Font.Size = 10

                            Dim labelCantidadMotivosSitiosArea As TextBox = New TextBox()
                            labelCantidadMotivosSitiosArea.Text = Math.Round(CantdadSitioIdMotivo, 2)

                            ' The cell text is the value that SumaPorMotivo and the later helpers
                            ' read back and sum.
                            Celda.Text = cantidadMotivosSitioFinal

                        End If

                    Next

                    i = 2 ' i es la columna de los sitios
                End If


            Next


            ' The order matters. Row totals must exist before SumaTotalporFilaoColumna sums them
            ' into the grand total, and both percentage helpers divide by that grand total.
            SumaPorMotivo()

            SumaPorSitio()

            SumaTotalporFilaoColumna()

            PorcentajeporSitio()

            PorcentajeporMotivo()

            ' Tab 2 becomes available only when the matrix was built.
            MenuPestanas.Items(2).Enabled = True
            MenuPestanas.Items(2).Selectable = True
        Else
            MenuPestanas.Items(2).Enabled = False
            MenuPestanas.Items(2).Selectable = False
        End If
    End Sub

    'Suma las filas
    Private Sub SumaPorMotivo()

        ' Also visits the totals and percentage rows; their site cells are blank, so they get a
        ' total of 0, which is cleared after the loop.
        For Each fila As GridViewRow In Me.gvMatriz.Rows
            Dim totalFila As Decimal = 0
            Dim columnaNumero As Integer
            ' After the loop the counter is Cells.Count - 2, the total column, which is where the
            ' row sum is written. For example, site cells 2, 0 and 5 give 7.
            For columnaNumero = 2 To fila.Cells.Count - 3


                If fila.Cells(columnaNumero).Text <> "&nbsp;" Then
                    Dim CeldaCantidadMotivosSitio As Decimal


                    CeldaCantidadMotivosSitio = fila.Cells(columnaNumero).Text
                    If CeldaCantidadMotivosSitio <> 0 Then
                        totalFila = totalFila + CeldaCantidadMotivosSitio
                    End If

                End If

            Next
            ' Introduce el total en la ultima celda de la fila 
            fila.Cells(columnaNumero).Text = totalFila
            fila.Cells(columnaNumero).ForeColor = Drawing.Color.DarkOrange
            fila.Cells(columnaNumero).Font.Bold = True

        Next

        ' Clears the total column on the totals and percentage rows; SumaTotalporFilaoColumna
        ' fills those cells afterwards.
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Text = ""
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Text = ""

    End Sub
    'Suma por sitios 
    Private Sub SumaPorSitio()
        ' This is the last site column; the totals and percentage columns are left out.
        Dim ultimaColumna As Integer = Me.gvMatriz.Rows(0).Cells.Count - 3
        Dim sitios As Decimal()
        Dim contRows As Integer
        Dim SumaFila As Decimal = 0
        ReDim sitios(ultimaColumna)


        For columnaSitios As Integer = 2 To ultimaColumna

            Dim SumarColuma As Decimal = 0
            ' Sums only the motive rows. After the loop contRows is Rows.Count - 2, the totals
            ' row, which receives the column sum.
            For contRows = 0 To gvMatriz.Rows.Count - 3

                If (Me.gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If Me.gvMatriz.Rows(contRows).Cells(columnaSitios).Text <> "&nbsp;" Then
                        Dim valorCeldaSitios As Decimal = CDec(Me.gvMatriz.Rows(contRows).Cells(columnaSitios).Text)
                        SumarColuma = SumarColuma + valorCeldaSitios
                    End If
                End If

            Next

            Me.gvMatriz.Rows(contRows).Cells(columnaSitios).Text = SumarColuma
            Me.gvMatriz.Rows(contRows).Cells(columnaSitios).ForeColor = Drawing.Color.Red

        Next


    End Sub
    'Suma el valor de la ultima columna 
    Private Sub SumaTotalporFilaoColumna()

        Dim SumaTotal As Decimal = 0
        ' The loop includes the total column itself, so its final pass sums the row totals.
        Dim ultimaColumna As Integer = Me.gvMatriz.Rows(0).Cells.Count - 2
        Dim contRows As Integer


        For i = 2 To ultimaColumna
            Dim SumatotalColumna As Decimal = 0
            For contRows = 0 To Me.gvMatriz.Rows.Count - 3
                If (Me.gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If Me.gvMatriz.Rows(contRows).Cells(i).Text <> "&nbsp;" Then
                        Dim ValorCeldaColumnaSinmbre As Decimal = CDec(Me.gvMatriz.Rows(contRows).Cells(i).Text)
                        SumatotalColumna = SumatotalColumna + ValorCeldaColumnaSinmbre
                    End If
                End If
            Next

            ' The same cell is overwritten on each pass and the last pass leaves the grand total.
            ' For example, site sums 3 and 4 write 3, then 4, then 7.
            Me.gvMatriz.Rows(contRows).Cells(ultimaColumna).Text = SumatotalColumna
            Me.gvMatriz.Rows(contRows).Cells(ultimaColumna).ForeColor = Drawing.Color.DarkOrange
            Me.gvMatriz.Rows(contRows).Cells(ultimaColumna).Font.Bold = True

            SumaTotal = SumaTotal + SumatotalColumna
            Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).ForeColor = Drawing.Color.DarkOrange
            Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).Font.Bold = True
        Next

        ' Both corner cells get "100": the percentage column of the totals row and the total
        ' column of the percentage row.
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 1).Text = "100"
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Drawing.Color.DarkViolet
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        Me.gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True
    End Sub
    'Cálculo del porcentaje 
    Private Sub PorcentajeporSitio()

        ' Recomputes each site column's sum, rewrites it in the totals row, and writes that sum as
        ' a percentage of the grand total in the percentage row below it.
        Dim ultimaColumna As Integer = Me.gvMatriz.Rows(0).Cells.Count - 3
        Dim sitios As Decimal()
        Dim ContRows As Integer
        Dim SumaFila As Decimal = 0
        'Redimenciona el arreglo 
        ReDim sitios(ultimaColumna)

        For ColumnaSitios As Integer = 2 To ultimaColumna
            Dim SumaColumna As Decimal = 0
            For ContRows = 0 To gvMatriz.Rows.Count - 3
                If (Me.gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If Me.gvMatriz.Rows(ContRows).Cells(ColumnaSitios).Text <> "&nbsp;" Then
                        Dim ValorCeldaSitios As Decimal = CDec(Me.gvMatriz.Rows(ContRows).Cells(ColumnaSitios).Text)
                        SumaColumna = SumaColumna + ValorCeldaSitios

                    End If
                End If

            Next
            Me.gvMatriz.Rows(ContRows).Cells(ColumnaSitios).Text = SumaColumna
            Me.gvMatriz.Rows(ContRows).Cells(ColumnaSitios).ForeColor = Drawing.Color.Red

            ' Divides by the grand total text written by SumaTotalporFilaoColumna, e.g. 3 of 7
            ' gives 42.86.
            Me.gvMatriz.Rows(ContRows + 1).Cells(ColumnaSitios).Text = Math.Round((SumaColumna * 100) / Me.gvMatriz.Rows(ContRows).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Text, 2)
            Me.gvMatriz.Rows(ContRows + 1).Cells(ColumnaSitios).ForeColor = Drawing.Color.Red

        Next

    End Sub

    ''' <summary>
    ''' Writes each motive row's share of the grand total into its last cell, rounded to two
    ''' decimals, e.g. 2 of 7 gives 28.57. A grand total of 0 gives 0.
    ''' </summary>
    Private Sub PorcentajeporMotivo()
        Dim ContadorColumna As Integer
        Dim contadorFilasSuma As Integer
        Dim totalTodoslosSitios As Decimal = 0


        For contadorFilasSuma = 0 To Me.gvMatriz.Rows.Count - 3
            Dim contadorTodoslosSitios As Decimal = 0

            For ContadorColumna = 2 To Me.gvMatriz.Rows(0).Cells.Count - 3
                If Me.gvMatriz.Rows(contadorFilasSuma).Cells(ContadorColumna).Text <> "&nbsp;" Then
                    Dim ValorCeldaSitios As Decimal = CDec(Me.gvMatriz.Rows(contadorFilasSuma).Cells(ContadorColumna).Text)
                    If ValorCeldaSitios <> 0 Then
                        contadorTodoslosSitios = contadorTodoslosSitios + ValorCeldaSitios
                    End If
                End If

            Next

                ' The grand total is read from the totals row's total column.
                Dim totalGeneral As Decimal = CDec(Me.gvMatriz.Rows(Me.gvMatriz.Rows.Count - 2).Cells(Me.gvMatriz.Rows(0).Cells.Count - 2).Text)
                Me.gvMatriz.Rows(contadorFilasSuma).Cells(Me.gvMatriz.Rows(contadorFilasSuma).Cells.Count - 1).Text = If(totalGeneral = 0, 0D, Math.Round((contadorTodoslosSitios * 100) / totalGeneral, 2))
                Me.gvMatriz.Rows(contadorFilasSuma).Cells(Me.gvMatriz.Rows(contadorFilasSuma).Cells.Count - 1).ForeColor = Drawing.Color.Red
                totalTodoslosSitios = totalTodoslosSitios + contadorTodoslosSitios

        Next

    End Sub

    Private Sub btnReporteHallazgo_Click(sender As Object, e As EventArgs) Handles btnReporteHallazgo.Click
        ' Opens the findings report with the company, study, user and full id taken from the query
        ' string.
        Response.Redirect("~/Reportes/audEtapa6/HallazgosPruebasCumplimiento.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
