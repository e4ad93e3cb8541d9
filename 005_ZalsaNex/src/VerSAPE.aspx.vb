Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.ReportViewer.WebForms
Imports Com.Alvozo.Reportes
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core

''' <summary>
''' Shows the grouped threats of each critical risk category in a study, with inherent risk,
''' existing protection and residual risk, plus a chart report and the auditor's opinion, and saves
''' that opinion. On first load Page_Load reads the company and study from the query string and
''' keeps them in labels so that postbacks can restore them. It then fills the category list, and
''' LlenarDatosCategorias loads the grid, chart and opinion for the selected category through
''' MostrarAmenazas, MostrarSemaforo and LlenarDatosOpinion. Changing the category or saving runs
''' that chain again. CategoriasSinOpinion is counted while the categories are filled, and
''' ValidarEstados uses it to pick which menu states are marked, so ValidarEstados has to run after
''' LlenarDatosCategorias.
''' </summary>
Public Class VerSAPE
    Inherits BasePage

#Region "[Campos Formulario]"

    ''' <summary>
    ''' The page object is new on each request, so these start at zero every time; Page_Load sets
    ''' them again from lblIdEmpresa and lblIdEstudio, whose text persists across postbacks.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Count of categories with no saved opinion, made by LlenarDatosCategorias in the current
    ''' request only; if no categories were loaded it stays zero, which ValidarEstados reads the
    ''' same as every category having an opinion.
    ''' </summary>
    Private CategoriasSinOpinion As Integer = 0
    ''' <summary>
    ''' Running sums and row count filled per data row while gvListaAmenaza binds; they keep growing
    ''' across every binding in the same request.
    ''' </summary>
    Private TotalFilas As Integer = 0
    Private TotalRiesgoInherente As Decimal = 0
    Private TotalProteccionExistente As Decimal = 0
    Private TotalRiesgoResidual As Decimal = 0
    Private PromedioRiesgoInherente As Decimal = 0
    Private PromedioProteccionExistente As Decimal = 0
    Private PromedioRiesgoResidual As Decimal = 0
#End Region


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False

        ' Menu, page path, category list, state checks and permissions are set up only on the
        ' first request; postbacks keep the controls through view state.
        If Not Page.IsPostBack Then
            Dim master As EncabezadoAudap = DirectCast(Page.Master, EncabezadoAudap)

            ' The query string is rebuilt so that menu and path links carry company, user and
            ' study forward.
            Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            master.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))

            master.RutaPagina("040405020201", ruta)

            ' A missing query value leaves the field at zero, and that zero is what the label then
            ' stores.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                ' Both calls need the study id; LlenarDatosCategorias also counts
                ' CategoriasSinOpinion and already calls ValidarEstados once.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosCategorias(idEstudio)

            End If

            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio


            ' Runs again with the same count. Without a study in the query the count stays zero,
            ' so only the first branch of ValidarEstados can apply.
            ValidarEstados()

            ' A user with no profile for the company is sent to the no-permission page; otherwise
            ' the save button may be disabled.
            validarPermisos()
            Dim actualizaSAPE As New audDaoOpinionAuditorControlInterno
            actualizaSAPE.ActualizarEstudioCategoriaEnlaTablaOpinion(Request("idEstudio"))

        End If

        ' On every request, including postbacks, the ids come back from the label text written on
        ' first load.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If


    End Sub


    Sub validarPermisos()
        Dim oDao As New audDaoCierreEtapas
        Dim ds As DataSet
        Dim dsEstadoEtapas As DataSet
        dsEstadoEtapas = oDao.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim oDaoUsuarioEmpresa As New ConfiguracionEmpresa.DaoUsuario

        ' Profile rows come from the session user and the company in the query; the last argument
        ' is passed as zero.
        ds = oDaoUsuarioEmpresa.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Response.Redirect ends the response here, so the row checks below are not reached when
        ' there is no profile.
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Or does not short-circuit, so every part is evaluated and the stage query must return a
        ' row even when the profile alone already matches; any match disables saving.
        If (ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0).Item("idPerfil") = 17 Or dsEstadoEtapas.Tables(0).Rows(0).Item("EstadoE5") = "T") Then
            btnguardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks two menu states as "T" through the site map DAO and reloads the master menu so that it
    ''' shows them, because Page_Load drew the menu before the states changed.
    ''' </summary>
    Sub ValidarEstados()
        Dim oDao As New audDaoEstadosEtapas
        Dim ds As DataSet
        ds = oDao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

        ' Example: with three categories that all have opinions the count is 0, and this branch
        ' runs only if the highest finished step is below the page id in the query.
        If CategoriasSinOpinion = 0 And ds.Tables(0).Rows(0).Item("maximo") < Request("id") Then

            'Actualizar estados:
            Dim oDaoSiteMap As Seguridad.Dao.SiteMapDao = Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            oDaoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040405020201", "040405020202")

            Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            master.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))
        ElseIf CategoriasSinOpinion > 0 Then

            'Actualizar estados:
            Dim oDaoSiteMap As Seguridad.Dao.SiteMapDao = Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            ' With any category lacking an opinion (for example 1 of 3), the other pair of codes
            ' is marked, and no step check is made.
            oDaoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040501", "040405020201")

            Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim ruta As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            master.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))


        End If
    End Sub

    ''' <summary>
    ''' Loads the critical categories that have selected threats, tags each with whether an opinion
    ''' exists, binds them to drpCategorias and then shows the first one.
    ''' </summary>
    Private Sub LlenarDatosCategorias(idEstudio As Integer)

        Dim i As Integer
        Dim sgr As ISistemaGestionRiesgosEtapaCuatro
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)

        Dim SAPEs As New audDaoOpinionAuditorControlInterno
        Dim TotalCategorias As DsEstudioCategoria


        TotalCategorias = sgr.ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(idEstudio)

        i = 0

        Dim opinion As DataSet

        For Each oCategoria As DsEstudioCategoria.TblEstudioCategoriaRow In TotalCategorias.TblEstudioCategoria.Rows

            ' An opinion exists when this query returns any row for the category, using the first
            ' six characters of the page id and type "P".
            opinion = SAPEs.ConsultaropinionControlInterno(Left(Request("id"), 6), Request("idEstudio"), "P", 0, oCategoria.idEstudioCategoria, 0, "")

            If opinion.Tables(0).Rows.Count > 0 Then
                i = i + 1
                ' The seleccionado column carries "has opinion" to the second loop, which only
                ' relabels the rows.
                oCategoria.seleccionado = True
            Else

                oCategoria.seleccionado = False
                CategoriasSinOpinion = CategoriasSinOpinion + 1
            End If

            i = 0

        Next

        Dim cuenta As Integer = 0

        For Each oCategoria As DsEstudioCategoria.TblEstudioCategoriaRow In TotalCategorias.TblEstudioCategoria.Rows

            If oCategoria.seleccionado = True Then
                cuenta = cuenta + 1

                ' Example: a category shown as "X" becomes "X - " followed by the localized
                ' finished text; a category with no opinion gets the in-study text instead.
                oCategoria.identificadorDescripcion = oCategoria.identificadorDescripcion + " - " + String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))

            Else

                oCategoria.identificadorDescripcion = oCategoria.identificadorDescripcion + " - " + String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))

            End If

        Next

        drpCategorias.DataSource = TotalCategorias
        drpCategorias.DataTextField = TotalCategorias.TblEstudioCategoria.identificadorDescripcionColumn.ColumnName
        drpCategorias.DataValueField = TotalCategorias.TblEstudioCategoria.idEstudioCategoriaColumn.ColumnName
        ' After binding, the list selects its first item, and every display method below reads
        ' that item through SelectedValue.
        drpCategorias.DataBind()


        ' The grid, chart and opinion follow the first category; ValidarEstados then uses the
        ' count just made.
        MostrarAmenazas()
        MostrarSemaforo()



        LlenarDatosOpinion()
        ValidarEstados()

    End Sub

    ''' <summary>
    ''' Shows the trimmed saved opinion of the selected category, or an empty box when none exists,
    ''' so text from another category never stays on screen.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim SAPEs As New audDaoOpinionAuditorControlInterno
        Dim opinion As DataSet

        opinion = SAPEs.ConsultaropinionControlInterno(Left(Request("id"), 6), Request("idEstudio"), "P", 0, drpCategorias.SelectedValue, 0, "")

        If opinion.Tables(0).Rows.Count > 0 Then
            Me.txtopinionAuditor.Text = Trim(opinion.Tables(0).Rows(0).Item("opinion").ToString())

        Else

            Me.txtopinionAuditor.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Binding raises gvListaAmenaza_RowDataBound for each row and for the footer, where colors and
    ''' averages are set.
    ''' </summary>
    Private Sub MostrarAmenazas()

        Dim oDao As New DaoEstudioAmenaza

        idEstudioCategoria = drpCategorias.SelectedValue

        Dim SAPE As DsEstudioAmenaza
        SAPE = oDao.ConsultarSAPEdeAmenazasAgrupadoPorIdCategoriaRiesgoyCombinadoConRIyPE(idEstudioCategoria)

        gvListaAmenaza.DataSource = SAPE
        gvListaAmenaza.DataBind()
        gvListaAmenaza.Visible = True


    End Sub
    ''' <summary>
    ''' Reads the inherent risk value of the consolidated row for the study and the selected
    ''' category. CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4. The query must return at
    ''' least one row.
    ''' </summary>
    Public Function calculodepromedioriesgoinherente(TotalRiesgoInherente As Decimal, Totalfilas As Integer) As Integer


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"), drpCategorias.SelectedValue)

        Return CInt(ds.Tables(0).Rows(0).Item("valorRiesgoInherente"))
    End Function
    ''' <summary>
    ''' Same consolidated query as above, returning its protection value rounded by CInt.
    ''' </summary>
    Public Function calculodepromedioproteccionexistente(TotalPE As Decimal, Totalfilas As Integer) As Integer


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"), drpCategorias.SelectedValue)

        Return CInt(ds.Tables(0).Rows(0).Item("valorProteccion"))
    End Function
    ''' <summary>
    ''' Same consolidated query, returning its residual risk value rounded by CInt.
    ''' </summary>
    Public Function calculodepromedioriesgoresidual(TotalriesgoResidual As Decimal, Totalfilas As Integer) As Integer


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"), drpCategorias.SelectedValue)

        Return CInt(ds.Tables(0).Rows(0).Item("valorriesgoresidual"))
    End Function

    ''' <summary>
    ''' Looks up, for the company, the color name of an inherent risk value; the footer passes the
    ''' rounded value from cell 2.
    ''' </summary>
    Public Function ColorpromedioRiesgoinherente(PromedioRiesgoinherente As Integer) As String


        Dim oDaoConsolidado As New DaoEstudioAmenaza
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))

        Return ds.Tables(0).Rows(0).Item("colorNivel").ToString()
    End Function
    ''' <summary>
    ''' The residual color depends on the pair of inherent risk and protection, not on a single
    ''' value.
    ''' </summary>
    Public Function ColorpromedioRiesgoresidual(PromedioRiesgoInherente As Integer, PromedioProteccion As Integer) As String


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return ds.Tables(0).Rows(0).Item("colorNivelRR").ToString()
    End Function
    ''' <summary>
    ''' Same lookup as the inherent color, returning the description text instead.
    ''' </summary>
    Public Function TextopromedioRiesgoinherente(PromedioRiesgoinherente As Integer) As String


        Dim oDaoConsolidado As New DaoEstudioAmenaza
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))

        Return ds.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString()
    End Function
    Public Function TextopromedioRiesgoresidual(PromedioRiesgoInherente As Integer, PromedioProteccion As Integer) As String


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return ds.Tables(0).Rows(0).Item("riesgoResidual").ToString()
    End Function
    ''' <summary>
    ''' Protection text is looked up by the protection value and the company.
    ''' </summary>
    Public Function TextopromedioproteccionExistente(PromedioProteccion As Integer) As String


        Dim oDaoConsolidado As New DaoEstudioAmenaza
        Dim ds As DataSet

        ds = oDaoConsolidado.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, Request("idEmpresa"))

        Return ds.Tables(0).Rows(0).Item("proteccionExistente").ToString()
    End Function
    ''' <summary>
    ''' Residual value for the pair, returned as text and written directly into the footer cell.
    ''' </summary>
    Public Function ValorRiesgoresidual(PromedioRiesgoInherente As Integer, PromedioProteccion As Integer) As String


        Dim oDaoConsolidado As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet

        ds = oDaoConsolidado.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return ds.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString()
    End Function


    Protected Sub gvListaAmenaza_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        Dim label As System.Web.UI.WebControls.Label
        Dim labelRR As System.Web.UI.WebControls.Label

        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Data rows carry hidden labels holding color names.
            label = CType(e.Row.FindControl("lblColorRI"), System.Web.UI.WebControls.Label)

            labelRR = CType(e.Row.FindControl("lblColorRR"), System.Web.UI.WebControls.Label)

            ' The name sets cell 3 for inherent risk and cell 8 for residual risk. Text is black,
            ' except on green where it is white; any other name leaves the cell unstyled.
            Select Case label.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            Select Case labelRR.Text
                Case "rojo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.White
            End Select

        End If

        ' The grid can bind more than once in one request (saving binds it twice), and the sums
        ' then cover both bindings.
        If e.Row.RowType = DataControlRowType.DataRow Then
            TotalRiesgoInherente = TotalRiesgoInherente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente = TotalProteccionExistente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalRiesgoResidual = TotalRiesgoResidual + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorriesgoresidual"))
            TotalFilas = TotalFilas + 1
        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            ' Footer values are written as text and read back with CInt for the next lookups, so
            ' cell 2 (inherent) and cell 5 (protection) must hold integers. Cells 7 and 8 get the
            ' residual value, color and text from that pair.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)

            Dim promedioColor = ColorpromedioRiesgoinherente(CInt(e.Row.Cells(2).Text))
            Select Case promedioColor
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select


            ' Only the text is replaced here; the color set just above stays on the cell.
            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(CInt(e.Row.Cells(2).Text))


            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            e.Row.Cells(6).Text = TextopromedioproteccionExistente(CInt(e.Row.Cells(5).Text))

            e.Row.Cells(7).Text = ValorRiesgoresidual(CInt(e.Row.Cells(2).Text), CInt(e.Row.Cells(5).Text))


            Dim promedioColorRR = ColorpromedioRiesgoresidual(CInt(e.Row.Cells(2).Text), CInt(e.Row.Cells(5).Text))
            Select Case promedioColorRR
                Case "rojo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.White
            End Select


            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(CInt(e.Row.Cells(2).Text), CInt(e.Row.Cells(5).Text))

            ' Marks the average label and the three numeric averages in dark orange.
            e.Row.Cells(1).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = System.Drawing.Color.DarkOrange

        End If

    End Sub

    ''' <summary>
    ''' Passes the study, company and selected category to the report in rvSemaforo. Without
    ''' IdEmpresa in the query the report keeps its earlier parameters.
    ''' </summary>
    Private Sub MostrarSemaforo()
        Dim reportSource As ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorCategoria = DirectCast(rvSemaforo.Report, ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorCategoria)



        If Not IsNothing(Request("IdEmpresa")) Then


            reportSource.IdEstudio = Request("idEstudio")
            reportSource.IdEmpresa = Request("IdEmpresa")
            reportSource.IdCategoria = drpCategorias.SelectedValue
            idEmpresa = Request("IdEmpresa")

        End If

    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click

        ' Opens the full report page with the same company, study and user.
        Response.Redirect("~/Reportes/Etapa4/ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' Reloads the grid, chart and opinion for the newly chosen category.
    ''' </summary>
    Protected Sub drpCategorias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpCategorias.SelectedIndexChanged
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()
        ' Clears the stored category and the success message so they don't refer to the previous
        ' category.
        Me.lblCategoriaSeleccionada.Text = ""
        Me.lblExito.Visible = False

    End Sub
    ''' <summary>
    ''' Study and company names come from the first row of the loaded study.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)

        Dim sgr As ISistemaGestionRiesgosEtapaUno
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim nombreEstudio As DsEstudio

        nombreEstudio = sgr.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = nombreEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = nombreEstudio.TblEstudio(0).nombreEmpresa
    End Sub


    Protected Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click


        'Guardar

        Dim SAPEs As New audDaoOpinionAuditorControlInterno

        ' The selection is kept in a label because LlenarDatosCategorias rebinds the list, which
        ' resets the selection to the first item.
        Me.lblCategoriaSeleccionada.Text = drpCategorias.SelectedValue

        ' Saves the opinion text with status "CR" and the session user, using the same key as the
        ' lookups: the first six characters of the page id, type "P" and the category.
        SAPEs.GuardarOpinionAuditorControlInterno(Left(Request("id"), 6), Request("idEstudio"), "P", drpCategorias.SelectedValue, 0, 0, Me.txtopinionAuditor.Text, "CR", CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)

        ' The reload updates the finished and in-study labels and recounts categories without an
        ' opinion.
        LlenarDatosCategorias(Request("idEstudio"))

        ' Restores the saved category, then reloads the grid, chart and opinion for it, since the
        ' reload showed the first category.
        drpCategorias.SelectedValue = Me.lblCategoriaSeleccionada.Text

        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()

        Me.lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        Me.lblExito.Visible = True
        ' States are checked again against the refreshed count.
        ValidarEstados()

        ' Runs the same update as on first load, now with the saved opinion included.
        SAPEs.ActualizarEstudioCategoriaEnlaTablaOpinion(Request("idEstudio"))

    End Sub

End Class
