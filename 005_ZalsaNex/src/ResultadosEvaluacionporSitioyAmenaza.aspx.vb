Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.Reportes
Imports System.Web.UI
Imports System.Web.UI.WebControls


''' <summary>
''' Code-behind for the results page that shows, for one chosen site, the threats with their
''' compliance figures, the count of noncompliance reasons, two charts and the auditor's opinion.
''' The site drop-down drives everything: each loader reads its SelectedValue, so the drop-down must
''' be bound first. The running totals below are instance fields, so they start at zero on every
''' request because a new page object handles each request.
''' </summary>
Public Class ResultadosEvaluacionporSitioyAmenaza
    Inherits BasePage
    ''' <summary>
    ''' Set only on the first request, from the query string. The other methods read Request
    ''' directly instead of these fields, so the fields stay zero on postbacks.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Incremented by Cargarsitio once for each site that already has an opinion, and read by
    ''' ValidarEstados. ValidarEstados must therefore run after Cargarsitio in the same request, or
    ''' it sees zero.
    ''' </summary>
    Dim SitiosconOpinion As Integer = 0
    '**************************

    'Variables globales 
    Dim TotalPEEtapa5 As Decimal = 0
    ''' <summary>
    ''' These sums grow on every data row in gvListaAmenaza_RowDataBound and are read only when the
    ''' footer row is bound. The footer comes after all data rows, so the footer averages cover the
    ''' whole grid.
    ''' </summary>
    Dim TotalPEEtapa6 As Decimal = 0
    Dim TotalRREtapa6 As Decimal = 0
    Dim TotalPuntaje As Decimal = 0
    Dim TotalCumplimiento As Decimal = 0
    Dim TotalFilas As Integer = 0

    ''' <summary>
    ''' Same pattern for gvMotivos: summed per data row, then written into that grid's footer.
    ''' </summary>
    Dim TotalCantidadVeces As Decimal = 0
    Dim TotalPorcentaje As Decimal = 0


    ''' <summary>
    ''' Manejo del menu, muestra la seleccion del usuario
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The menu item's Value must be a numeric string that matches a view index of the
        ' multiview, otherwise Integer.Parse throws.
        Me.mvResultadoEvaluacionporSitioAmenaza.ActiveViewIndex = Integer.Parse(e.Item.Value)
        Dim indice As Integer = 0
        ' The clicked tab (value 0 or 1) is made non-selectable so it cannot be clicked again.
        ' Every other tab is re-enabled, and the success label is hidden so an old save message
        ' does not carry over.
        For indice = 0 To (MenuPestanas.Items.Count() - 1)
            If (indice = e.Item.Value) Then

                If e.Item.Value = 0 Then
                    Me.MenuPestanas.Items(indice).Selectable = False


                End If
                If e.Item.Value = 1 Then
                    Me.MenuPestanas.Items(indice).Selectable = False
                End If

            Else
                Me.MenuPestanas.Items(indice).Selectable = True
                Me.lblExito.Visible = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' Styles the tabs and loads all data only on the first request. On postbacks the controls keep
    ''' their state and the event handlers reload what changed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.Page.IsPostBack Then
            Me.MenuPestanas.Items(0).Selected = True
            Me.MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            Me.MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid


        End If

        If Not (IsPostBack) Then
            Dim master1 As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' The same query string is rebuilt in ValidarEstados so that the master menu links
            ' keep the company, user and study ids.
            Dim QuerystingOpcion = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            master1.CargarMenu("0404", 8, QuerystingOpcion, Request("idEstudio"), Request("IdEmpresa"))
            master1.RutaPagina("0404060204", QuerystingOpcion)
            If Not (IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = Request("IdEmpresa")
            End If

            If Not (IsNothing(Request("IdEstudio"))) Then
                idEstudio = Request("IdEstudio")
                ' Order matters: Cargarsitio binds the drop-down that MostrarAmenazas,
                ' CargarMotivosIncumplimiento and LlenarDatosOpinion read, and it also counts
                ' SitiosconOpinion for ValidarEstados.
                obtenerNombreEmpresaAndEstudio(idEstudio)

                Cargarsitio()
                MostrarAmenazas()
                CargarMotivosIncumplimiento()
                LlenarDatosOpinion()
                ValidarEstados()


            End If
        End If
        ' Runs on every request, postbacks included. The permission check and the chart parameters
        ' therefore always follow the current query string and the selected site.
        validarPermisos()
        cargarGraficas()
    End Sub
    ''' <summary>
    ''' Funcion para validar el acceso de la pagina
    ''' </summary>
    Public Sub validarPermisos()
        Dim objEtapas As New audDaoCierreEtapas
        Dim dsEtapas As DataSet
        ' Only the first row of the first table is read below, so this query must return at least
        ' one row for the study.
        dsEtapas = objEtapas.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim objPerfilUser As New DaoUsuario
        Dim dsPerfil As DataSet
        dsPerfil = objPerfilUser.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect ends the current response by default, so the button check below does
        ' not run for a user without a profile.
        If (dsPerfil.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        'Si el estado de la etapa esta inactivo no le permitira actualizar
        'Si el perfil es de consulta (18) no le va permitir actualizar
        If (dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or (dsEtapas.Tables(0).Rows(0)("EstadoE6") = "T" And Left(Request("id"), 6) = "040406")) Then
            ' The save button is disabled for the two listed profiles, or when EstadoE6 is "T" and
            ' the page id starts with "040406". The page itself is still shown in those cases.
            btnguardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the study through the service locator and shows the first row's study and company
    ''' names. An empty result makes TblEstudio(0) fail.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio
        Dim dao As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
                        LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = dao.CargarEstudio(idEstudio)

        Me.lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Passes the study, the stage prefix and the selected site to both chart reports. It runs from
    ''' Page_Load and again after a site change, so the charts match the drop-down.
    ''' </summary>
    Public Sub cargarGraficas()
        Dim rpt As ReporteGraficaAmenazasCumplimiento
        rpt = rvAmenazasCumplimiento.Report
        rpt.IdEstudio = Request("IdEstudio")
        rpt.IdSitioseleccionado = Me.drpSitioSeleccionado.SelectedValue

        ' The stage is the first six characters of the "id" parameter. The same prefix is used by
        ' every query on this page.
        rpt.IdEtapa = Left(Request("id"), 6)
        Me.rvAmenazasCumplimiento.Visible = True


        Dim rptMotivos As ReporteGraficaMotivosSitioyAmenaza
        rptMotivos = Me.rvMotivos.Report
        rptMotivos.IdEstudio = Request("IdEstudio")
        rptMotivos.IdEtapa = Left(Request("Id"), 6)
        rptMotivos.IdSitioseleccionado = Me.drpSitioSeleccionado.SelectedValue
        Me.rvMotivos.Visible = True

    End Sub
    ''' <summary>
    ''' When at least one site has an opinion and the highest finished step returned is below the
    ''' current page id, the steps are marked "T" up to the next menu code. When no site has an
    ''' opinion, only this page's own step is updated. In either case the master menu is rebuilt so
    ''' it shows the new state.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim objCierreEstados As New audDaoEstadosEtapas
        Dim dsEstadosEtapas As DataSet = objCierreEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

        If (SitiosconOpinion > 0 And dsEstadosEtapas.Tables(0).Rows(0)("maximo") < Request("id")) Then
            Dim objActualizarMenu As SiteMapDao = SiteMapDao.ObtenerInstancia()
            objActualizarMenu.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060204", "040406020502")
            Dim master1 As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim QuerystingOpcion = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            master1.CargarMenu("0404", 8, QuerystingOpcion, Request("idEstudio"), Request("IdEmpresa"))

        ElseIf (SitiosconOpinion = 0) Then
            ' The same update call, but with this page's own code as both the start and end of the
            ' range.
            Dim objActualizarMenu As SiteMapDao = SiteMapDao.ObtenerInstancia()
            objActualizarMenu.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060204", "0404060204")
            Dim masterPagina As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim QuerystingOpcion = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            masterPagina.CargarMenu("0404", 8, QuerystingOpcion, Request("idEstudio"), Request("IdEmpresa"))
        End If


    End Sub
    ' Cargar los sitios seleccionados
    Private Sub Cargarsitio()
        ' Fills the site drop-down with the sites whose checklist for this stage is finished. Each
        ' name gets a suffix saying whether an opinion has already been saved for it.
        Dim objSitio As New DaoSitio


        'Determinar el perfil del usuario
        Dim objPerfil As DaoUsuario = New DaoUsuario()
        Dim dsPerfilUser As DataSet
        'Si el perfil es  de auditor(17) va a mostrar los sitios asignados 
        dsPerfilUser = objPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio"))
        Dim dtsitio As DataSet
        ' For this profile id, the query also passes the current user id, which narrows the list.
        ' Every other profile gets all sites of the study.
        If dsPerfilUser.Tables(0).Rows(0)("idPerfil") = 17 Then
            dtsitio = objSitio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else

            dtsitio = objSitio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", "")
        End If

        Dim daoOpinion As New audDaoOpinionAuditorPruebas
        Dim dtsOp As DataSet


        ' Checks each site for a saved opinion using the same "SA" and 0 keys that
        ' LlenarDatosOpinion reads and btnguardar_Click writes.
        For Each filaSitio As DataRow In dtsitio.Tables(0).Rows
            dtsOp = daoOpinion.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", filaSitio("idSitioSeleccionado"), 0)

            If (dtsOp.Tables(0).Rows.Count = 0) Then
                ' Sites with no opinion get the resource text "lblenEstudio" appended to the name
                ' shown.
                filaSitio("nombresitio") = filaSitio("nombresitio") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))

            ElseIf (dtsOp.Tables(0).Rows.Count > 0) Then
                ' Sites that have an opinion get "lblTerminadoM" appended and are counted for
                ' ValidarEstados.
                filaSitio("nombresitio") = filaSitio("nombresitio") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
                SitiosconOpinion = SitiosconOpinion + 1
            End If
        Next


        ' The changed names live only in this DataTable, which is bound as the text. The value
        ' field stays the raw site id that the other queries use.
        Me.drpSitioSeleccionado.DataSource = dtsitio.Tables(0)
        Me.drpSitioSeleccionado.DataTextField = "nombresitio"
        Me.drpSitioSeleccionado.DataValueField = "idSitioSeleccionado"
        Me.drpSitioSeleccionado.DataBind()


    End Sub
    ''' <summary>
    ''' Reloads every site-dependent part of the page for the new selection, clears the save
    ''' message, and returns to the first tab.
    ''' </summary>
    Protected Sub drpSitioSeleccionado_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSitioSeleccionado.SelectedIndexChanged
        MostrarAmenazas()
        CargarMotivosIncumplimiento()
        cargarGraficas()
        LlenarDatosOpinion()
        Me.lblExito.Text = ""
        mvResultadoEvaluacionporSitioAmenaza.ActiveViewIndex = 0
        MenuPestanas.Items(0).Selected = True
    End Sub
    ''' <summary>
    ''' Shows the first saved opinion for the selected site, trimmed, or clears the box when none
    ''' exists. Clearing matters because the text box would otherwise keep the previous site's text
    ''' after a site change.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim objOpinionAuditor As New audDaoOpinionAuditorPruebas
        Dim ds As DataSet

        ds = objOpinionAuditor.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", Me.drpSitioSeleccionado.SelectedValue, 0)

        If ds.Tables(0).Rows.Count > 0 Then
            Me.txtopinionAuditor.Text = Trim(ds.Tables(0).Rows(0).Item("opinion").ToString())

        Else
            Me.txtopinionAuditor.Text = ""
        End If
    End Sub

	''' <summary>
	''' Saves the opinion under the same keys the page reads it with, then reloads the text box, the
	''' site list and the menu state.
	''' </summary>
	Protected Sub btnguardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        Dim objOpinionAuditor As New audDaoOpinionAuditorPruebas
        ' The selected site is kept in a label because Cargarsitio rebinds the drop-down, which
        ' resets its selection. The value is put back at the end.
        Me.lblSitioSeleccionado.Text = Me.drpSitioSeleccionado.SelectedValue
        objOpinionAuditor.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", Me.drpSitioSeleccionado.SelectedValue, 0, _
                                               Me.txtopinionAuditor.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        LlenarDatosOpinion()
        Me.lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        Me.lblExito.Visible = True
        ' Rebinding recomputes the suffixes and SitiosconOpinion, so ValidarEstados, which must
        ' follow it, sees the newly saved opinion.
        Cargarsitio()
        ValidarEstados()
        Me.drpSitioSeleccionado.SelectedValue = Me.lblSitioSeleccionado.Text

    End Sub
    ''' <summary>
    ''' Loads the threats for the selected site and fills each row's Hallazgo column with the ids of
    ''' its findings, one per line.
    ''' </summary>
    Private Sub MostrarAmenazas()
        Dim objAmenazas As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim tablaAmenaza = objAmenazas.AmenazasporSitio(Request("idEstudio"), Me.drpSitioSeleccionado.SelectedValue, _
                Left(Request("id"), 6))
        Dim objHallazgos As New audDaoHallazgos
        Dim dts As DataSet
        Dim contador As Integer
        For Each filaAmenaza As DataRow In tablaAmenaza.Tables(0).Rows
            dts = objHallazgos.ConsultarHallazgosporSitioyAmenaza(Me.drpSitioSeleccionado.SelectedValue, Request("idEstudio"), _
                                                                  Left(Request("id"), 6), filaAmenaza("idEstudioAmenaza"))
            If dts.Tables(0).Rows.Count > 0 Then
                contador = 1
                For Each filaHallazgo As DataRow In dts.Tables(0).Rows
                    ' Each id is appended with a line break and "- " after it, onto whatever the
                    ' column already holds.
                    filaAmenaza("Hallazgo") = filaAmenaza("Hallazgo") & filaHallazgo("idHallazgo") & vbCrLf & "- "
                    contador = contador + 1
                Next
                ' Drops the trailing "- ". For findings 7 and 9 the text is "7", CRLF, "- 9",
                ' CRLF, "- ", which is 10 characters. Trim removes the final space (9 characters),
                ' and Left keeps 8, ending after the last line break.
                filaAmenaza("Hallazgo") = Left(filaAmenaza("Hallazgo"), Len(Trim(filaAmenaza("Hallazgo"))) - 1)
            Else
                ' Threats with no findings show an empty cell.
                filaAmenaza("Hallazgo") = ""
            End If
        Next
        Me.gvListaAmenaza.DataSource = tablaAmenaza
        Me.gvListaAmenaza.DataBind()
        Me.gvListaAmenaza.Visible = True


    End Sub

    ''' <summary>
    ''' Mostrar los colores del Grid gvListaAmenaza
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        ' Data rows colour cells 7 and 10 from the hidden colour labels and add to the totals. The
        ' footer then shows the averages.
        If e.Row.RowType = DataControlRowType.DataRow Then

            'Color PE
            Dim lblColorPE As Label = DirectCast(e.Row.FindControl("lblColorPE"), Label)
            Dim lblColorRR As Label = DirectCast(e.Row.FindControl("lblColorRR"), Label)
            Dim TextoPE As String = lblColorPE.Text
            ' Only the four colour words are handled. Any other label text leaves the cell with
            ' the grid's default colours.
            Select Case TextoPE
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
            '****************************************************************

            'Color RR
            Dim TextoRR As String = lblColorRR.Text
            Select Case TextoRR
                Case "rojo"
                    e.Row.Cells(10).BackColor = Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "amarillo"
                    e.Row.Cells(10).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "naranja"
                    e.Row.Cells(10).BackColor = Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "verde"
                    e.Row.Cells(10).BackColor = Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = Drawing.Color.White

            End Select

            ' Every column read here is converted to Decimal, so a row with a non-numeric value in
            ' these columns makes Convert throw.
            TotalPEEtapa5 = TotalPEEtapa5 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalPEEtapa6 = TotalPEEtapa6 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idProteccionExistente"))
            TotalRREtapa6 = TotalRREtapa6 + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idRiesgoResidual"))
            TotalCumplimiento = TotalCumplimiento + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))
            TotalPuntaje = TotalPuntaje + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "puntajeMaximoPosible"))
            TotalFilas = TotalFilas + 1


        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            Dim promedioProteccionbase5, promedioCumplimiento, promedioPuntaje As Integer
            Dim promedioProteccionExistente As Integer
            Dim promedioriesgoResidual As Integer
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to the
            ' even one. For example, compliance totals of 250 over 3 rows give 83.33, which
            ' becomes 83.
            promedioProteccionbase5 = Convert.ToInt32(TotalPEEtapa5 / TotalFilas)
            promedioCumplimiento = Convert.ToInt32(TotalCumplimiento / TotalFilas)
            promedioPuntaje = Convert.ToInt32(TotalPuntaje / TotalFilas)
            ' Both footer levels come from the rounded compliance average, not from the per-row
            ' level columns. For example, 83 gives protection 1 and residual risk 1.
            promedioProteccionExistente = CalcularPromedioProteccionExistentePruebas(promedioCumplimiento)
            promedioriesgoResidual = CalcularPromedioRiesgoResidualPruebas(promedioCumplimiento)


            Dim objValores5 As New DaoEstudioAmenaza
            ' The text for cell 3 is looked up from the rounded base-protection average, using the
            ' first row returned.
            Dim dtsColor As DataSet = objValores5.ConsultarColoryTextoValorProteccionyRiesgoResidual(promedioProteccionbase5, Request("idEmpresa"))


            e.Row.Cells(2).Text = promedioProteccionbase5
            e.Row.Cells(3).Text = dtsColor.Tables(0).Rows(0).Item("proteccionExistente")
            e.Row.Cells(4).Text = promedioPuntaje

            e.Row.Cells(5).Text = promedioCumplimiento
            e.Row.Cells(6).Text = promedioProteccionExistente
            ' A single lookup, keyed by the protection level, supplies both the protection colour
            ' and text and the residual-risk colour and text.
            Dim dts As DataSet = objValores5.ConsultarColorYTextoCumplimientoControles(promedioProteccionExistente)
            Select Case dts.Tables(0).Rows(0).Item("colorPE")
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
            e.Row.Cells(7).Text = dts.Tables(0).Rows(0).Item("textoPE")
            e.Row.Cells(9).Text = promedioriesgoResidual
            Select Case dts.Tables(0).Rows(0).Item("colorRR")
                Case "rojo"
                    e.Row.Cells(10).BackColor = Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "amarillo"
                    e.Row.Cells(10).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "naranja"
                    e.Row.Cells(10).BackColor = Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = Drawing.Color.Black

                Case "verde"
                    e.Row.Cells(10).BackColor = Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = Drawing.Color.White

            End Select
            e.Row.Cells(10).Text = dts.Tables(0).Rows(0).Item("textoRR")
            ' Sets the footer's own text colour. Cells coloured above keep their own ForeColor.
            e.Row.ForeColor = Drawing.Color.DarkOrange

        End If
    End Sub
    ''' <summary>
    ''' Maps a compliance percentage to a level from 1 to 5 in bands of 20, with each upper bound
    ''' included. For example, 81 to 100 gives 1, 80 gives 2 and 20 gives 5. A value outside 0 to
    ''' 100 matches no band and returns the Integer default of 0.
    ''' </summary>
    Function CalcularPromedioRiesgoResidualPruebas(ByVal PromedioCumplimiento As Integer) As Integer

        Dim riesgoResidual As Integer
        If (PromedioCumplimiento > 80 And PromedioCumplimiento <= 100) Then

            riesgoResidual = 1


        ElseIf (PromedioCumplimiento > 60 And PromedioCumplimiento <= 80) Then

            riesgoResidual = 2

        ElseIf (PromedioCumplimiento > 40 And PromedioCumplimiento <= 60) Then

            riesgoResidual = 3

        ElseIf (PromedioCumplimiento > 20 And PromedioCumplimiento <= 40) Then

            riesgoResidual = 4

        ElseIf (PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20) Then

            riesgoResidual = 5

        End If

        Return riesgoResidual

    End Function
    ''' <summary>
    ''' Uses the same bands as CalcularPromedioRiesgoResidualPruebas, so both footer levels are
    ''' always equal for the same input.
    ''' </summary>
    Function CalcularPromedioProteccionExistentePruebas(ByVal PromedioCumplimiento As Integer) As Integer

        Dim proteccionExistente As Integer
        If (PromedioCumplimiento > 80 And PromedioCumplimiento <= 100) Then
            proteccionExistente = 1

        ElseIf (PromedioCumplimiento > 60 And PromedioCumplimiento <= 80) Then
            proteccionExistente = 2


        ElseIf (PromedioCumplimiento > 40 And PromedioCumplimiento <= 60) Then

            proteccionExistente = 3

        ElseIf (PromedioCumplimiento > 20 And PromedioCumplimiento <= 40) Then

            proteccionExistente = 4

        ElseIf (PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20) Then

            proteccionExistente = 5

        End If
        Return proteccionExistente

    End Function

    ''' <summary>
    ''' Opens the summary report with the current query values. The redirect ends this request.
    ''' </summary>
    Protected Sub btnReporteResultadosAmenazasySitio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteResultadosAmenazasySitio.Click
        Response.Redirect("~/Reportes/audEtapa6/ResumenCumplimientoControlesporSitioyAmenaza.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub
    ''' <summary>
    ''' Counts noncompliance reasons for the selected site and works out each reason's share. When
    ''' no reasons exist, the grid, chart and button are hidden and the second tab is disabled.
    ''' </summary>
    Private Sub CargarMotivosIncumplimiento()
        'Cargar la grafica de los motivos 
        Dim AccesoDB As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim tablaMotivos = AccesoDB.CantidadMotivosporSitioyAmenaza(Request("idEstudio"), _
                                                                        Left(Request("id"), 6), _
                                                                        Me.drpSitioSeleccionado.SelectedValue, "", "", "")



        If tablaMotivos.Tables(0).Rows.Count > 0 Then
            Dim SumaTotales As Integer = 0
            Dim porcentaje As Integer = 0
            ' With at least one row the sum is not null, so CInt converts the summed numeroveces.
            ' For example, counts 3 and 5 give 8.
            SumaTotales = SumaTotales + CInt(tablaMotivos.Tables(0).Compute("sum(numeroveces)", "").ToString)


            For Each filaMotivo As DataRow In tablaMotivos.Tables(0).Rows
                ' Each share is rounded to two decimals before it is stored. For example, 3 of 8
                ' gives 37.5. Three equal counts give 33.33 each, so the footer total is 99.99.
                filaMotivo("porcentaje") = CDec(Format(((filaMotivo("numeroveces") * 100) / SumaTotales), "#,##0.00"))
            Next
            Me.gvMotivos.DataSource = tablaMotivos
            Me.gvMotivos.DataBind()
            Me.gvMotivos.Visible = True
            Me.rvMotivos.Visible = True
            Me.btnreporteEstadisticaMotivos.Visible = True
            Me.lblMotivosIncumplimiento.Visible = True
            ' The second tab is enabled only when there is reason data to show in it.
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(1).Selectable = True
        Else
            Me.gvMotivos.Visible = False
            Me.rvMotivos.Visible = False
            Me.btnreporteEstadisticaMotivos.Visible = False
            Me.lblMotivosIncumplimiento.Visible = False
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False


        End If
    End Sub
    ''' <summary>
    ''' Sums the counts and the already-rounded percentages over the data rows, then writes both
    ''' totals into the footer.
    ''' </summary>
    Protected Sub gvMotivos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvMotivos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            TotalCantidadVeces = TotalCantidadVeces + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "numeroveces"))
            TotalPorcentaje = TotalPorcentaje + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentaje"))


        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Totales"))
            e.Row.Cells(2).Text = TotalCantidadVeces
            e.Row.Cells(3).Text = TotalPorcentaje
            e.Row.ForeColor = Drawing.Color.DarkOrange
        End If
    End Sub
    ''' <summary>
    ''' Opens the reasons report with the same query values. The redirect ends this request.
    ''' </summary>
    Protected Sub btnreporteEstadisticaMotivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnreporteEstadisticaMotivos.Click
        Response.Redirect("~/Reportes/audEtapa6/ReporteMotivosporSitioAmenaza.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub
End Class
