Imports Telerik.ReportViewer
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audControlInterno
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
''' <summary>
''' Web page that shows one study from the query string as a grid of risk categories, with
''' inherent-risk and protection values, finding ids and colour bands, plus a comparison chart and a
''' text box for the auditor's opinion. On the first request the ids are read from the query string
''' and kept in hidden labels for postbacks, and the grid and opinion are loaded. On every request
''' the chart is bound, menu step states are updated and save permission is checked. RowDataBound
''' colours each row and fills a footer with study-wide averages fetched again from the data layer.
''' </summary>
Public Class ConsolidadoSAPEporCategoriaRiesgo
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblVerSAPE As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblopinionAuditor0 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtopinionAuditor As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvtxtopinionAuditor As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents lblDescripcionObligatoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnguardarOpinionAuditor As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblCategoriasRiesgo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvListaCategorias As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents rvSemaforo As Global.Telerik.ReportViewer.WebForms.ReportViewer

    ''' <summary>
    ''' Ids of the current company and study, read from the query string on the first request and
    ''' from lblIdEmpresa/lblIdEstudio afterwards.
    ''' </summary>
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Running sums and row count filled by gvListaCategorias_RowDataBound for each data row; they
    ''' start at zero on every request because the page object is created anew each time.
    ''' </summary>
    Private TotalFilas As Integer = 0
    Private TotalRiesgoInherente As Decimal = 0.0
    Private TotalProteccionExistente As Decimal = 0.0
    Private TotalRiesgoResidual As Decimal = 0.0
    Private PromedioRiesgoInherente As Decimal = 0.0
    Private PromedioProteccionExistente As Decimal = 0.0
    Private PromedioRiesgoResidual As Decimal = 0.0
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Query-string ids, menu and grid data are loaded only on the first request; the grid rows
        ' and opinion text then persist through view state on postbacks.
        If Not IsPostBack Then
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            CType(Master, EncabezadoAudap).RutaPagina("0404050403", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))


            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosCategoriasRiesgo()
                LlenarDatosOpinion()

            End If
            ' Storing the ids in labels lets postbacks, where this block is skipped, restore them
            ' below; when a parameter is absent the field keeps 0.
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio
        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If


        ' These three run on every request, postbacks included, so the chart is rebound, step
        ' states refreshed and the save button re-disabled each time; on a save postback they run
        ' before btnguardarOpinionAuditor_Click.
        MostrarGraficaComparativaRIyRR()
        ValidarEstados()
        validarPermisos()
    End Sub
    ''' <summary>
    ''' Disables saving the opinion when the user's first profile row for this company is
    ''' Gestor_de_empresa, Lider_del_equipo or 17, or when the study's EstadoE5 is "T"; a user with
    ''' no profile for the company is sent to the no-permission page.
    ''' </summary>
    Sub validarPermisos()
        Dim dao As New audDaoCierreEtapas

        Dim dtEstadoETap As DataSet = dao.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim dsPerfiles As DataSet
        Dim dao1 As New DaoUsuario
        dsPerfiles = dao1.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        ' Response.Redirect ends the response here, so the Rows(0) read below is never reached
        ' with an empty table.
        If dsPerfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked, and Or evaluates every operand, so the stage data
        ' set must have a row even when a profile already matches.
        If ((dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa) Or (dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or (dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = 17) Or dtEstadoETap.Tables(0).Rows(0).Item("EstadoE5") = "T") Then
            btnguardarOpinionAuditor.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Updates the site-map states of this page's menu codes depending on whether an opinion is
    ''' saved, then reloads the master menu so the new states show.
    ''' </summary>
    Sub ValidarEstados()
        Dim daoEstado As New audDaoEstadosEtapas
        Dim dsEstados As DataSet = daoEstado.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim dsOpinion As DataSet
        Dim daop As New audDaoOpinionAuditorControlInterno
        ' The opinion is looked up by the first six characters of the id parameter and the study,
        ' with the same fixed arguments used by LlenarDatosOpinion and the save handler, so all
        ' three address the same record.
        dsOpinion = daop.ConsultaropinionControlInterno(Left(Request("id"), 6), Request("idEstudio"), "G", 0, 0, 0, "CR")

        ' And evaluates both sides, so the steps data set needs a row even when no opinion exists.
        ' With an opinion saved and the maximum finished step below the page id, the pair
        ' 0404050403/0404050801 is set to "T".
        If dsOpinion.Tables(0).Rows.Count > 0 And dsEstados.Tables(0).Rows(0).Item("maximo") < Request("id") Then


            Dim dao As SiteMapDao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404050403", "0404050801")
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            Exit Sub
        End If

        ' With no opinion saved yet, the earlier pair 0404050402/0404050403 is set to "T" instead;
        ' when an opinion exists but the maximum is not lower, nothing changes.
        If dsOpinion.Tables(0).Rows.Count = 0 Then

            Dim dao As SiteMapDao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404050402", "0404050403")
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Fills the company and study name labels from the first row of the loaded study and sets
    ''' actualizarEstado when the study is not marked finished; the study must exist, since row 0 is
    ''' read directly.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa


        If Not ds.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If

    End Sub

    ''' <summary>
    ''' Passes the ids to the report already attached to rvSemaforo, which must be a
    ''' ReporteGraficaConsolidadoPEporCategoria or the cast fails; without IdEmpresa in the query
    ''' string the report keeps its own values.
    ''' </summary>
    Private Sub MostrarGraficaComparativaRIyRR()
        Dim report As ReporteGraficaConsolidadoPEporCategoria = rvSemaforo.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            report.IdEstudio = CInt(Request("idEstudio"))
            report.IdEmpresa = CInt(Request("IdEmpresa"))
            idEmpresa = CInt(Request("IdEmpresa"))
        End If

    End Sub
    ''' <summary>
    ''' Builds the grid source from the study's consolidated protection rows, filling for each
    ''' category the finding list, the inherent-risk description and colour, and the protection
    ''' text, then binds it.
    ''' </summary>
    Public Sub LlenarDatosCategoriasRiesgo()
        'consultar el consolidado de proteccion existente por categoria de riesgo de todas las plantillas existentes 
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = dao.ConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"), "")

        Dim daoEstudioAmenaza As New DaoEstudioAmenaza
        Dim rowHallazgo, renglonValorRiesgoInherente, renglonValorProteccion As Data.DataRow

        For Each row As Data.DataRow In ds.Tables(0).Rows
            'segun la categoria de riesgo cosultar los hallazgos 
            Dim dsCategoria As DataSet = dao.CategoriasConHallazgosAuditoria(Request("idEstudio"), row!idCategoriaRiesgo)


            If dsCategoria.Tables(0).Rows.Count > 0 Then

                Dim contador1 As Integer = 1
                ' Each finding id is appended with a line break and "- ". Starting from an empty
                ' value with ids 4 and 9 this gives "4", CRLF, "- 9", CRLF, "- " (10 characters);
                ' Trim drops the trailing space (9) and Left keeps 8, leaving "4", a break, "- 9"
                ' and a trailing break.
                For Each rowHallazgo In dsCategoria.Tables(0).Rows

                    row!Hallazgo = row!Hallazgo & rowHallazgo!idHallazgo & vbCrLf & "- "

                    contador1 = contador1 + 1
                Next
                row!Hallazgo = Left(row!Hallazgo, Len(Trim(row!Hallazgo)) - 1)

            Else

                ' Categories without findings get an empty value rather than keeping what the
                ' query returned.
                row!Hallazgo = ""
            End If

            Dim dsValorRiesgoInherente As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(row!valorRiesgoInherente, Request("idEmpresa"))
            ' If the lookup returns several rows the last one wins; with none, the row keeps its
            ' original description and colour.
            For Each renglonValorRiesgoInherente In dsValorRiesgoInherente.Tables(0).Rows
                row!RiesgoInherente = renglonValorRiesgoInherente!descripcionRiesgoInherente
                row!colorNivel = renglonValorRiesgoInherente!colorNivel

            Next
            ' The protection value is mapped to its text the same way, scoped to the company; no
            ' match leaves the column unchanged.
            Dim dsValorProteccion As DataSet = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(row!valorProteccion, Request("idEmpresa"))
            For Each renglonValorProteccion In dsValorProteccion.Tables(0).Rows
                row!proteccionExistente = renglonValorProteccion!proteccionExistente

            Next

        Next


        gvListaCategorias.DataSource = ds.Tables(0)
        gvListaCategorias.DataBind()
        gvListaCategorias.Visible = True
    End Sub
    ''' <summary>
    ''' Colours cells 3 and 8 from the colour names carried in the hidden lblColorRI and lblColorRR
    ''' labels, accumulates totals, and fills the footer with averages and their descriptions.
    ''' </summary>
    Protected Sub gvListaCategorias_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategorias.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblColorRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim lblColorRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)

            Dim colorRi As String = lblColorRI.Text
            ' Colour names are matched exactly ("rojo", "amarillo", "naranja", "verde"); any other
            ' value, including empty, leaves the cell's default style. Green uses white text so it
            ' stays readable.
            If colorRi = "rojo" Then
                e.Row.Cells(3).BackColor = Color.Red
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRi = "amarillo" Then
                e.Row.Cells(3).BackColor = Color.Yellow
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRi = "naranja" Then
                e.Row.Cells(3).BackColor = Color.Orange
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRi = "verde" Then
                e.Row.Cells(3).BackColor = Color.Green
                e.Row.Cells(3).ForeColor = Color.White
            End If

            Dim colorRr As String = lblColorRR.Text
            If colorRr = "rojo" Then
                e.Row.Cells(8).BackColor = Color.Red
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRr = "amarillo" Then
                e.Row.Cells(8).BackColor = Color.Yellow
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRr = "naranja" Then
                e.Row.Cells(8).BackColor = Color.Orange
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRr = "verde" Then
                e.Row.Cells(8).BackColor = Color.Green
                e.Row.Cells(8).ForeColor = Color.White
            End If

        End If
        ' Totals count only data rows; the GridView binds the footer after all of them.
        If e.Row.RowType = DataControlRowType.DataRow Then

            TotalRiesgoInherente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalRiesgoResidual += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))


            TotalFilas += 1

        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            ' The footer averages are fetched as study-wide values from the data layer rather than
            ' derived from the running totals.
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            ' Cell 2 must be filled first: the colour and text for cell 3 and the residual values
            ' for cells 7 and 8 are looked up from this cell's text, converted back to Integer.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)
            Dim colorRiInherente As String = ColorpromedioRiesgoinherente(e.Row.Cells(2).Text)
            If colorRiInherente = "rojo" Then
                e.Row.Cells(3).BackColor = Color.Red
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRiInherente = "amarillo" Then
                e.Row.Cells(3).BackColor = Color.Yellow
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRiInherente = "naranja" Then
                e.Row.Cells(3).BackColor = Color.Orange
                e.Row.Cells(3).ForeColor = Color.Black
            ElseIf colorRiInherente = "verde" Then
                e.Row.Cells(3).BackColor = Color.Green
                e.Row.Cells(3).ForeColor = Color.White
            End If
            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(e.Row.Cells(2).Text)

            ' Cell 5 likewise feeds cells 6, 7 and 8, so it is set before them.
            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)

            e.Row.Cells(6).Text = TextopromedioproteccionExistente(e.Row.Cells(5).Text)

            ' Residual value, colour and text come from three separate lookups with the same
            ' inherent-risk and protection pair.
            e.Row.Cells(7).Text = ValorRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)

            Dim colorRiResidual As String = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            If colorRiResidual = "rojo" Then
                e.Row.Cells(8).BackColor = Color.Red
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRiResidual = "amarillo" Then
                e.Row.Cells(8).BackColor = Color.Yellow
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRiResidual = "naranja" Then
                e.Row.Cells(8).BackColor = Color.Orange
                e.Row.Cells(8).ForeColor = Color.Black
            ElseIf colorRiResidual = "verde" Then
                e.Row.Cells(8).BackColor = Color.Green
                e.Row.Cells(8).ForeColor = Color.White
            End If
            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)

            ' Only the label and numeric footer cells get this colour; cells 3 and 8 keep their
            ' band colours.
            e.Row.Cells(1).ForeColor = Color.DarkOrange
            e.Row.Cells(2).ForeColor = Color.DarkOrange
            e.Row.Cells(5).ForeColor = Color.DarkOrange
            e.Row.Cells(7).ForeColor = Color.DarkOrange


        End If


    End Sub
    ''' <summary>
    ''' Returns the study-wide inherent-risk average from the first row of the totals query; a
    ''' fractional column value is rounded to Integer with banker's rounding (2.5 gives 2). The
    ''' query must return a row.
    ''' </summary>
    Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim daopromedioRi As New audDaoConsolidadoProteccionExistente
        Dim dspromedioRi As DataSet = daopromedioRi.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"))

        Return dspromedioRi.Tables(0).Rows(0).Item("valorRiesgoInherente")

    End Function
    ''' <summary>
    ''' Same totals query, returning its valorProteccion column.
    ''' </summary>
    Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim daopromedioPE As New audDaoConsolidadoProteccionExistente
        Dim dspromedioPE As DataSet = daopromedioPE.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"))

        Return dspromedioPE.Tables(0).Rows(0).Item("valorProteccion")
    End Function
    ''' <summary>
    ''' Same totals query, returning its valorriesgoresidual column.
    ''' </summary>
    Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim daopromedio As New audDaoConsolidadoProteccionExistente
        Dim dspromedio As DataSet = daopromedio.TotalPromedioConsolidadoProteccionExistentePorCategoriaRiesgo(Request("idEstudio"))

        Return dspromedio.Tables(0).Rows(0).Item("valorriesgoresidual")
    End Function
    ''' <summary>
    ''' Looks up the colour name for an inherent-risk value within the company; a matching band must
    ''' exist, since row 0 is read directly.
    ''' </summary>
    Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim daoRi As New DaoEstudioAmenaza
        Dim dspromedioRiInherente As DataSet = daoRi.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))
        Return dspromedioRiInherente.Tables(0).Rows(0).Item("colorNivel").ToString

    End Function
    ''' <summary>
    ''' Residual colour for an inherent-risk and protection pair, taken from colorNivelRR of the
    ''' first result row.
    ''' </summary>
    Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoValorRR As New audDaoConsolidadoProteccionExistente
        Dim dspromedioRiresidual As DataSet = daoValorRR.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return dspromedioRiresidual.Tables(0).Rows(0).Item("colorNivelRR").ToString
    End Function
    ''' <summary>
    ''' Description text for the same company-scoped inherent-risk band used by
    ''' ColorpromedioRiesgoinherente.
    ''' </summary>
    Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim daoRi As New DaoEstudioAmenaza
        Dim dspromedioRiInherente As DataSet = daoRi.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))

        Return dspromedioRiInherente.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function
    ''' <summary>
    ''' Residual-risk text from the same lookup as ColorpromedioRiesgoresidual.
    ''' </summary>
    Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoValorRR As New audDaoConsolidadoProteccionExistente
        Dim dspromedioRiresidual As DataSet = daoValorRR.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return dspromedioRiresidual.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function
    ''' <summary>
    ''' Numeric residual value from that lookup, returned as text for the footer cell.
    ''' </summary>
    Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoValorRR As New audDaoConsolidadoProteccionExistente
        Dim dspromedioVResidual As DataSet = daoValorRR.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)

        Return dspromedioVResidual.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Protection text for a protection value, using the same company-scoped lookup as
    ''' LlenarDatosCategoriasRiesgo.
    ''' </summary>
    Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        Dim daoRi As New DaoEstudioAmenaza
        Dim dsPromedioPE As DataSet = daoRi.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, Request("idEmpresa"))

        Return dsPromedioPE.Tables(0).Rows(0).Item("proteccionExistente").ToString
    End Function
    ''' <summary>
    ''' Shows the saved opinion trimmed, or an empty box when none exists.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim dsOpinion As DataSet
        Dim dao As New audDaoOpinionAuditorControlInterno

        dsOpinion = dao.ConsultaropinionControlInterno(Left(Request("id"), 6), Request("idEstudio"), "G", 0, 0, 0, "CR")

        If dsOpinion.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(dsOpinion.Tables(0).Rows(0).Item("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Saves the text under the same key used to read it, recording the session user, shows the
    ''' localised success message, and re-runs ValidarEstados because the Page_Load call happened
    ''' before the save and saw the old state.
    ''' </summary>
    Protected Sub btnguardarOpinionAuditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnguardarOpinionAuditor.Click
        Dim dao As New audDaoOpinionAuditorControlInterno
        dao.GuardarOpinionAuditorControlInterno(Left(Request("id"), 6), Request("idEstudio"), "G", 0, 0, 0, txtopinionAuditor.Text, "CR", CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True

        ValidarEstados()

    End Sub

    ''' <summary>
    ''' Opens the report page, passing on the company, study and user ids from the current query
    ''' string.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa5/ReporteConsolidadoPEporCategoria.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
