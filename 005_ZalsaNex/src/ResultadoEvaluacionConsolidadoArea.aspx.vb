Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.rules
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
Imports Com.Alvozo.Reportes
''' <summary>
''' Web page that shows one study's consolidated evaluation by area: a grid of per-area averages
''' with colour-coded ratings and an overall footer, a motive-by-area count matrix with totals and
''' percentages, two chart reports, and an auditor opinion that can be saved. On first load,
''' IdEmpresa and IdEstudio are read from the query string into labels, and most later steps read
''' the ids back from those labels. The stage code is the first six characters of the "id"
''' parameter. CrearMatriz builds the matrix and then five helpers fill it in place, in a fixed
''' order, each reading cell text written by the ones before it. Every request and every save call
''' ValidarEstado, which marks a range of menu entries as finished through the site-map DAO.
''' </summary>
Public Class ResultadoEvaluacionConsolidadoArea
    Inherits BasePage

    ''' <summary>
    ''' Switches the multiview to the clicked tab. Only the clicked tab is made non-selectable, so
    ''' it cannot raise a click on itself again, and every other tab is made selectable.
    ''' Integer.Parse and the comparisons below need the tab value to be a numeric string such as
    ''' "0" or "1".
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvResultadoEvaluacionPorSitioAmenaza.ActiveViewIndex = Integer.Parse(e.Item.Value)
        Dim Pestanaactiva As Integer

        For Pestanaactiva = 0 To MenuPestanas.Items.Count - 1
            ' Only the values 0 and 1 are handled here; a clicked tab with any other value keeps
            ' its current Selectable setting.
            If Pestanaactiva = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(Pestanaactiva).Selectable = False
                End If
                If e.Item.Value = 1 Then

                    MenuPestanas.Items(Pestanaactiva).Selectable = False

                End If

            Else
                MenuPestanas.Items(Pestanaactiva).Selectable = True
                ' Runs for each tab other than the clicked one, so the save confirmation is hidden
                ' whenever the user moves between tabs.
                lblExito.Visible = False
            End If

        Next
    End Sub

    'Evento Load
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request; the ids written into the labels here stay on the
        ' labels across postbacks, which is how later requests reuse them.
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            'carga de los label de id empresa y estudio
            If Not IsNothing(Request("IdEmpresa")) Then lblIdEmpresa.Text = Request("IdEmpresa")
            ' The labels must be filled before the calls below, because each of them reads the ids
            ' back from lblIdEmpresa and lblIdEstudio.
            If Not IsNothing(Request("IdEstudio")) Then lblIdEstudio.Text = Request("IdEstudio")

            'segun la empresa del estudio cargamos el nombre de la empresa
            obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

            'iniciamos cargando la grilla del area
            CargarAreas()
            'iniciamos creando la matriz de motivos por area
            CrearMatriz()
            ' CargarOpinion fills the opinion box from the record keyed by stage code, study and
            ' "AC". Permisos may then disable saving.
            CargarOpinion()
            Permisos()
            'enviar ids del estudio y la empresa al menu
            'Seleccion pestaña menu maestro
            Dim objMaestro As EncabezadoAudap
            Dim strCarga As String
            ' Implicit narrowing conversion, so the page's master must be an EncabezadoAudap.
            objMaestro = Me.Master
            ' Query string appended to the master menu links, carrying the company, study and user
            ' ids.
            strCarga = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" + Request("idUsuario")


            objMaestro.CargarMenu("0404", 8, strCarga, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            ' CInt on the label text requires both ids to be numeric. "0404070302" is the same
            ' code that ValidarEstado and btnGuardar_Click use for this page.
            objMaestro.RutaPagina("0404070302", strCarga)
            'FIN Selección Menu Maestro
        End If
        ' Runs on every request, postbacks included. Load comes before control events, so a save
        ' postback runs ValidarEstado here with the old opinion and again in btnGuardar_Click
        ' after saving.
        ValidarEstado()
        'carga de las graficas
        CargarGraficas()

    End Sub
    ''' <summary>
    ''' Disables the save button when the study's EstadoE7 column holds "T", or when the user's
    ''' profile for this company is one of the listed profiles; nothing here re-enables it. Both
    ''' lookups read only the first row, so each query must return at least one row.
    ''' </summary>
    Private Sub Permisos()
        Dim daoMC As New audEjecutarAuditoria.audDaoCierreEtapas
        Dim ds As DataSet
        ' Unlike the other lookups, this one takes the study id from the query string, not from
        ' lblIdEstudio.
        ds = daoMC.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        If ds.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            btnGuardar.Enabled = False
        End If

        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario
        Dim dsUsuario As DataSet
        ' The session entry under WebCambios.DATOS_SESION must be a Sesion; its IdUsuario together
        ' with the company id selects the profile row.
        dsUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object = dsUsuario.Tables(0).Rows(0).Item("idPerfil")
        ' idPerfil is an Object, so each = is a late-bound comparison; a match with any of the
        ' four alternatives disables saving.
        If (idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 _
            OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6) Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks menu entries as finished ("T") from this page's code up to an upper bound. The bound
    ''' is the later of the last finished menu and "0404070401", compared as strings; with
    ''' equal-length digit codes this acts as a numeric maximum. For example, a last menu of
    ''' "0404070501" is kept and "0404070302" is raised to "0404070401". A non-empty MenuLimite
    ''' replaces the bound.
    ''' </summary>
    Public Sub ValidarEstado(ByVal Optional MenuLimite As String = "")
        Dim DaoSiteMap As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        Dim daoOpinionAuditorPruebas As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        ' Uses the same keys as CargarOpinion and btnGuardar_Click: the first six characters of
        ' the "id" parameter, the study, "AC" and two zeros. Changing one of them means changing
        ' all three.
        Dim dsOpinionAuditorPruebas As DataSet = daoOpinionAuditorPruebas.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "AC", 0, 0)
        Dim UltimoMenu As String
        UltimoMenu = DaoSiteMap.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
        Dim Actual As String = IIf(UltimoMenu > "0404070401", UltimoMenu, "0404070401")
        If MenuLimite <> "" Then
            Actual = MenuLimite
        End If
        DaoSiteMap.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070302", Actual)
        ' When no opinion row exists, or its opinion text is empty, the range "0404070301" to
        ' "0404070302" is also marked "T"; a filled opinion leaves that range untouched here.
        If dsOpinionAuditorPruebas.Tables(0).Rows.Count = 0 Then
            DaoSiteMap.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070301", "0404070302")
        ElseIf dsOpinionAuditorPruebas.Tables(0).Rows(0).Item("opinion") = "" Then
            DaoSiteMap.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070301", "0404070302")
        End If

    End Sub

    ''' <summary>
    ''' Binding raises gvListaArea_RowDataBound for each row, which colours the data rows and fills
    ''' the footer with overall averages.
    ''' </summary>
    Private Sub CargarAreas()
        Dim daoConsolidado As New audEtapaSiete.audDaoInformeAuditoria
        Dim PromedioArea As DataSet = daoConsolidado.PromedioAgrupadoArea(lblIdEmpresa.Text, lblIdEstudio.Text, "")
        gvListaArea.DataSource = PromedioArea.Tables(0)
        gvListaArea.DataBind()
        gvListaArea.Visible = True
    End Sub

    ''' <summary>
    ''' Cell 7 is coloured from the colour word in the row's colorPEEtapa7 label, and cell 9 from
    ''' colorRREtapa7. The recognised words are rojo, amarillo, naranja and verde: green gets white
    ''' text, the others get black, and any other word leaves the cell unstyled.
    ''' </summary>
    Protected Sub gvListaArea_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaArea.RowDataBound
        Dim detallecolorPE As Label
        Dim detallecolorRR As Label
        Dim colorRR As Label

        If e.Row.RowType = DataControlRowType.DataRow Then
            detallecolorPE = CType(e.Row.FindControl("colorPEEtapa7"), Label)
            detallecolorRR = CType(e.Row.FindControl("colorRREtapa7"), Label)
            colorRR = CType(e.Row.FindControl("colorPEEtapa5"), Label)

            'colore celdas de las graficas de promedio para la evalucion y para el puntaje obtenido
            Select Case detallecolorPE.Text
                Case "rojo"
                    e.Row.Cells(7).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(7).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(7).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(7).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(7).ForeColor = System.Drawing.Color.White
            End Select

            Select Case detallecolorRR.Text
                Case "rojo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.White
            End Select


        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            ' The footer comes from one consolidated row, so this query must return at least one
            ' row. Cell 5 is formatted with "#0.00", so 87.5 shows as 87.50 and 0.5 as 0.50.
            Dim daoProAreaPE As New audEtapaSiete.audDaoInformeAuditoria
            Dim dsProAreaPE As DataSet = daoProAreaPE.PromedioConsolidadoArea(lblIdEmpresa.Text, lblIdEstudio.Text, "")

            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            e.Row.Cells(2).Text = dsProAreaPE.Tables(0).Rows(0).Item("proAreaPE")
            e.Row.Cells(3).Text = dsProAreaPE.Tables(0).Rows(0).Item("descripcionProAreaPE_AC")
            e.Row.Cells(4).Text = dsProAreaPE.Tables(0).Rows(0).Item("proAreaPuntajeMaximo")
            e.Row.Cells(5).Text = Format(dsProAreaPE.Tables(0).Rows(0).Item("proAreaPorcentajeCumplimiento"), "#0.00")
            e.Row.Cells(6).Text = dsProAreaPE.Tables(0).Rows(0).Item("valorProAreaPE")

            Dim colorProArea As Object = dsProAreaPE.Tables(0).Rows(0).Item("colorProAreaPE")

            ' Same colour mapping as the data rows, taken from the consolidated colour column; the
            ' cell text is then replaced by the rating description.
            If colorProArea = "rojo" Then
                e.Row.Cells(7).BackColor = System.Drawing.Color.Red
                e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
            ElseIf colorProArea = "amarillo" Then
                e.Row.Cells(7).BackColor = System.Drawing.Color.Yellow
                e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
            ElseIf colorProArea = "naranja" Then
                e.Row.Cells(7).BackColor = System.Drawing.Color.Orange
                e.Row.Cells(7).ForeColor = System.Drawing.Color.Black
            ElseIf colorProArea = "verde" Then
                e.Row.Cells(7).BackColor = System.Drawing.Color.Green
                e.Row.Cells(7).ForeColor = System.Drawing.Color.White
            End If

            e.Row.Cells(7).Text = dsProAreaPE.Tables(0).Rows(0).Item("descripcionProAreaPE")

            e.Row.Cells(8).Text = dsProAreaPE.Tables(0).Rows(0).Item("valorProAreaRR")

            Dim colorProAreaRR As Object = dsProAreaPE.Tables(0).Rows(0).Item("colorProAreaRR")

            If colorProAreaRR = "rojo" Then
                e.Row.Cells(9).BackColor = System.Drawing.Color.Red
                e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
            ElseIf colorProAreaRR = "amarillo" Then
                e.Row.Cells(9).BackColor = System.Drawing.Color.Yellow
                e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
            ElseIf colorProAreaRR = "naranja" Then
                e.Row.Cells(9).BackColor = System.Drawing.Color.Orange
                e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
            ElseIf colorProAreaRR = "verde" Then
                e.Row.Cells(9).BackColor = System.Drawing.Color.Green
                e.Row.Cells(9).ForeColor = System.Drawing.Color.White
            End If


            e.Row.Cells(9).Text = dsProAreaPE.Tables(0).Rows(0).Item("descripcionProAreaRR")


            ' Row-level text colour for the footer; cells given a ForeColor above keep their own.
            e.Row.ForeColor = Color.DarkOrange

        End If

    End Sub

    ''' <summary>
    ''' Shows the study and company names from the first row of the study loaded through the service
    ''' locator. The caller passes label text, which is converted implicitly to Integer.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio.Item(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Saves the opinion with the session user's id, using the same key that CargarOpinion and
    ''' ValidarEstado read. ValidarEstado is then given this page's own code as the bound, so only
    ''' this page's entry is marked. "0404070301" is also marked only if the saved opinion text was
    ''' empty.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim daoOpinionAuditorPruebas As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas

        daoOpinionAuditorPruebas.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "AC", 0, 0, txtopinionAuditor.Text, CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))


        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ValidarEstado("0404070302")

    End Sub

    Private Function Motivos(ByVal idAmenaza As Integer) As String
        Dim daoCuestionario As New audEtapaSiete.audDaoCuestionario
        Dim motivo As String = ""

        If (motivo <> "") Then
            motivo = Left(motivo, Len(motivo) - 2)
        End If
        Return motivo

    End Function

    ''' <summary>
    ''' Sets the parameters of both chart reports on every request. The area chart takes its ids
    ''' from the labels; the motive chart takes the study id and stage code from the query string
    ''' and 0 as study-area id.
    ''' </summary>
    Public Sub CargarGraficas()
        Dim Reporte As GraficaConsolidadoArea = rvGraficaConsolidadoArea.Report

        'carga de la grafica de porcentaje de cumplimiento por area
        Reporte.IdEmpresa = CInt(lblIdEmpresa.Text)
        Reporte.IdEstudio = CInt(lblIdEstudio.Text)
        Reporte.Visible = True

        'carga de la grafica de evaluacion por area y motivo
        Dim ReporteGraficaEvaluacionAreaMotivo As GraficaEvaluacionAreaMotivo = rvGraficaMotivo.Report
        ReporteGraficaEvaluacionAreaMotivo.IdEstudio = CInt(Request("IdEstudio"))
        ReporteGraficaEvaluacionAreaMotivo.IdEtapa = Left(Request("Id"), 6)
        ReporteGraficaEvaluacionAreaMotivo.IdEstudioArea = 0
        rvGraficaMotivo.Visible = True


    End Sub

    ''' <summary>
    ''' Clears the box first so that a study without an opinion row shows empty. Otherwise it shows
    ''' the first row's trimmed text, and ToString turns a null opinion into an empty string.
    ''' </summary>
    Private Sub CargarOpinion()

        Dim daoOpinionAuditorPruebas As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        Dim dsOpinionAuditorPruebas As DataSet = daoOpinionAuditorPruebas.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(lblIdEstudio.Text), "AC", 0, 0)
        txtopinionAuditor.Text = ""
        If dsOpinionAuditorPruebas.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(dsOpinionAuditorPruebas.Tables(0).Rows(0).Item("opinion").ToString)

        End If
    End Sub

    ''' <summary>
    ''' With m motives and n areas the grid has m + 2 rows: the motive rows, then a totals row and a
    ''' percentage row. Each row has n + 4 cells: motive id, motive text, one cell per area in
    ''' AreaSitio order, a total and a percentage. For example, 2 motives and 3 areas give area
    ''' cells 2–4, total in cell 5, percentage in cell 6, motive rows 0–1, totals row 2 and
    ''' percentage row 3. With no motives the matrix is skipped and the second tab is disabled.
    ''' </summary>
    Private Sub CrearMatriz()

        Dim DaoInformeAuditoria As New audEtapaSiete.audDaoInformeAuditoria

        'metodo que trae todos los motivos seleccionados
        Dim ListaMotivo As DataSet
        ListaMotivo = DaoInformeAuditoria.ListaMotivoPorArea(CInt(lblIdEstudio.Text), "")
        Dim soloHallazgos As String
        Dim dsConsolidado As DataSet
        Dim PorcentajeAuditado As String
        If ListaMotivo.Tables(0).Rows.Count > 0 Then
            Dim SitiosPorEstudioArea As DataSet
            SitiosPorEstudioArea = DaoInformeAuditoria.AreaSitio(CInt(lblIdEstudio.Text), "")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim dr1 As DataRow
            dt = New DataTable
            'creamos las columnas de la Matriz
            Dim tipo1 As Type = Type.GetType("System.Int32")
            Dim tipo As Type = Type.GetType("System.String")
            ' DataTable column names must be unique, so names of one and two spaces are used; the
            ' header texts are replaced after binding.
            Dim idMotivoAuditar As String = " "
            Dim Motivo As String = "  "
            PorcentajeAuditado = "  "
            dt.Columns.Add(idMotivoAuditar, tipo1)
            dt.Columns.Add(Motivo, tipo)
            'creamos una columna por cada area
            Dim i As Integer = 0
            For Each rowSitios As DataRow In SitiosPorEstudioArea.Tables(0).Rows
                ' Each area column is named by its idArea, in the same order the fill loop later
                ' reads the area rows as i − 2.
                dt.Columns.Add(rowSitios("idArea"), tipo)
            Next

            'columnas de totales
            Dim TotalFilasColumna As Integer = SitiosPorEstudioArea.Tables(0).Rows.Count + 2
            dt.Columns.Add()
            Dim columnaPorcentajeSitio As Integer = SitiosPorEstudioArea.Tables(0).Rows.Count + 3
            dt.Columns.Add()
            'creamos una fila por cada motivo
            For Each rowMotivos As DataRow In ListaMotivo.Tables(0).Rows
                Dim dr3 As DataRow = dt.NewRow
                dr3.Item(idMotivoAuditar) = rowMotivos("idMotivo")
                dr3.Item(Motivo) = rowMotivos("Motivo")
                dt.Rows.Add(dr3)
            Next

            Dim TotalColumnaMotivo As Integer = ListaMotivo.Tables(0).Rows.Count + 2
            dr = dt.NewRow()
            dr.Item(Motivo) = String.Format(GetGlobalResourceObject("Idioma", "Totales"))
            ' The totals row and the percentage row have no id, so their first cell renders as
            ' "&nbsp;", which the fill loop uses to skip them.
            dt.Rows.Add(dr)
            Dim PorcentajeColumnaMotivo As Integer = ListaMotivo.Tables(0).Rows.Count + 3
            dr1 = dt.NewRow()
            dr1.Item(Motivo) = String.Format(GetGlobalResourceObject("Idioma", "PorcentajeArea"))
            dt.Rows.Add(dr1)

            gvMatriz.DataSource = dt
            gvMatriz.DataBind()

            ' Header cells exist only after DataBind, so their texts are set here.
            gvMatriz.HeaderRow.Cells(0).Visible = True
            gvMatriz.HeaderRow.Cells(0).Text = String.Format(GetGlobalResourceObject("Idioma", "lblid"))

            gvMatriz.HeaderRow.Cells(1).Visible = True
            gvMatriz.HeaderRow.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "MotivosNoConformidad"))

            gvMatriz.HeaderRow.Cells(TotalFilasColumna).Text = String.Format(GetGlobalResourceObject("Idioma", "TotalVecesAuditoria"))
            gvMatriz.HeaderRow.Cells(TotalFilasColumna).Visible = True

            gvMatriz.HeaderRow.Cells(columnaPorcentajeSitio).Text = String.Format(GetGlobalResourceObject("Idioma", "porcentajeMotivos"))
            gvMatriz.HeaderRow.Cells(columnaPorcentajeSitio).Visible = True
            gvMatriz.Width = "650"


            For Each DatgridItem As System.Web.UI.WebControls.GridViewRow In gvMatriz.Rows
                If (DatgridItem.RowType = DataControlRowType.DataRow) Then
                    DatgridItem.Cells(0).Visible = True
                    DatgridItem.Cells(0).Font.Bold = True
                    DatgridItem.Cells(1).Font.Bold = True
                    ' The inner loop covers only the area cells, 2 to Cells.Count − 3, leaving out
                    ' the total and percentage cells.
                    Dim sumarubros As Decimal = 0
                    'recorrido de las columnas unicamente de los sitios , se excluye las filas de los totales
                    For i = 2 To DatgridItem.Cells.Count - 3
                        'se valida que no repita la celda de los procesos de la columna de motivos
                        If DatgridItem.Cells(0).Text <> "&nbsp;" Then
                            ' Each motive/area cell gets a read-only text box and an invisible
                            ' label holding the area id. The column header gets the area name as
                            ' tooltip; the area row is i − 2 because area cells start at cell 2.
                            Dim MotivosCelda As System.Web.UI.WebControls.TableCell
                            MotivosCelda = DatgridItem.Cells(i)
                            Dim cajaTexto As New TextBox
                            cajaTexto.Width = 45
                            cajaTexto.Height = 17
                            cajaTexto.TextMode = TextBoxMode.SingleLine
                            MotivosCelda.Controls.Add(cajaTexto)

                            Dim IdArea As New Label
                            Dim idEstudioArea As New Label
                            Dim nombreA As New Label
                            IdArea.Text = SitiosPorEstudioArea.Tables(0).Rows(i - 2).Item("idArea")
                            idEstudioArea.Text = SitiosPorEstudioArea.Tables(0).Rows(i - 2).Item("idEstudioArea")
                            nombreA.Text = SitiosPorEstudioArea.Tables(0).Rows(i - 2).Item("nombreArea")


                            IdArea.Visible = False
                            MotivosCelda.Controls.Add(IdArea)
                            gvMatriz.HeaderRow.Cells(i).ToolTip = nombreA.Text
                            ' When several rows come back, the cell keeps only the last row's
                            ' Veces rounded to two decimals; no rows give "0".
                            dsConsolidado = DaoInformeAuditoria.ConsolidadoAreaMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, idEstudioArea.Text, DatgridItem.Cells(0).Text, "")
                            soloHallazgos = ""
                            For Each drConsolidado As DataRow In dsConsolidado.Tables(0).Rows
                                soloHallazgos = Math.Round(drConsolidado.Item("Veces"), 2)
                                sumarubros += Convert.ToInt32(soloHallazgos)
                            Next
                            If (soloHallazgos = "") Then
                                soloHallazgos = 0
                            End If
                            'Colocar  el valor de cada celda

                            cajaTexto.Text = soloHallazgos
                            cajaTexto.ReadOnly = True
                            cajaTexto.Font.Size = 10

                            Dim totalMotivo As New TextBox
                            totalMotivo.Text = Math.Round(sumarubros, 2)
                            ' The cell's own Text, not the text box, is what the summing and
                            ' percentage helpers read back.
                            MotivosCelda.Text = soloHallazgos

                        End If

                    Next
                    i = 2
                End If
            Next


            'Se llama a la funcion que hace la sumatoria por Motivo
            SumaPorMotivo()


            'Se llama al metodo que hace la sumatoria por Sitio
            SumaPorSitio()

            'Se llama al metodo que hace la sumatoria total por fila o columna
            SumaTotalporFilaoColumna()

            'llamamos al metodo que calcula el porcentaje auditado por sitio 
            PorcentajeporSitio()

            'llamamos al metodo que calcula el porcentaje por motivo
            PorcentajeporMotivo()

            ' The second tab is usable only when the matrix was built.
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(1).Selectable = True
        Else
            MenuPestanas.Items(1).Enabled = False
            MenuPestanas.Items(1).Selectable = False

        End If

    End Sub

    ''' <summary>
    ''' For every grid row, adds the non-blank area cells and writes the sum into the total cell.
    ''' After a For loop the counter is one past its end, so i is Cells.Count − 2 there. The totals
    ''' and percentage rows still have blank area cells at this point, so they get 0, and those two
    ''' cells are then blanked. Example: area cells 2, 0 and 1 give 3.
    ''' </summary>
    Private Sub SumaPorMotivo()

        Dim i As Integer
        For Each DatgridItem As System.Web.UI.WebControls.GridViewRow In gvMatriz.Rows
            Dim sumapormotivo As Decimal = 0
            'LA CONDICION DEBE INGRESAR AL BUCLE CUANTAS COLUMNAS DEBE VALIDAR EL TAMAÑO DE LA PRIMERA COLUMNA
            For i = 2 To DatgridItem.Cells.Count - 3
                Dim valormotivo As Decimal
                If DatgridItem.Cells(i).Text <> "&nbsp;" Then
                    ' Implicit String-to-Decimal conversion, so every non-blank area cell must
                    ' hold a number.
                    valormotivo = DatgridItem.Cells(i).Text

                    If valormotivo <> 0 Then
                        sumapormotivo = sumapormotivo + valormotivo
                    End If
                End If
            Next
            DatgridItem.Cells(i).Text = sumapormotivo
            DatgridItem.Cells(i).ForeColor = Color.DarkOrange
            DatgridItem.Cells(i).Font.Bold = True
        Next
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""

    End Sub


    ''' <summary>
    ''' Sums each area column over the motive rows, 0 to Rows.Count − 3. After the inner loop j
    ''' equals Rows.Count − 2, so the sum lands in the totals row. Example: an area column holding 2
    ''' and 1 gets 3.
    ''' </summary>
    Private Sub SumaPorSitio()

        Dim ColumnaSumaPorSitio As Integer
        Dim j As Integer
        Dim SumaTotalSitio As Decimal
        SumaTotalSitio = 0
        ColumnaSumaPorSitio = gvMatriz.Rows(0).Cells.Count - 3
        'sumar columnas
        Dim SumasPorSitio(ColumnaSumaPorSitio) As Decimal
        For i = 2 To ColumnaSumaPorSitio
            Dim sumaSitio As Decimal = 0
            For j = 0 To gvMatriz.Rows.Count - 3
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(j).Cells(i).Text <> "&nbsp;" Then
                        Dim valorSitio As Decimal = gvMatriz.Rows(j).Cells(i).Text
                        sumaSitio += valorSitio
                    End If
                End If
            Next
            gvMatriz.Rows(j).Cells(i).Text = sumaSitio
            gvMatriz.Rows(j).Cells(i).ForeColor = Color.Red
        Next
    End Sub

    ''' <summary>
    ''' Sums columns 2 up to the total column over the motive rows, but writes every result into the
    ''' totals row's total cell, so each pass overwrites the last. The value kept is the sum of the
    ''' motive totals, i.e. the grand total; for example, motive totals 3 and 1 leave 4. It also
    ''' puts "100" in the totals row's percentage cell and in the percentage row's total cell.
    ''' </summary>
    Private Sub SumaTotalporFilaoColumna()

        Dim ColumnaSumaTotalFila As Integer
        Dim j As Integer
        Dim SumaTotalFila As Decimal
        SumaTotalFila = 0
        ColumnaSumaTotalFila = gvMatriz.Rows(0).Cells.Count - 2
        'sumar columnas Total
        Dim sumaTotalTodos As Decimal = 0

        ' The last pass reads the motive rows' total cells, so SumaPorMotivo must have run first.
        For i = 2 To ColumnaSumaTotalFila
            Dim sumaColumnaTotal As Decimal = 0
            For j = 0 To gvMatriz.Rows.Count - 3
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(j).Cells(i).Text <> "&nbsp;" Then
                        Dim valortotal As Decimal = gvMatriz.Rows(j).Cells(i).Text
                        sumaColumnaTotal += valortotal
                    End If
                End If
            Next
            gvMatriz.Rows(j).Cells(ColumnaSumaTotalFila).Text = sumaColumnaTotal
            gvMatriz.Rows(j).Cells(ColumnaSumaTotalFila).ForeColor = Color.DarkOrange
            gvMatriz.Rows(j).Cells(ColumnaSumaTotalFila).Font.Bold = True
            sumaTotalTodos = sumaTotalTodos + sumaColumnaTotal
            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).ForeColor = Color.DarkOrange
            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).Font.Bold = True
        Next
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Color.DarkViolet


        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True

    End Sub

    ''' <summary>
    ''' Recomputes each area sum as SumaPorSitio does and writes that area's share of the grand
    ''' total into the percentage row (j + 1), rounded to two decimals. It reads the grand total
    ''' from the totals row's total cell, so SumaTotalporFilaoColumna must run first. Example: area
    ''' sums 3, 1 and 0 with a total of 4 give 75, 25 and 0.
    ''' </summary>
    Private Sub PorcentajeporSitio()

        Dim ColumnaSumaPorSitio As Integer
        Dim j As Integer
        Dim SumaTotalSitio As Decimal
        SumaTotalSitio = 0
        ColumnaSumaPorSitio = gvMatriz.Rows(0).Cells.Count - 3
        'sumar columnas
        Dim SumaPorSitio(ColumnaSumaPorSitio) As Decimal
        For i = 2 To ColumnaSumaPorSitio
            Dim sumaSitio As Decimal = 0
            For j = 0 To gvMatriz.Rows.Count - 3
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    If gvMatriz.Rows(j).Cells(i).Text <> "&nbsp;" Then
                        Dim valorSitio As Decimal = gvMatriz.Rows(j).Cells(i).Text
                        sumaSitio += valorSitio
                    End If
                End If
            Next
            gvMatriz.Rows(j).Cells(i).Text = sumaSitio
            gvMatriz.Rows(j).Cells(i).ForeColor = Color.Red

            gvMatriz.Rows(j + 1).Cells(i).Text = Math.Round((sumaSitio * 100) / gvMatriz.Rows(j).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text, 2)

            gvMatriz.Rows(j + 1).Cells(i).ForeColor = Color.Red
        Next

    End Sub

    ''' <summary>
    ''' For each motive row, adds the area cells and writes the row's share of the grand total into
    ''' the last cell, rounded to two decimals. A grand total of 0 gives 0 instead of dividing.
    ''' Example: motive sums 3 and 1 out of 4 give 75 and 25.
    ''' </summary>
    Private Sub PorcentajeporMotivo()

        Dim j = 0
        Dim sumaTotalMotivos As Decimal = 0
        For j = 0 To gvMatriz.Rows.Count - 3

            Dim sumaTotal As Decimal = 0
            Dim i As Integer
            For i = 2 To gvMatriz.Rows(0).Cells.Count - 3
                If gvMatriz.Rows(j).Cells(i).Text <> "&nbsp;" Then
                    Dim valorFilas As Decimal = gvMatriz.Rows(j).Cells(i).Text
                    If valorFilas <> 0 Then
                        sumaTotal += valorFilas
                    End If
                End If
            Next
            Dim totalGeneral As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text)
            gvMatriz.Rows(j).Cells(gvMatriz.Rows(j).Cells.Count - 1).Text = If(totalGeneral = 0, 0D, Math.Round((sumaTotal * 100) / totalGeneral, 2))
            gvMatriz.Rows(j).Cells(gvMatriz.Rows(j).Cells.Count - 1).ForeColor = Color.Red
            sumaTotalMotivos = sumaTotalMotivos + sumaTotal
        Next

    End Sub

    ''' <summary>
    ''' sender.id is read late-bound, and the redirect happens only for btnReporteConsolidadoArea.
    ''' The report page receives the company, study and user ids.
    ''' </summary>
    Protected Sub btnReporteConsolidado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporteConsolidadoArea.Click
        Dim valor = sender.id
        If (valor = "btnReporteConsolidadoArea") Then
            Response.Redirect("~/Reportes/audEtapa7/EvaluacionConsolidadaArea.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

End Class
