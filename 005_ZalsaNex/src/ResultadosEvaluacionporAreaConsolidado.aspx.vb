Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for a consolidated per-area results page with two tabs: a grid of areas with their
''' findings and a footer of averages, and a matrix of non-compliance reasons by area, plus two
''' charts and an auditor opinion box. On the first request, Page_Load reads the company and study
''' ids from the request and loads the header labels, the saved opinion, the area grid and the
''' matrix, then updates the stage state. On every request, including postbacks, it sets up the
''' charts and applies the permission checks. The matrix is built as a DataTable, bound to gvMatriz,
''' and then filled in place by a fixed chain of summing and percentage methods that read and write
''' cell Text. Saving the opinion runs the stage-state update again.
''' </summary>
Public Class ResultadosEvaluacionporAreaConsolidado
    Inherits BasePage


    ''' <summary>
    ''' Filled from the request only inside the first-request branch of Page_Load; on postbacks it
    ''' keeps its default of 0.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean

    ''' <summary>
    ''' Running totals that gvListaAreas_RowDataBound adds to for each data row and divides in the
    ''' footer. They start at zero only when the page object is created, so the area grid must be
    ''' bound only once per request or the footer averages would count rows twice.
    ''' </summary>
    Dim TotalPEEtapa5 As Decimal = 0
    Dim TotalPEEtapa6 As Decimal = 0
    Dim TotalRREtapa6 As Decimal = 0
    Dim TotalPuntaje As Decimal = 0
    Dim TotalCumplimiento As Decimal = 0
    Dim TotalFilas As Integer = 0

    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' The tab's Value is the index of the view to show, so the menu items must stay in the
        ' same order as the MultiView's views.
        mvResultadoEvaluacionporSitioAmenaza.ActiveViewIndex = Int32.Parse(e.Item.Value)
        ' The clicked tab is made non-selectable so a second click on the active tab does nothing.
        ' Every other tab becomes clickable again, and the save message is hidden when the user
        ' moves between tabs.
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If (i = e.Item.Value) Then
                If (e.Item.Value = 0) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If (e.Item.Value = 1) Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
                lblExito.Visible = False

            End If

        Next

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Page.IsPostBack = False) Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

        End If


        ' Data loading and the stage-state update run only on the first request. The charts and
        ' permissions below run on every request, postbacks included.
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = CType(Master, EncabezadoAudap)

            ' Request(...) reads the query string, form, cookies and server variables, and its key
            ' lookup ignores case, so "IdEmpresa" and "idEmpresa" read the same value.
            Dim strParameters As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & _
                                          Request("idEstudio")

            encabezado.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0404060302", strParameters)

            If IsNothing(Request("IdEmpresa")) = False Then
                idEmpresa = Request("IdEmpresa")
            End If


            ' The load order matters: CrearMatriz enables or disables the second tab, and
            ' ValidarEstados runs last because it may reload the header menu after it changes the
            ' stage state.
            If IsNothing(Request("IdEstudio")) = False Then
                idEstudio = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosOpinion()
                CargarAreasConResultados()
                CrearMatriz()

                ValidarEstados()

            End If

        End If
        cargarGrafica()
        validarPermisos()


    End Sub

    ''' <summary>
    ''' Sends the user to the no-permissions page when they have no profile for the company, and
    ''' disables saving for certain profiles or when stage 6 is finished.
    ''' </summary>
    Public Sub validarPermisos()
        Dim cierreetapas As New audDaoCierreEtapas
        Dim dsestados As DataSet
        dsestados = cierreetapas.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim perfilUsuario As DataSet

        Dim PerfilUsuariosServicio As New DaoUsuario()
        perfilUsuario = PerfilUsuariosServicio.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If (perfilUsuario.Tables(0).Rows.Count = 0) Then
            ' Response.Redirect with one argument ends the response, so the Rows(0) reads below
            ' are not reached for a user without a profile.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' In VB, And binds tighter than Or, so this is (profile is company manager, team leader or
        ' 17) Or (EstadoE6 = "T" And the id starts with "040406"). For example, a finished stage 6
        ' on an id that begins with 040406 disables saving whatever the profile. Or does not
        ' short-circuit, so dsestados must have a row even when the profile alone decides.
        If (perfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or perfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or perfilUsuario.Tables(0).Rows(0).Item("idPerfil") = 17) Or (dsestados.Tables(0).Rows(0).Item("EstadoE6") = "T") And Left(Request("id"), 6) = "040406" Then
            btnguardar.Enabled = False

        End If

    End Sub

    Public Sub ValidarEstados()
        Dim EstadoEtapasServicio As New audDaoEstadosEtapas()
        ' Compares the highest finished step of the study with this page's id to decide whether
        ' the state still needs to move forward.
        Dim dsEstadoMaximo As DataSet = EstadoEtapasServicio.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

        Dim OpinionAuditorPruebasServicio As New audDaoOpinionAuditorPruebas()
        ' Uses the same opinion key as LlenarDatosOpinion and btnguardar_Click: the first six
        ' characters of id, the study, "AC", 0 and 0. The three must stay in step or the saved
        ' opinion will not be found.
        Dim dsOpinionAuditor As DataSet = OpinionAuditorPruebasServicio.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "AC", 0, 0)

        ' An opinion exists and the recorded maximum step is still below this page's id. Step
        ' 0404060302 is marked "T" with 0404060303 as the second code, and the header menu is
        ' reloaded because Page_Load already rendered it with the old states.
        If (dsOpinionAuditor.Tables(0).Rows.Count > 0 And dsEstadoMaximo.Tables(0).Rows(0).Item("maximo") < Request("id")) Then
            Dim numfilas As Integer
            Dim s2 As SiteMapDao = SiteMapDao.ObtenerInstancia()

            ' The numfilas variable above is declared but never read.
            s2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060302", "0404060303")

            Dim encabezado As EncabezadoAudap
            encabezado = CType(Master, EncabezadoAudap)

            Dim strParameters As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & _
                     Request("idEstudio")

            encabezado.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        Else
            ' With no saved opinion, the state is written with this page's own code passed as both
            ' codes. When an opinion exists and the maximum is already at or past the id, neither
            ' branch runs and nothing changes.
            If dsOpinionAuditor.Tables(0).Rows.Count = 0 Then
                Dim s2 As SiteMapDao = SiteMapDao.ObtenerInstancia()
                Dim numfilas As Integer
                s2.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060302", "0404060302")

                Dim encabezado As EncabezadoAudap
                encabezado = CType(Master, EncabezadoAudap)

                Dim strParameters As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & _
                        Request("idEstudio")

                encabezado.CargarMenu("0404", 8, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

            End If
        End If


    End Sub


    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As DsEstudio
        Dim ServicioEstudio As ISistemaGestionRiesgosEtapaUno
        ServicioEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = ServicioEstudio.CargarEstudio(idEstudio)
        ' Reads row 0 of the study table without a row check, so the study id must exist.
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    Private Sub LlenarDatosOpinion()
        Dim OpinionAuditorPruebasServicio As New audDaoOpinionAuditorPruebas()
        Dim dsOpinion As DataSet = OpinionAuditorPruebasServicio.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "AC", 0, 0)
        If (dsOpinion.Tables(0).Rows.Count > 0) Then

            ' Only the first matching row is shown; Trim removes the surrounding spaces stored
            ' with the text.
            txtopinionAuditor.Text = Trim(dsOpinion.Tables(0).Rows(0).Item("opinion").ToString())

        Else
            txtopinionAuditor.Text = ""
        End If

    End Sub

    Protected Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        Dim OpinionAuditorPruebasServicio As New audDaoOpinionAuditorPruebas()
        ' Saves under the same key that LlenarDatosOpinion reads, then runs ValidarEstados so the
        ' first saved opinion can advance the stage state at once.
        OpinionAuditorPruebasServicio.GuardarOpinionAuditorPruebas(Left(Request("id"), 6), Request("idEstudio"), "AC", 0, 0, txtopinionAuditor.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ValidarEstados()

    End Sub


    ''' <summary>
    ''' Runs on every request, outside the IsPostBack guard, and passes the study, company and stage
    ''' ids to the report objects held by the two viewers. The reasons chart receives no company id.
    ''' </summary>
    Public Sub cargarGrafica()
        Dim ReporteGraficaCumplimiento As ReporteGraficaSitiosCumplimientoPorAreaConsolidada

        ReporteGraficaCumplimiento = rvAmenazasCumplimiento.Report
        ReporteGraficaCumplimiento.IdEstudio = Request("IdEstudio")
        ReporteGraficaCumplimiento.IdEmpresa = Request("idEmpresa")
        ReporteGraficaCumplimiento.IdEtapa = Left(Request("id"), 6)
        rvAmenazasCumplimiento.Visible = True


        Dim ReporteGraficaMotivosIncumplimiento As ReporteGraficaMotivosInCumplimientoPorAreaConsolidada

        ReporteGraficaMotivosIncumplimiento = rvMotivos.Report
        ReporteGraficaMotivosIncumplimiento.IdEstudio = Request("IdEstudio")
        ReporteGraficaMotivosIncumplimiento.IdEtapa = Left(Request("Id"), 6)
        rvMotivos.Visible = True


    End Sub


    Private Sub CargarAreasConResultados()
        Dim ResultadosResumenServicio As New audDaoResultadosEvaluacionCumplimientoConsolidaArea()
        ' Returns one row per area. The Hallazgo column of each row is then rewritten in memory
        ' before the table is bound.
        Dim dsAreasResultados As DataSet = ResultadosResumenServicio.ResultadosResumenporAreaConsolidado(Request("idEstudio"), Left(Request("id"), 6), Request("idEmpresa"), "")
        Dim dsHallazgo As DataSet
        Dim HallazgoServicio As New audDaoHallazgos()

        For Each rowArea As DataRow In dsAreasResultados.Tables(0).Rows
            ' Findings are looked up one area at a time by idEstudioArea, so the page makes one
            ' call per area row.
            dsHallazgo = HallazgoServicio.ConsultarDatosHallazgos(Left(Request("id"), 6), Request("idEstudio"), "", "", "", rowArea("idEstudioArea"), "", "")
            If (dsHallazgo.Tables(0).Rows.Count > 0) Then
                Dim j As Integer = 1
                For Each row As DataRow In dsHallazgo.Tables(0).Rows

                    ' Each finding id is appended to whatever the column already holds, followed
                    ' by a line break and "- ", which gives a dash-prefixed list.
                    rowArea("Hallazgo") = rowArea("Hallazgo") & row("idHallazgo") & vbNewLine & "- "
                    j = j + 1

                Next
                ' Strips the trailing "- ". Trace with one finding: "H1" & vbNewLine & "- " has 6
                ' characters, Trim drops the final space leaving 5, and Left(…, 4) keeps "H1" plus
                ' the line break. With two findings it keeps "H1", a line break, "- H2" and a line
                ' break. VB Trim removes only spaces, which is why the -1 lands on the dash.
                rowArea("Hallazgo") = Left(rowArea("Hallazgo"), Len(Trim(rowArea("Hallazgo"))) - 1)
            Else
                rowArea("Hallazgo") = ""

            End If

        Next


        gvListaAreas.DataSource = dsAreasResultados
        gvListaAreas.DataBind()
        gvListaAreas.Visible = True

    End Sub

    ''' <summary>
    ''' Data rows colour cells 7 and 10 from hidden colour labels and add to the page totals. The
    ''' footer turns those totals into averages and looks up their colour and text.
    ''' </summary>
    Protected Sub gvListaAreas_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAreas.RowDataBound
		Dim PesColor, RRColor As Label
		Dim PromedioCumplimiento As Integer
		Dim LabelPC As Integer
		Dim PromedioProteccionExistente As Integer
        Dim PromedioRiesgoResidual As Integer
        Dim MaximaPuntuacion As Integer
		Dim Dao As DaoEstudioAmenaza
		Dim ColorTexto As DataSet


		If (e.Row.RowType = DataControlRowType.DataRow) Then

			PesColor = e.Row.FindControl("lblColorPE")
			RRColor = e.Row.FindControl("lblColorRR")

			' The colour names come from the data; any other text leaves the cell with its default
			' colours.
			Select Case PesColor.Text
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

			Select Case RRColor.Text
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

			' DataBinder.Eval reads each column by name from the bound row; Convert.ToDecimal
			' needs a numeric value in every row.
			TotalPEEtapa5 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))          'PROTECCION EXISTENTE ETAPA 5

			TotalPEEtapa6 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idProteccionExistente"))          'PROTECCION EXISTENTE ETAPA 6

            TotalRREtapa6 += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "idRiesgoResidual"))        'RIESGO RESIDUAL ETAPA 6

            TotalCumplimiento += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))    'Porcentaje Cumplimiento

            TotalPuntaje += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "puntajeMaximoPosible"))    'Maxima Puntuacion


            TotalFilas = TotalFilas + 1

        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

			' Convert.ToInt32 rounds to the nearest integer and rounds halves to even, so 2.5
			' becomes 2. Example: compliance values 70, 85 and 90 give 245 / 3 = 81.67, which
			' becomes 82 and falls in the band that gives 1.
			PromedioProteccionExistente = Convert.ToInt32(TotalPEEtapa5 / TotalFilas)
			PromedioCumplimiento = Convert.ToInt32(TotalCumplimiento / TotalFilas)
            MaximaPuntuacion = Convert.ToInt32(TotalPuntaje / TotalFilas)
			' Both level functions use the same bands, so cells 6 and 9 of the footer always show
			' the same number.
			LabelPC = CalcularPromedioProteccionExistentePruebas(PromedioCumplimiento)
			PromedioRiesgoResidual = CalcularPromedioRiesgoResidualPruebas(PromedioCumplimiento)


			Dao = New DaoEstudioAmenaza()
            ' The existing-protection text in cell 3 comes from the averaged valorProteccion and
            ' the company, and row 0 of the result must exist.
            ColorTexto = Dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccionExistente, Request("idEmpresa"))

            e.Row.Cells(2).Text = PromedioProteccionExistente
            e.Row.Cells(3).Text = ColorTexto.Tables(0).Rows(0).Item("proteccionExistente")  'PROTECCION EXISTENTE ETAPA 5
            e.Row.Cells(4).Text = MaximaPuntuacion
            e.Row.Cells(5).Text = PromedioCumplimiento
            e.Row.Cells(6).Text = LabelPC
            ' One lookup by the compliance level provides both the colours and the texts for cells
            ' 7 and 10.
            Dim dsColor As DataSet = Dao.ConsultarColorYTextoCumplimientoControles(LabelPC)

            Select Case dsColor.Tables(0).Rows(0).Item("colorPE")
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
            e.Row.Cells(7).Text = dsColor.Tables(0).Rows(0).Item("textoPE")

            e.Row.Cells(9).Text = PromedioRiesgoResidual  'RIESGO RESIDUAL ETAPA 6

            Select Case dsColor.Tables(0).Rows(0).Item("colorRR")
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
            e.Row.Cells(10).Text = dsColor.Tables(0).Rows(0).Item("textoRR")

            ' Sets the default text colour of the whole footer row; cells 7 and 10 keep the
            ' colours set just above.
            e.Row.ForeColor = Drawing.Color.DarkOrange
		End If

	End Sub


    ''' <summary>
    ''' Maps an average compliance percentage to a level from 1 to 5 in steps of 20: 81–100 gives 1,
    ''' 61–80 gives 2, 41–60 gives 3, 21–40 gives 4 and 0–20 gives 5. Example: 80 gives 2 and 20
    ''' gives 5. Values below 0 or above 100 match no band, and the function returns the Integer
    ''' default of 0.
    ''' </summary>
    Public Function CalcularPromedioRiesgoResidualPruebas(PromedioCumplimiento As Integer) As Integer
        If ((PromedioCumplimiento > 80) And (PromedioCumplimiento <= 100)) Then
            Return 1
        ElseIf ((PromedioCumplimiento > 60) And (PromedioCumplimiento <= 80)) Then
            Return 2
        ElseIf ((PromedioCumplimiento > 40) And (PromedioCumplimiento <= 60)) Then
            Return 3
        ElseIf ((PromedioCumplimiento > 20) And (PromedioCumplimiento <= 40)) Then
            Return 4
        ElseIf ((PromedioCumplimiento >= 0) And (PromedioCumplimiento <= 20)) Then
            Return 5
        End If



    End Function


    ''' <summary>
    ''' Same bands as CalcularPromedioRiesgoResidualPruebas: for example 61 gives 2 and 100 gives 1.
    ''' Values outside 0–100 return 0.
    ''' </summary>
    Public Function CalcularPromedioProteccionExistentePruebas(PromedioCumplimiento As Integer) As Integer
        If ((PromedioCumplimiento > 80) And (PromedioCumplimiento <= 100)) Then
            Return 1
        ElseIf ((PromedioCumplimiento > 60) And (PromedioCumplimiento <= 80)) Then
            Return 2
        ElseIf ((PromedioCumplimiento > 40) And (PromedioCumplimiento <= 60)) Then
            Return 3
        ElseIf ((PromedioCumplimiento > 20) And (PromedioCumplimiento <= 40)) Then
            Return 4
        ElseIf ((PromedioCumplimiento >= 0) And (PromedioCumplimiento <= 20)) Then
            Return 5
        End If
    End Function
    ''' <summary>
    ''' Builds the reasons-by-area matrix only when the stage has reasons; otherwise it disables the
    ''' second tab. Columns: 0 is the reason id, 1 is the description, 2 to N+1 are one per area,
    ''' N+2 is the per-reason total and N+3 is the per-reason percentage. Rows: one per reason, then
    ''' a totals row and a percentage row.
    ''' </summary>
    Private Sub CrearMatriz()
        Dim ResultadosResumenServicio As New audDaoResultadosEvaluacionCumplimientoConsolidaArea()
        Dim ResultadosCumplimientoServicio As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza()
        Dim CumplimientoPruebaServicio As New audDaoResultadosEvaluacionCumplimientoporAreaSitio()
        Dim dsMotivos As DataSet = CumplimientoPruebaServicio.ConsultarMotivosporArea(Request("idEstudio"), Left(Request("id"), 6), "")


        If (dsMotivos.Tables(0).Rows.Count > 0) Then

            Dim dsAreas As DataSet = ResultadosResumenServicio.ConsultarAreasConMotivos(Request("idEstudio"), Left(Request("id"), 6))
            Dim dtMatriz As DataTable = New DataTable

            'Crea las primeras columnas
            Dim PosicionColumna As String = " "
            ' The first two columns are named with one and two spaces so their names differ and
            ' their headers look blank until the real text is set after binding.
            Dim MotivoDescripcion As String = "  "

            'Crea los tipos de dato para cada tipo de Columna.
            Dim typeofPosicionColumna As Type = System.Type.GetType("System.Int32")
            Dim typeofMotivoDescripcion As Type = System.Type.GetType("System.String")


            dtMatriz.Columns.Add(PosicionColumna, typeofPosicionColumna)
            dtMatriz.Columns.Add(MotivoDescripcion, typeofMotivoDescripcion)


            Dim i As Integer = 0
            For Each row As DataRow In dsAreas.Tables(0).Rows

                ' Each area column is named by idArea, so the area ids must be distinct or Add
                ' fails on a duplicate name.
                dtMatriz.Columns.Add(row("idArea"), typeofMotivoDescripcion)

            Next

            ' With N areas, Add() with no name creates the totals column at index N+2 and the
            ' percentage column at index N+3. For example, with 3 areas the columns are 0 to 6,
            ' with the total at 5 and the percentage at 6.
            Dim FilaTotales As Integer = dsAreas.Tables(0).Rows.Count + 2
            dtMatriz.Columns.Add()

            Dim FilaPorcentaje As Integer = dsAreas.Tables(0).Rows.Count + 3
            dtMatriz.Columns.Add()

            For Each row As DataRow In dsMotivos.Tables(0).Rows

                Dim rowMatriz As DataRow
                rowMatriz = dtMatriz.NewRow()
                rowMatriz(PosicionColumna) = row("idMotivoIoNC")
                rowMatriz(MotivoDescripcion) = row("Motivo")
                dtMatriz.Rows.Add(rowMatriz)
            Next
            Dim FilaTotalVisita As Integer = dsMotivos.Tables(0).Rows.Count + 2

            Dim rowTotales As DataRow = dtMatriz.NewRow()
            ' The totals and percentage rows get only a label, so their id cell renders as
            ' "&nbsp;", which the loops below use to tell them apart from reason rows.
            rowTotales(MotivoDescripcion) = String.Format(GetGlobalResourceObject("Idioma", "Totales"))

            dtMatriz.Rows.Add(rowTotales)

            Dim FilaTotalesSitio2 As Integer = dsMotivos.Tables(0).Rows.Count + 3
            Dim rowPorcentaje As DataRow = dtMatriz.NewRow()

            rowPorcentaje(MotivoDescripcion) = String.Format(GetGlobalResourceObject("Idioma", "porcentajeSitios"))
            dtMatriz.Rows.Add(rowPorcentaje)


            gvMatriz.DataSource = dtMatriz
            gvMatriz.DataBind()

            ' Header texts are set after DataBind because HeaderRow exists only once the grid is
            ' bound.
            gvMatriz.HeaderRow.Cells(0).Visible = True
            gvMatriz.HeaderRow.Cells(0).Text = String.Format(GetGlobalResourceObject("Idioma", "lblid"))

            gvMatriz.HeaderRow.Cells(1).Visible = True
            gvMatriz.HeaderRow.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "lblMotivosIncumplimiento"))

            gvMatriz.HeaderRow.Cells(FilaTotales).Text = String.Format(GetGlobalResourceObject("Idioma", "TotalVecesAuditoria"))
            gvMatriz.HeaderRow.Cells(FilaTotales).Visible = True

            gvMatriz.HeaderRow.Cells(FilaPorcentaje).Text = String.Format(GetGlobalResourceObject("Idioma", "porcentajeMotivos"))
            gvMatriz.HeaderRow.Cells(FilaPorcentaje).Visible = True

            gvMatriz.Width = "650"

            For Each fila As GridViewRow In gvMatriz.Rows

                If (fila.RowType = DataControlRowType.DataRow) Then
                    fila.Cells(0).Visible = True

                    fila.Cells(0).Font.Bold = True
                    fila.Cells(1).Font.Bold = True
                    Dim cantidadMotivos As Decimal = 0

                    ' Columns 2 to Count-3 are the area columns, and area row i-2 in dsAreas
                    ' matches column i because the columns were added in that row order. Rows
                    ' whose id cell is "&nbsp;" (totals and percentage) are skipped.
                    For i = 2 To fila.Cells.Count - 3
                        If (fila.Cells(0).Text <> "&nbsp;") Then
                            Dim columnas = fila.Cells(i)


                            ' A read-only text box showing the count is added to each area cell,
                            ' along with a hidden label holding idArea.
                            Dim txtBox As TextBox = New System.Web.UI.WebControls.TextBox()
                            txtBox.Width = 45
                            txtBox.Height = 17
                            txtBox.TextMode = System.Web.UI.WebControls.TextBoxMode.SingleLine
                            columnas.Controls.Add(txtBox)

                            Dim idAreaLabel As Label = New Label()
                            idAreaLabel.Text = dsAreas.Tables(0).Rows(i - 2)("idArea")

                            Dim PosicionLabel As Label = New Label()
                            PosicionLabel.Text = dsAreas.Tables(0).Rows(i - 2)("idEstudioArea")

                            Dim AreaLabel As Label = New Label()
                            AreaLabel.Text = dsAreas.Tables(0).Rows(i - 2)("nombreArea")

                            idAreaLabel.Visible = False
                            columnas.Controls.Add(idAreaLabel)
                            ' The header of each area column shows the area name as a tooltip.
                            gvMatriz.HeaderRow.Cells(i).ToolTip = AreaLabel.Text

                            Dim dsResultadosporAreaSitio As DataSet
                            ' Counts the times this reason was recorded for this study area, found
                            ' by idEstudioArea and by the reason id read from cell 0.
                            dsResultadosporAreaSitio = ResultadosResumenServicio.CantidadMotivosporAreaConsolidada(Request("idEstudio"), Left(Request("id"), 6), PosicionLabel.Text, fila.Cells(0).Text)
                            Dim valor As String = ""

                            ' If several rows come back, valor keeps the last one rounded to 2
                            ' places, while cantidadMotivos adds every row.
                            For Each resultadorow As DataRow In dsResultadosporAreaSitio.Tables(0).Rows
                                valor = Math.Round(resultadorow("numeroveces"), 2)
                                cantidadMotivos = cantidadMotivos + Convert.ToInt32(valor)
                            Next

                            ' With no result rows valor stays empty and is shown as 0, so every
                            ' area cell ends up holding a number.
                            If (valor = "") Then
                                valor = 0
                            End If

                            txtBox.Text = valor
                            txtBox.ReadOnly = True
                            txtBox.Font.Size = 10


                            Dim txtSumaMotivos As TextBox = New System.Web.UI.WebControls.TextBox()

                            txtSumaMotivos.Text = Math.Round(cantidadMotivos, 2)
                            ' The count is also written to the cell Text, because the summing
                            ' methods below read Text and not the text box.
                            columnas.Text = valor
                        End If
                    Next
                    i = 2
                End If
            Next

            ' The order is required: per-reason totals first, then area totals, then the grand
            ' total (which reads the per-reason totals column), and then the two percentage passes
            ' that divide by that grand total.
            SumaPorMotivo()
            SumaPorSitio()
            SumaTotalporFilaoColumna()
            PorcentajeporSitio()
            PorcentajeporMotivo()
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(1).Selectable = True

        Else
            MenuPestanas.Items(1).Enabled = False
            MenuPestanas.Items(1).Selectable = False
        End If

    End Sub

    ''' <summary>
    ''' Writes the sum of the area cells of each row into the totals column.
    ''' </summary>
    Private Sub SumaPorMotivo()
        Dim cantidadMotivos As Decimal
        Dim valor As Decimal
        For Each fila As GridViewRow In gvMatriz.Rows


            cantidadMotivos = 0
            Dim j As Integer = 2
            ' When a VB For loop ends, j is one past its upper bound, which is Count-2, the totals
            ' column. With 7 cells it sums cells 2 to 4 and writes the result to cell 5.
            For j = 2 To fila.Cells.Count - 3
                If (fila.Cells(j).Text <> "&nbsp;") Then
                    valor = CDec(fila.Cells(j).Text)
                    If (valor <> 0) Then
                        cantidadMotivos = cantidadMotivos + valor
                    End If

                End If
            Next

            ' Every row receives a value here, including the totals and percentage rows, whose
            ' area cells are still "&nbsp;" and so add up to 0.
            fila.Cells(j).Text = cantidadMotivos
            fila.Cells(j).ForeColor = Drawing.Color.DarkOrange
            fila.Cells(j).Font.Bold = True
        Next
        ' Clears the 0 just written in the totals column of the totals row and the percentage row.
        ' SumaTotalporFilaoColumna fills both later.
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""

        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = ""
    End Sub

    ''' <summary>
    ''' Sums each area column over the reason rows and writes the result into the totals row in red.
    ''' </summary>
    Private Sub SumaPorSitio()
        Dim totalSitios As Integer
        Dim k As Integer
        Dim valor As Decimal
        Dim totalMotivosSitio As Decimal = 0
        Dim TotalCantidadSitio As Decimal
        Dim vSum() As Decimal
        ' Count-3 is the index of the last area column, so i covers only the area columns.
        totalSitios = gvMatriz.Rows(0).Cells.Count - 3
        ReDim vSum(totalSitios)
        For i As Integer = 2 To totalSitios
            TotalCantidadSitio = 0
            For k = 0 To gvMatriz.Rows.Count - 3
                If (gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If (gvMatriz.Rows(k).Cells(i).Text <> "&nbsp;") Then
                        valor = gvMatriz.Rows(k).Cells(i).Text
                        TotalCantidadSitio = TotalCantidadSitio + valor
                    End If
                End If
            Next
            ' After the inner loop, k is Rows.Count-2, the totals row, because its last index is
            ' Rows.Count-3.
            gvMatriz.Rows(k).Cells(i).Text = TotalCantidadSitio
            gvMatriz.Rows(k).Cells(i).ForeColor = Drawing.Color.Red

        Next

    End Sub

    ''' <summary>
    ''' Fills the grand total and the two fixed 100 cells, and styles the totals row.
    ''' </summary>
    Private Sub SumaTotalporFilaoColumna()
        Dim j As Integer
        Dim k As Integer
        Dim valor As Decimal
        Dim TotalMotivo As Decimal = 0
        Dim cantidadMotivos As Decimal
        ' j is the per-reason totals column. Each pass of i overwrites the same cell, so the value
        ' left is the last pass, i = j: the sum of the per-reason totals. For example, totals of 4
        ' and 6 leave 10.
        j = gvMatriz.Rows(0).Cells.Count - 2

        'Columna Columna de los totales. 
        For i As Integer = 2 To j
            cantidadMotivos = 0

            'Fila de los totales. 
            For k = 0 To gvMatriz.Rows.Count - 3
                If (gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If (gvMatriz.Rows(k).Cells(i).Text <> "&nbsp;") Then
                        valor = gvMatriz.Rows(k).Cells(i).Text
                        cantidadMotivos = cantidadMotivos + valor
                    End If
                End If
            Next
            ' k is again Rows.Count-2, so the result goes to the totals row, in the totals column.
            gvMatriz.Rows(k).Cells(j).Text = cantidadMotivos
            gvMatriz.Rows(k).Cells(j).ForeColor = Drawing.Color.DarkOrange
            gvMatriz.Rows(k).Cells(j).Font.Bold = True
            TotalMotivo = TotalMotivo + cantidadMotivos

            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).ForeColor = Drawing.Color.DarkOrange
            gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(i).Font.Bold = True

        Next

        ' The percentage column of the totals row and the totals column of the percentage row both
        ' show 100, since all reasons and all areas together make the whole.
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Text = "100"
        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text = "100"

        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).ForeColor = Drawing.Color.DarkViolet
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).ForeColor = Drawing.Color.DarkViolet

        gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Font.Bold = True
        gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 1).Font.Bold = True


    End Sub

    ''' <summary>
    ''' Rewrites the area sums into the totals row, then puts each area's share of the grand total
    ''' into the percentage row.
    ''' </summary>
    Private Sub PorcentajeporSitio()
        Dim totalSitios As Integer
        Dim k As Integer
        Dim valor As Decimal
        Dim suma() As Decimal
        Dim sumaPorcentaje As Decimal

        Dim SumaTotal As Decimal = 0

        totalSitios = gvMatriz.Rows(0).Cells.Count - 3
        ReDim suma(totalSitios)

        For i As Integer = 2 To totalSitios

            sumaPorcentaje = 0
            For k = 0 To gvMatriz.Rows.Count - 3
                If (gvMatriz.Rows(0).RowType = DataControlRowType.DataRow) Then
                    If (gvMatriz.Rows(k).Cells(i).Text <> "&nbsp;") Then
                        valor = gvMatriz.Rows(k).Cells(i).Text
                        sumaPorcentaje = sumaPorcentaje + valor

                    End If
                End If
            Next
            gvMatriz.Rows(k).Cells(i).Text = sumaPorcentaje

            gvMatriz.Rows(k).Cells(i).ForeColor = Drawing.Color.Red

            ' Share = area sum × 100 / grand total from the totals row's totals column, rounded to
            ' 2 places. Example: 4 out of 10 gives 40.
            gvMatriz.Rows(k + 1).Cells(i).Text = Math.Round(CDbl(sumaPorcentaje * 100) / CDbl(gvMatriz.Rows(k).Cells(gvMatriz.Rows(0).Cells().Count - 2).Text), 2)

            gvMatriz.Rows(k + 1).Cells(i).ForeColor = Drawing.Color.Red


        Next


    End Sub


    ''' <summary>
    ''' For each reason row, puts its share of all counted reasons into the last column.
    ''' </summary>
    Private Sub PorcentajeporMotivo()
        Dim k As Integer
        Dim valor As Decimal
        Dim SumaCelda As Decimal

        Dim SumaTotal As Decimal = 0

        For k = 0 To gvMatriz.Rows.Count - 3
            SumaCelda = 0
            For i As Integer = 2 To gvMatriz.Rows(0).Cells.Count - 3
                If (gvMatriz.Rows(k).Cells(i).Text <> "&nbsp;") Then
                    valor = gvMatriz.Rows(k).Cells(i).Text
                    If (valor <> 0) Then
                        SumaCelda = SumaCelda + valor
                    End If
                End If
            Next
            Dim totalGeneral As Decimal = CDec(gvMatriz.Rows(gvMatriz.Rows.Count - 2).Cells(gvMatriz.Rows(0).Cells.Count - 2).Text)
            ' A grand total of 0 gives 0 and avoids dividing by zero. Example: a row summing to 6
            ' out of a grand total of 10 gives 60.
            gvMatriz.Rows(k).Cells(gvMatriz.Rows(k).Cells.Count - 1).Text = If(totalGeneral = 0, 0D, Math.Round((SumaCelda * 100) / totalGeneral, 2))
            gvMatriz.Rows(k).Cells(gvMatriz.Rows(k).Cells.Count - 1).ForeColor = Drawing.Color.Red

            SumaTotal = SumaTotal + SumaCelda
        Next

    End Sub


    Protected Sub btnReporteResultadosAmenazasySitio_Click(sender As Object, e As EventArgs) Handles btnReporteResultadosAmenazasySitio.Click
        ' Opens the printable report, passing on the company, study, user and page id from the
        ' current request.
        Response.Redirect("~/Reportes/audEtapa6/ResumenCumplimientoControlesConsolidadoporArea.aspx?IdEmpresa=" + Request("idEmpresa") + "&IdEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
    End Sub
End Class
