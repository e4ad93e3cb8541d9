Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos


''' <summary>
''' Shows, for one study and company, the per-site results of the threat evaluation and a tally of
''' reasons, and lets the auditor record an opinion for each site. On the first request the page
''' copies the ids from the query string into labels and applies the stage and profile checks to the
''' save button. It then fills the site list, whose selected value the threat grid, reason grid,
''' opinion box and both charts all read. Every request re-runs ValidarEstado, which rewrites the
''' stage progress range and tags each site as finished or in study, depending on whether an opinion
''' is stored for it. Grid footers are built from running totals kept in page fields, which the
''' row-binding events add to.
''' </summary>
Public Class ResultadoEvaluacionExactitud
    Inherits BasePage


    ''' <summary>
    ''' The item value serves both as the multiview index and, compared with the loop counter, to
    ''' find the clicked item. Only the values 0 and 1 make the clicked item non-selectable, and
    ''' every other item is made selectable again whatever CargarMotivos set earlier.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvResultadoEvaluacionPorSitioAmenaza.ActiveViewIndex = Integer.Parse(e.Item.Value)


        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = CDbl(e.Item.Value) Then
                If CDbl(e.Item.Value) = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If CDbl(e.Item.Value) = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                ' This runs for each item other than the clicked one, so switching tabs clears the
                ' save confirmation.
                lblExito.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ids and data are loaded only on the first request, while ValidarEstado and CargarGraficas
    ''' run on every request, postbacks included. Control events such as save or a site change run
    ''' after this, so they find the site tags and chart parameters already refreshed once for the
    ''' posted selection.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            ' Later methods read these labels with CInt, so both parameters must hold integers.
            If Not (IsNothing(Request("IdEmpresa"))) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not (IsNothing(Request("IdEstudio"))) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The order matters: Permisos sets lblIdPerfil, which CargarSitio reads to filter
            ' sites, and the site list must be bound before threats, reasons and opinion, which
            ' all use its selected value.
            Permisos()
            obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            CargarSitio()
            CargarAmenazas()
            CargarMotivos()
            CargarOpinion()
            DirectCast(Master, EncabezadoAudap).RutaPagina("0404070204", "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End If
        ValidarEstado()
        CargarGraficas()
    End Sub

    ''' <summary>
    ''' Procedimiento para controlar las acciones de acuerdo al perfil del usuario
    ''' </summary>
    Private Sub Permisos()

        'se valida que si la etapa ya esta terminada el auditor lider no pueda volver a guardar las opiniones 
        Dim objDaoCierreEtapas As New audDaoCierreEtapas()
        ' Only the first row is read, so the query must return at least one row; a value of "T"
        ' disables saving whatever the user's profile.
        Dim datosEstadoEtapa = objDaoCierreEtapas.ConsultarEstadoEtapa(Request("idEstudio"))
        If datosEstadoEtapa.Tables(0).Rows(0)("EstadoE7") = "T" Then
            btnGuardar.Enabled = False
        End If

        Dim objUsuario As New DaoUsuario
        Dim DatosUsuario = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim perfil = DatosUsuario.Tables(0).Rows(0)("idPerfil")
        'Despues se valida que si es solo de lectura no pueda guardar opiniones 
        If If(perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6, True, False) Then
            btnGuardar.Enabled = False
        End If

        ' The profile is kept in a label because CargarSitio compares it to 17 to decide whether
        ' to filter sites by user.
        lblIdPerfil.Text = DatosUsuario.Tables(0).Rows(0)("idPerfil")
    End Sub

    Private Sub CargarSitio()
        Dim objDaoSitio As New DaoSitio
        ' Profile 17 limits the list to sites tied to the current user, and any other profile
        ' passes an empty user filter; the label text is compared to the number by implicit
        ' conversion.
        Dim idUsuarioP As String = IIf(lblIdPerfil.Text = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")
        ' The first six characters of the "id" parameter act as the stage code here and in the
        ' opinion queries, the save and the motive chart.
        Dim DatosSitio = objDaoSitio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(lblIdEstudio.Text), Left(Request("id"), 6), "", idUsuarioP)
        drpSitioSeleccionado.DataSource = DatosSitio.Tables(0)
        drpSitioSeleccionado.DataTextField = "nombresitio"
        drpSitioSeleccionado.DataValueField = "idSitioSeleccionado"
        drpSitioSeleccionado.DataBind()

    End Sub

    ''' <summary>
    ''' First marks the range from 0404070201 up to a computed end as finished and tags every site
    ''' as finished. It then downgrades each site with no stored opinion to in study. If no site has
    ''' any opinion, the range is rewritten to end at 0404070204, and finally the master menu is
    ''' reloaded to show the new states.
    ''' </summary>
    Sub ValidarEstado(Optional ByVal MenuLimite As String = "")
        Dim dao As New SiteMapDao

        Dim ultimoMenu = dao.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

        Dim UltimoMenuString As String

        ' The range ends at the last finished menu when it compares greater than 040407020502, and
        ' otherwise at that value, so it never ends earlier; a MenuLimite that is passed in
        ' overrides both.
        UltimoMenuString = IIf(ultimoMenu > "040407020502", ultimoMenu, "040407020502")

        If MenuLimite <> "" Then
            UltimoMenuString = MenuLimite
        End If
        dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", UltimoMenuString)


        For i As Integer = 0 To drpSitioSeleccionado.Items.Count - 1

            ' Both suffixes are stripped before the finished one is appended, because this runs on
            ' every request while the item texts persist between postbacks; without it a site
            ' would read "Site A - finished - finished" after two postbacks.
            drpSitioSeleccionado.Items(i).Text = Replace(drpSitioSeleccionado.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "")
            drpSitioSeleccionado.Items(i).Text = Replace(drpSitioSeleccionado.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "")
            drpSitioSeleccionado.Items(i).Text = drpSitioSeleccionado.Items(i).Text + " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")

        Next
        Dim dao2 As New audDaoOpinionAuditorPruebas
        Dim datosOpinion As DataSet
        Dim VerificadorEtapaTerminada As Boolean = False

        For i As Integer = 0 To drpSitioSeleccionado.Items.Count - 1

            ' One query per site, using the same stage code, "SA" and zero argument as the save
            ' and load of opinions, so a site counts as having an opinion exactly when btnGuardar
            ' has stored one for it.
            datosOpinion = dao2.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "SA", CInt(drpSitioSeleccionado.Items.Item(i).Value), 0)

            If datosOpinion.Tables(0).Rows.Count = 0 Then
                drpSitioSeleccionado.Items(i).Text = Replace(drpSitioSeleccionado.Items(i).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))


            Else
                ' A single site with an opinion is enough to keep the range set above.
                VerificadorEtapaTerminada = True

            End If

        Next


        If VerificadorEtapaTerminada = False Then
            ' With no opinions anywhere, the range end is forced to 0404070204, overriding both
            ' the computed end and MenuLimite.
            dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", "0404070204")
        End If

        DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"), lblIdEstudio.Text, lblIdEmpresa.Text)

    End Sub
#Region "Pestaña 1ra"

    ''' <summary>
    ''' Bound for the site currently selected in the list, so CargarSitio must run first.
    ''' </summary>
    Private Sub CargarAmenazas()
        Dim objCuest As New audDaoCuestionario
        Dim DatosCuest = objCuest.ResultadoAmenazaPorSitio(CInt(lblIdEmpresa.Text), lblIdEstudio.Text, drpSitioSeleccionado.SelectedValue)
        gvListaAmenaza.DataSource = DatosCuest.Tables(0)
        gvListaAmenaza.DataBind()
        gvListaAmenaza.Visible = True
    End Sub

    ''' <summary>
    ''' Running totals for the threat grid footer, filled by gvListaAmenaza_RowDataBound during
    ''' DataBind; they start at zero for each request's page instance.
    ''' </summary>
    Dim TotalPEEtapa5 As Decimal = 0
    Dim TotalPEEtapa7 As Decimal = 0
    Dim TotalRREtapa7 As Decimal = 0
    Dim TotalPuntaje As Decimal = 0
    Dim TotalCumplimiento As Decimal = 0
    Dim TotalFilas As Integer = 0

    ''' <summary>
    ''' Each data row's hidden labels hold a Spanish color name that picks the colors of cells 7 and
    ''' 9, and any other name leaves the default colors.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblcolorProteccionExistente As Label = e.Row.FindControl("colorPEEtapa7")
            Dim lblcolorRiesgoResidual As Label = e.Row.FindControl("colorRREtapa7")
            Dim lblcolorRiesgoPEetapa5 As Label = e.Row.FindControl("colorPEEtapa5")
            Select Case lblcolorProteccionExistente.Text
                Case "rojo"
                    e.Row.Cells(7).BackColor = Color.Red
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = Color.Yellow
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = Color.Orange
                    e.Row.Cells(7).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = Color.Green
                    e.Row.Cells(7).ForeColor = Color.White
            End Select
            Select Case lblcolorRiesgoResidual.Text
                Case "rojo"
                    e.Row.Cells(9).BackColor = Color.Red
                    e.Row.Cells(9).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = Color.Yellow
                    e.Row.Cells(9).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = Color.Orange
                    e.Row.Cells(9).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = Color.Green
                    e.Row.Cells(9).ForeColor = Color.White
            End Select




            ' Each column is summed so the footer, which GridView binds after all data rows, can
            ' average them.
            TotalPEEtapa5 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalPEEtapa7 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idProteccionExistente"))
            TotalRREtapa7 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idRiesgoResidual"))
            TotalCumplimiento += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))
            TotalPuntaje += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "puntajeMaximoPosible"))
            TotalFilas += 1
        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with ties going to the
            ' even number: values 2, 3 and 4 give 9 / 3 = 3, while a total of 5 over 2 rows gives
            ' 2.5, which becomes 2.
            Dim PromS5 As Integer = Convert.ToInt32(TotalPEEtapa5 / TotalFilas)
            Dim PromPE As Integer = Convert.ToInt32(TotalPEEtapa7 / TotalFilas)
            Dim PromRR As Integer = Convert.ToInt32(TotalRREtapa7 / TotalFilas)
            Dim PromC As Integer = Convert.ToInt32(TotalCumplimiento / TotalFilas)
            Dim PromPunt As Integer = Convert.ToInt32(TotalPuntaje / TotalFilas)

            Dim objEstudio As New DaoEstudioAmenaza
            ' The footer's protection text comes from the rounded stage five average together with
            ' the company id from the query string.
            Dim DatosProteccionExistenteColor = objEstudio.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromS5, Request("idEmpresa"))
            e.Row.Cells(2).Text = PromS5
            e.Row.Cells(3).Text = DatosProteccionExistenteColor.Tables(0).Rows(0)("proteccionExistente")
            e.Row.Cells(4).Text = PromPunt
            e.Row.Cells(5).Text = PromC
            e.Row.Cells(6).Text = PromPE

            ' Both the protection and the residual risk colors and texts of the footer come from
            ' this one lookup keyed on the rounded protection average, while PromRR is only
            ' written into cell 8.
            Dim datosCumpimientoP = objEstudio.ConsultarColorYTextoCumplimientoControles(PromPE)
            Dim colorPE = datosCumpimientoP.Tables(0).Rows(0)("colorPE")
            If colorPE = "rojo" Then
                e.Row.Cells(7).BackColor = Color.Red
                e.Row.Cells(7).ForeColor = Color.Black
            ElseIf colorPE = "amarillo" Then
                e.Row.Cells(7).BackColor = Color.Yellow
                e.Row.Cells(7).ForeColor = Color.Black
            ElseIf colorPE = "naranja" Then
                e.Row.Cells(7).BackColor = Color.Orange
                e.Row.Cells(7).ForeColor = Color.Black
            ElseIf colorPE = "verde" Then
                e.Row.Cells(7).BackColor = Color.Green
                e.Row.Cells(7).ForeColor = Color.White
            End If
            e.Row.Cells(7).Text = datosCumpimientoP.Tables(0).Rows(0)("textoPE")
            e.Row.Cells(8).Text = PromRR

            Dim colorRR = datosCumpimientoP.Tables(0).Rows(0)("colorRR")
            If colorRR = "rojo" Then
                e.Row.Cells(9).BackColor = Color.Red
                e.Row.Cells(9).ForeColor = Color.Black
            ElseIf colorRR = "amarillo" Then
                e.Row.Cells(9).BackColor = Color.Yellow
                e.Row.Cells(9).ForeColor = Color.Black
            ElseIf colorRR = "naranja" Then
                e.Row.Cells(9).BackColor = Color.Orange
                e.Row.Cells(9).ForeColor = Color.Black
            ElseIf colorRR = "verde" Then
                e.Row.Cells(9).BackColor = Color.Green
                e.Row.Cells(9).ForeColor = Color.White
            End If
            e.Row.Cells(9).Text = datosCumpimientoP.Tables(0).Rows(0)("textoRR")
            e.Row.ForeColor = System.Drawing.Color.DarkOrange

        End If

    End Sub

    ''' <summary>
    ''' Both names are taken from the first row of the loaded study; the caller passes label text,
    ''' which is converted to Integer implicitly.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio
        datosEstudio = servicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = datosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = datosEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Returns at once if there are no sites. Otherwise it stores the opinion for the selected
    ''' site, reloads the box and shows the confirmation, then re-runs ValidarEstado with 0404070204
    ''' as the range end. That run now finds the new opinion, so the site gets the finished tag.
    ''' </summary>
    Protected Sub btngGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Dim objDaoOpinionEtapa10 As New audDaoOpinionAuditorPruebas
        If drpSitioSeleccionado.Items.Count = 0 Then Exit Sub

        lblCategoriaSeleccionada.Text = drpSitioSeleccionado.SelectedValue
        objDaoOpinionEtapa10.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "SA", CInt(drpSitioSeleccionado.SelectedValue), 0, txtopinionAuditor.Text, CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        CargarOpinion()


        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True

        ValidarEstado("0404070204")
    End Sub
#End Region

#Region "Pestaña 2da"


    ''' <summary>
    ''' Page_Load has already run ValidarEstado and CargarGraficas with the newly posted selection;
    ''' here the grids and opinion are rebound for that site and the states are checked again.
    ''' </summary>
    Protected Sub drpSitioSeleccionado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSitioSeleccionado.SelectedIndexChanged
        lblExito.Visible = False
        CargarAmenazas()
        CargarMotivos()
        ValidarEstado()
        CargarOpinion()
    End Sub

#End Region


    ''' <summary>
    ''' Pushes the ids, the stage code and the selected site into both chart reports on every
    ''' request; Val turns an empty selection into 0.
    ''' </summary>
    Sub CargarGraficas()

        Dim urGraficaEvaluacionPorAmenaza As GraficaEvaluacionPorAmenaza
        urGraficaEvaluacionPorAmenaza = rvGraficaResultadoAmenaza.Report
        urGraficaEvaluacionPorAmenaza.IdEmpresa = lblIdEmpresa.Text
        urGraficaEvaluacionPorAmenaza.IdEstudio = lblIdEstudio.Text
        urGraficaEvaluacionPorAmenaza.IdSitio = Val(drpSitioSeleccionado.SelectedValue)
        rvGraficaResultadoAmenaza.Visible = True


        Dim urGraficaEvaluacionPorMotivo As GraficaEvaluacionPorMotivo
        urGraficaEvaluacionPorMotivo = rvGraficaResultadoMotivo.Report
        urGraficaEvaluacionPorMotivo.IdEmpresa = lblIdEmpresa.Text
        urGraficaEvaluacionPorMotivo.IdEstudio = lblIdEstudio.Text
        urGraficaEvaluacionPorMotivo.IdEtapa = Left(Request("Id"), 6)
        urGraficaEvaluacionPorMotivo.idSitioSeleccionado = Val(drpSitioSeleccionado.SelectedValue)
        rvGraficaResultadoMotivo.Visible = True


    End Sub


#Region "Pestaña motivos"

    ''' <summary>
    ''' Each row's share of the total Veces is formatted to two decimals and then rounded with CInt,
    ''' so 1 of 3 gives 33.33 and then 33; three equal rows therefore show 33 each, and the footer
    ''' adds up to 99.
    ''' </summary>
    Private Sub CargarMotivos()
        Dim objCuestionario As New audDaoCuestionario
        Dim DatosCantidadMotivos = objCuestionario.CantidadMotivos(CInt(lblIdEstudio.Text), drpSitioSeleccionado.SelectedValue, "", "")
        If DatosCantidadMotivos.Tables(0).Rows.Count > 0 Then
            Dim TotalPreguntasOpinionMotivos = CInt(DatosCantidadMotivos.Tables(0).Compute("SUM(Veces)", "").ToString)
            For Each fila As DataRow In DatosCantidadMotivos.Tables(0).Rows
                fila("porcentaje") = CInt(Format((fila("Veces") * 100) / TotalPreguntasOpinionMotivos, "#,##0.00"))
            Next


            gvMotivos.DataSource = DatosCantidadMotivos.Tables(0)
            gvMotivos.DataBind()
            gvMotivos.Visible = True
            MenuPestanas.Items(1).Selectable = True
        Else
            ' With no reasons, the first tab is selected, the reasons tab is disabled and the view
            ' is forced back to the first tab.
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.Items(1).Selectable = False
            mvResultadoEvaluacionPorSitioAmenaza.ActiveViewIndex = 0
        End If


    End Sub
    ''' <summary>
    ''' Footer totals for the reasons grid, filled while gvMotivos binds.
    ''' </summary>
    Dim TotalCantidad As Integer = 0
    Dim TotalPorcentaje As Decimal = 0
    Private Sub gvMotivos_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvMotivos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            TotalCantidad += Convert.ToInt32(DataBinder.Eval(e.Row.DataItem, "Veces"))
            TotalPorcentaje += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentaje"))
        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            e.Row.Cells(0).Text = String.Format(GetGlobalResourceObject("Idioma", "Totales"))
            e.Row.Cells(1).Text = TotalCantidad

            ' This total adds up percentages that were already rounded, so it can differ from 100.
            e.Row.Cells(2).Text = Convert.ToInt32(TotalPorcentaje)


            e.Row.ForeColor = System.Drawing.Color.DarkOrange

        End If
    End Sub
    ''' <summary>
    ''' Returns when no site exists; the box is cleared first so a site without a stored opinion
    ''' shows empty rather than the previous site's text, and only the first row is used.
    ''' </summary>
    Private Sub CargarOpinion()

        Dim objOpinion7 As New audDaoOpinionAuditorPruebas
        If drpSitioSeleccionado.Items.Count = 0 Then Exit Sub
        Dim DatosOpinion = objOpinion7.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "SA", CInt(drpSitioSeleccionado.SelectedValue), 0)

        txtopinionAuditor.Text = ""
        If DatosOpinion.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(DatosOpinion.Tables(0).Rows(0)("opinion").ToString)

        End If

    End Sub

    ''' <summary>
    ''' Both report buttons share this handler; the sender's id, read by late binding, picks the
    ''' report page, and both pages get the company, study, selected site and user ids in the query
    ''' string.
    ''' </summary>
    Protected Sub btnReporteResultadosAmenazasySitio_Click(sender As Object, e As EventArgs) Handles btnReporteResultadosAmenazasySitio.Click, btnReporteEstadisticaMotivos.Click

        If sender.id = "btnReporteResultadosAmenazasySitio" Then
            Response.Redirect("~/Reportes/audEtapa7/EvaluacionSustantivaPorAmenaza.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudio=" + lblIdEstudio.Text + "&IdSitio=" + drpSitioSeleccionado.SelectedValue + "&idUsuario=" + Request("idUsuario"))
        ElseIf sender.id = "btnReporteEstadisticaMotivos" Then
            Response.Redirect("~/Reportes/audEtapa7/EvaluacionSustantivaPorMotivo.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdEstudio=" + lblIdEstudio.Text + "&IdSitio=" + drpSitioSeleccionado.SelectedValue + "&idUsuario=" + Request("idUsuario"))
        End If


    End Sub


#End Region


End Class
