#Region "Imports..."
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.Comunes
Imports Com.Alvozo.Web
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Web.UI.Page
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
#End Region
Partial Public Class FactorPonderacionCategoriaPorTipoAuditoria_old
    Inherits BasePage

#Region "Variables Globales"
    ''' <summary>
    ''' Company id parsed from lblIdEmpresa before each CrearMatriz call. A new page instance serves
    ''' each request, so this field does not survive a postback; the label's text, kept in view
    ''' state, carries the id across postbacks.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    ''' <summary>
    ''' Rebuilt on every request from the incoming IdEmpresa, PeriodoFiscal and idUsuario, with
    ''' moduloplaneacion fixed at 1; for IdEmpresa=5, PeriodoFiscal=3, idUsuario=9 it yields
    ''' ?idEmpresa=5&amp;moduloplaneacion=1&amp;PeriodoFiscal=3&amp;idUsuario=9, and an absent value
    ''' concatenates as an empty string.
    ''' </summary>
    Dim parametros As String
#End Region

#Region "Page Load"
    ''' <summary>
    ''' The master menu, the fiscal period label, the matrix and the permission check run on every
    ''' request, postbacks included. The category TextBoxes are created in code rather than markup,
    ''' so they exist only if CrearMatriz runs again here; GuardarCalificacion, which runs after
    ''' Load through the button handler, reads them back from this rebuilt grid. Request values
    ''' still resolve on postbacks because the form posts back to the same URL with its query
    ''' string.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' CType throws InvalidCastException if the page is hosted under a master page of another
        ' type.
        Dim paginaMaestra As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")

        ' The menu and the breadcrumb both receive the same parameter string, so their links carry
        ' the current company, period and user.
        paginaMaestra.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        paginaMaestra.RutaPagina("0402020104", parametros)

        If Not IsPostBack Then
            ' Company-dependent labels are filled only on the first request; on later postbacks
            ' lblIdEmpresa keeps its text through view state. CInt throws if IdEmpresa is not
            ' numeric.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                ' CargarTipoAuditorias takes an Integer, so an absent IdTipoAuditoria converts to
                ' 0 before the query runs.
                CargarTipoAuditorias(Request("IdTipoAuditoria"))
                idEmpresa = CInt(lblIdEmpresa.Text)
                CrearMatriz(idEmpresa)
            End If
            ' Only the label is set here; the code below reads the audit type from Request again
            ' rather than from this label.
            If Not IsNothing(Request("IdTipoAuditoria")) Then
                lblIdTipoAuditoria.Text = Request("IdTipoAuditoria")
            End If
        End If

        ' Runs on every request, outside the first-load block, so the period label is refreshed on
        ' each postback.
        CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))

        ' An empty label means no IdEmpresa arrived on the first request, and then no matrix is
        ' built or shown.
        If lblIdEmpresa.Text <> "" Then
            Dim srvAudPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            Dim dsFactoresRiesgoTipoAud As DsFactorRiesgoProcesoAuditado = srvAudPlaneacionAuditoria.ConsultarFactoresRiesgoPorTipoAuditoria(Request("IdTipoAuditoria"), Request("idTrabajoauditoria"), Request("idempresa"), Request("periodoFiscal"))
            idEmpresa = CInt(lblIdEmpresa.Text)
            ' With zero factors for this audit type, the matrix panel is hidden and the resource
            ' text lblNoFactoresTipoAud is shown instead.
            If dsFactoresRiesgoTipoAud.Tables(0).Rows.Count > 0 Then
                panelcontMatriz.Visible = True
                lblNoFactoresTipoAud.Visible = False
                CrearMatriz(idEmpresa)
            Else
                panelcontMatriz.Visible = False
                lblNoFactoresTipoAud.Text = GetGlobalResourceObject("idioma", "lblNoFactoresTipoAud")
                lblNoFactoresTipoAud.Visible = True
            End If
        End If
        ' Runs after the matrix is built, so a read-only outcome disables btnGuardar on every
        ' request.
        Me.ValidarPermisosSoloLectura()

    End Sub

    ''' <summary>
    ''' Save is disabled in two independent cases: the user's first profile row is Gestor_de_empresa
    ''' or Lider_del_equipo, or the plan's first state row is marked terminado. With no profile rows
    ''' at all, Response.Redirect ends the response, so the row access below is not reached.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim usuario As New DaoUsuario
        ' Requires a Sesion object stored under WebCambios.DATOS_SESION; its IdUsuario and the
        ' requested company select the profile.
        Dim dtPermisosPerfil As DataSet = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim daoEstadoPlaneacion As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion
        Dim dtEstadoPlan As DataSet = daoEstadoPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        If dtPermisosPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only Rows(0) is consulted, so a user with several profiles is judged by whichever
        ' profile row comes first.
        If dtPermisosPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtPermisosPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnGuardar.Enabled = False
        End If
        ' terminado is compared with both 1 and True, so either a numeric or a boolean column
        ' marks the plan finished; AndAlso keeps an empty state table from being indexed.
        If dtEstadoPlan.Tables(0).Rows.Count > 0 AndAlso (dtEstadoPlan.Tables(0).Rows(0).Item("terminado") = 1 Or dtEstadoPlan.Tables(0).Rows(0).Item("terminado") = True) Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The label shows the first row's FechaInicio and FechaFin joined by a hyphen. An absent
    ''' PeriodoFiscal converts to 0, and an empty result table makes Rows(0) throw.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim srvAudPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlaneacionAuditoria As New audDaoPlanAnualAuditoria
        Dim dsBPeriodos As DataSet = daoPlaneacionAuditoria.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsBPeriodos.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsBPeriodos.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim srvConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = srvConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first company row, so the company id must exist.
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)

        Dim srvaudPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dstiposauditorias As DsTiposAuditoria = srvaudPlaneacionAuditoria.ConsultarTiposAuditoria(IdTipoauditoria)
        ' The label reads as the resource text lblNombreTipoAud, then ": ", then the description
        ' of the first audit-type row returned.
        lblEmpresaAuditada.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNombreTipoAud"))) & ": " & dstiposauditorias.TipoAuditoria(0).descripcionAuditoria

    End Sub
#End Region

#Region "Crear Matriz"
    ''' <summary>
    ''' Builds a DataTable with two fixed columns (factor id, then factor description), one String
    ''' column per risk category and one row per risk factor, and binds it to gvMatriz. Each
    ''' category cell then receives a TextBox as Controls(0) and a hidden Label with
    ''' idModeloCategoria as Controls(1). GuardarCalificacion depends on that position and on cell j
    ''' matching category j-2. The returned table is not used by the callers shown.
    ''' </summary>
    Private Function CrearMatriz(ByVal idEmpresa As Integer)

        Dim srvConfiguracionEmpresa As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim srvaudPlaneacionAudi As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoaudPlanAudi As New audDaoFactorRiesgoCategoria
        Dim daoModeloRiesgo As New audDaoModeloRiesgo
        Dim dsCategoriaRiesgo As DsCategoriaRiesgo = daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        Dim dsFactorRiesgoProceso As DsFactorRiesgoProcesoAuditado = srvaudPlaneacionAudi.ConsultarFactoresRiesgoPorTipoAuditoria(Request("IdTipoAuditoria"), Request("idTrabajoauditoria"), Request("idEmpresa"), Request("periodoFiscal"))
        ' Factor count plus one; with 4 factors this gives 5.
        numeroFilas = dsFactorRiesgoProceso.TblFactorRiesgoProceso.Count + 1
        Dim Rankingt As DataTable
        Rankingt = New DataTable

        Dim categoriaRiesgoRow As DsCategoriaRiesgo.TblCategoriaRiesgoRow
        Dim factorrRiesgoRowlblIdEmpresa As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow


        Dim labelid As String = " "
        Dim labelText As String = ""

        Dim tipoId As System.Type = System.Type.GetType("System.Int32")
        Dim tipo As System.Type = System.Type.GetType("System.String")

        ' The two fixed column names are one space and two spaces. They must differ because a
        ' DataTable rejects a duplicate column name.
        labelText = "  "
        Rankingt.Columns.Add(labelid, tipoId)     'se agrega el perfil consecutivo
        Rankingt.Columns.Add(labelText, tipo)     'se agrega el perfil nombre

        Dim j As Integer = 0
        For Each categoriaRiesgoRow In dsCategoriaRiesgo.TblCategoriaRiesgo
            ' The header is the category id and description joined by a space; category 3 named
            ' Operativo gives "3 Operativo". Column order follows the category query, and that
            ' same order is used for indexes j-2 below.
            Rankingt.Columns.Add(categoriaRiesgoRow.idCategoriaRiesgo & " " & categoriaRiesgoRow.descripcionCategoria, tipo)
        Next

        For Each factorrRiesgoRowlblIdEmpresa In dsFactorRiesgoProceso.TblFactorRiesgoProceso     '2 row es factores de riesgo)
            Dim rowPre As DataRow = Rankingt.NewRow
            ' The factor id goes in column 0, so after binding Cells(0).Text holds it; both the
            ' weight lookup here and GuardarCalificacion read the id back from that cell.
            rowPre(labelid) = factorrRiesgoRowlblIdEmpresa.idFactorRiesgo
            rowPre(labelText) = factorrRiesgoRowlblIdEmpresa.descripcionFactor
            Rankingt.Rows.Add(rowPre)
        Next


        gvMatriz.DataSource = Rankingt
        gvMatriz.DataBind()

        Dim campocontrolTCPeso As TableCell
        For Each gridRow As GridViewRow In gvMatriz.Rows
            If gridRow.RowType = DataControlRowType.DataRow Then
                gridRow.Cells(0).Visible = True
                gridRow.Cells(0).Font.Bold = True
                gridRow.Cells(1).Font.Bold = False
                gridRow.Cells(1).Width = 300
                gvMatriz.RowStyle.HorizontalAlign = HorizontalAlign.Justify

                ' Category cells start at index 2, after the id and description cells. With 3
                ' categories, cells 2 to 4 map to categories 0 to 2.
                For j = 2 To gridRow.Cells.Count - 1
                    campocontrolTCPeso = gridRow.Cells(j)
                    Dim Box As TextBox = New TextBox()
                    Box.Width = 30
                    Box.Height = 17
                    ' Limits typed input to three characters, enough for "100"; the server-side
                    ' parse in GuardarCalificacion still validates the value.
                    Box.MaxLength = 3
                    Box.BorderColor = Drawing.Color.Black
                    campocontrolTCPeso.Controls.Add(Box)

                    Dim labelidCategoria As Label = New Label()
                    ' Stores idModeloCategoria, not the idCategoriaRiesgo shown in the header,
                    ' because the stored weights are keyed by the model category.
                    labelidCategoria.Text = dsCategoriaRiesgo.TblCategoriaRiesgo(j - 2).idModeloCategoria
                    labelidCategoria.Visible = False
                    campocontrolTCPeso.Controls.Add(labelidCategoria)

                    ' One query per factor and category pair; 10 factors by 5 categories means 50
                    ' lookups each time the matrix is built.
                    Dim dsFactorRiesgoCategoriasProceso As DsFactorRiesgoCategoriaProceso = daoaudPlanAudi.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoTipoAuditoria(labelidCategoria.Text, gridRow.Cells(0).Text, Request("IdTipoAuditoria"), Request("periodoFiscal"), Request("idEmpresa"))

                    ' No returned row leaves 0, a null weight gives 0, and with several rows the
                    ' last one wins.
                    Dim peso As Decimal = 0
                    For Each factorRiesgoCategoriaRow As DsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoriaRow In dsFactorRiesgoCategoriasProceso.TblFactorRiesgoCategoria
                        If factorRiesgoCategoriaRow.IspesoCategoriaFactorNull Then
                            peso = 0
                        Else
                            peso = factorRiesgoCategoriaRow.pesoCategoriaFactor
                        End If
                    Next

                    ' The stored weight becomes the box's initial text, for example 25 becomes
                    ' "25".
                    Box.Text = peso
                    Box.BackColor = Drawing.Color.Transparent
                    Box.ReadOnly = False
                    Box.Font.Size = 10

                    Dim id1 As Label = New Label()
                    id1.Text = Box.Text

                Next
                j = 2
            End If
        Next
        Return Rankingt
    End Function
#End Region

#Region "Eventos"


    ''' <summary>
    ''' A business exception shows its collected errors in ucErroresLN; any other exception is not
    ''' caught here and propagates.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Try
            GuardarCalificacion()
            ucErroresLN.Visible = False
            'Se informa al usuario que el cálculo de documentos se realizó con exito
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Validates every category TextBox of every factor row and builds one TblFactorRiesgoCategoria
    ''' row per cell at the same time. Errors are gathered into a single ExceptionLogicaNegocio and
    ''' thrown together, so the user sees every bad cell at once, and nothing is saved unless the
    ''' whole grid is valid.
    ''' </summary>
    Private Sub GuardarCalificacion()
        Dim srvConfiguracionEmpresa As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim srvaudplaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoEstadoPlanAuditoria As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion
        Dim daoModeloRiesgo As New audDaoModeloRiesgo
        Dim contadorNvacion As Integer = 0
        Dim contador As Integer = 0

        Dim dtEstadoPlan As DataSet = daoEstadoPlanAuditoria.ConsultarSiTipoAuditoriaEstaConPonderacion(Request("periodoFiscal"), Request("idEmpresa"))
        For Each r As DataRow In dtEstadoPlan.Tables(0).Rows
            If CInt(dtEstadoPlan.Tables(0).Rows(contador).Item("idTipoAuditoriaConValores").ToString) = 0 Then
                contadorNvacion = contadorNvacion + 1
            End If
            contador = contador + 1

        Next

        ' Re-queries the categories with the same arguments CrearMatriz used, so index j-2
        ' resolves to the same idModeloCategoria the grid was built with, provided the query
        ' returns the same order.
        Dim dsCategoriaRiesgo As DsCategoriaRiesgo = daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        Dim excepcionLogicaNegocio As New ExceptionLogicaNegocio
        Dim dsFactorRiesgoCategoriaProceso As New DsFactorRiesgoCategoriaProceso

        Dim i As Integer = 0

        For Each gridRow As GridViewRow In gvMatriz.Rows
            If gridRow.RowType = DataControlRowType.DataRow Then
                ' Running sum of this factor's category weights; it is checked against 100 at the
                ' last category cell.
                Dim contValor As Integer = 0
                Dim indiceFila As Integer = gridRow.RowIndex
                Dim idfila As Integer
                Dim pesovlor As Integer
                idfila = 0
                ' The factor id is converted from the bound text of the first cell.
                Dim idFactorRiesgo As Integer = gridRow.Cells(0).Text
                Dim labelid As Integer
                Dim campocontrolTCPeso As TableCell
                Dim valCategoriaTextbox As Integer
                For j = 2 To gridRow.Cells.Count - 1

                    labelid = dsCategoriaRiesgo.TblCategoriaRiesgo(j - 2).idModeloCategoria
                    campocontrolTCPeso = gridRow.Cells(j)
                    ' Controls(0) is the TextBox added first in CrearMatriz; the hidden label sits
                    ' after it.
                    Dim pescato As TextBox = CType(campocontrolTCPeso.Controls(0), TextBox)

                    ' Int32.TryParse accepts "25" and also " 7 " or "-5", and each counts toward
                    ' the sum. "2.5", "abc" or "" fail and add lblValorEnteroObligatorio formatted
                    ' with the one-based row number indiceFila + 1.
                    If Int32.TryParse(pescato.Text, valCategoriaTextbox) Then
                        If Not pescato.Text = "" Then
                            ' When a cell fails to parse, pesovlor keeps the previous cell's value
                            ' for the row built below, but the recorded error stops the save.
                            pesovlor = pescato.Text
                            contValor = contValor + pesovlor
                        Else
                            Dim excepcionLogicaNegocioEntero As New ErrorLogicaNegocio
                            excepcionLogicaNegocioEntero.Descripcion = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValorEnteroObligatorio")), indiceFila + 1)
                            excepcionLogicaNegocio.agregarError(excepcionLogicaNegocioEntero)
                        End If
                    Else
                        Dim excepcionLogicaNegocioEntero As New ErrorLogicaNegocio
                        excepcionLogicaNegocioEntero.Descripcion = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValorEnteroObligatorio")), indiceFila + 1)
                        excepcionLogicaNegocio.agregarError(excepcionLogicaNegocioEntero)
                    End If

                    ' At the last category column the row total must be exactly 100. For example,
                    ' 40+35+25 passes, while 40+35+20=95 adds lblErrorSumPesos naming the factor
                    ' id rather than the row number.
                    If j = gridRow.Cells.Count - 1 Then
                        If contValor <> 100 Then
                            Dim exceptionPesosMenorCien As New ErrorLogicaNegocio
                            exceptionPesosMenorCien.Descripcion = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblErrorSumPesos")), idFactorRiesgo)
                            excepcionLogicaNegocio.agregarError(exceptionPesosMenorCien)
                        End If
                    End If
                    'Crea la fila que se va guardar en la tabla factorEvaluacionCategoriaproceso
                    dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria.AddTblFactorRiesgoCategoriaRow(dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria.NewTblFactorRiesgoCategoriaRow)

                    dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria(i).idModeloCategoria = labelid
                    dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria(i).idFactorRiesgo = idFactorRiesgo
                    dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria(i).pesoCategoriaFactor = pesovlor
                    dsFactorRiesgoCategoriaProceso.TblFactorRiesgoCategoria(i).idTipoAuditoria = Request("IdTipoAuditoria")
                    i = i + 1
                Next
            End If

        Next

        ' Throwing only after the full scan lets btnGuardar_Click list every collected error
        ' together.
        If excepcionLogicaNegocio.getListaErrores.Count > 0 Then
            Throw excepcionLogicaNegocio
        End If

        ' Saves all pairs at once for the requested period and company.
        srvaudplaneacionAuditoria.GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(dsFactorRiesgoCategoriaProceso, Request("periodoFiscal"), Request("idEmpresa"))
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Passes the same company, audit type, period and user, with moduloplaneacion fixed at 1;
        ' Response.Redirect ends the current response.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/pesoFactorCategoria.aspx?IdEmpresa=" & Request("IdEmpresa") & "&IdTipoAuditoria=" & Request("IdTipoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub
#End Region

#Region "Totales"

    ''' <summary>
    ''' For columns 2 to cell count minus 3, sums the TextBoxes of rows 0 to row count minus 4.
    ''' After a VB For loop the counter is one past its end, so each sum is written into row count
    ''' minus 3. For example, with 6 rows, rows 0 to 2 are summed into row 3. CDec throws on an
    ''' empty or non-numeric box.
    ''' </summary>
    Private Sub TotalesPoFila()  'totales horizontales

        Dim u As Integer
        Dim rowindex As Integer
        Dim totalcalificacion As Decimal = 0
        u = gvMatriz.Rows(0).Cells.Count - 3  '  Numero de columnas

        For j = 2 To u
            Dim totalcalificacionTardia As Decimal = 0
            For rowindex = 0 To gvMatriz.Rows.Count - 4  ' nUmero de filas
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    Dim txtBox As TextBox = CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox)
                    totalcalificacionTardia = totalcalificacionTardia + CDec(txtBox.Text)
                End If
            Next
            CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox).Text = totalcalificacionTardia
            totalcalificacion = totalcalificacion + totalcalificacionTardia
        Next
    End Sub

    ''' <summary>
    ''' Computes column sums as TotalesPoFila does, but for columns 2 to cell count minus 4, and
    ''' stores them at index j-2 of totales. The array has u+1 slots, so the unused trailing slots
    ''' stay 0. After an ascending sort, each column whose sum equals a sorted value gets cont minus
    ''' (cell count minus 6) in the last row. With 8 cells and sums 30, 10 and 20, the ranks are 1
    ''' for 10, 2 for 20 and 3 for 30.
    ''' </summary>
    Private Sub Rankingporcolumna()  'totales horizontales
        Dim cont As Integer
        Dim u As Integer
        Dim rowindex As Integer
        Dim totalcalificacion As Decimal = 0
        u = gvMatriz.Rows(0).Cells.Count - 4  '  Numero de columnas

        Dim totales(u) As Decimal
        For j = 2 To u

            Dim totalcalificacionTardia As Decimal = 0
            For rowindex = 0 To gvMatriz.Rows.Count - 4  ' nUmero de filas
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    Dim txtBox As TextBox = CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox)
                    totalcalificacionTardia = totalcalificacionTardia + CDec(txtBox.Text)
                End If
            Next
            CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox).Text = totalcalificacionTardia
            totales(j - 2) = totalcalificacionTardia

        Next
        Array.Sort(totales)
        cont = 2
        For Ie = 0 To totales.Length - 1
            For j = 2 To u
                Dim totalcalificacionTardia As Decimal = 0
                For rowindex = 0 To gvMatriz.Rows.Count - 4  ' nUmero de filas
                    If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                        Dim txtBox As TextBox = CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox)
                        totalcalificacionTardia = totalcalificacionTardia + CDec(txtBox.Text)
                    End If
                Next
                If totalcalificacionTardia = totales(Ie) Then
                    cont = cont + 1
                    CType(gvMatriz.Rows(gvMatriz.Rows.Count - 1).Cells(j).Controls(0), TextBox).Text = cont - (gvMatriz.Rows(0).Cells.Count - 6)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes each column sum into row count minus 3. It writes the sum times 100, divided by that
    ''' row's value in cell count minus 3, into the next row. A sum of 25 against 200 gives 12.5.
    ''' </summary>
    Private Sub PonderacionClasesRiesgo()  'totales horizontales

        Dim u As Integer
        Dim rowindex As Integer
        Dim totalcalificacion As Decimal = 0
        u = gvMatriz.Rows(0).Cells.Count - 4  '  Numero de columnas

        Dim totales(u) As Decimal
        For j = 2 To u

            Dim totalcalificacionTardia As Decimal = 0
            For rowindex = 0 To gvMatriz.Rows.Count - 4  ' nUmero de filas
                If gvMatriz.Rows(0).RowType = DataControlRowType.DataRow Then
                    Dim txtBox As TextBox = CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox)
                    totalcalificacionTardia = totalcalificacionTardia + CDec(txtBox.Text)
                End If
            Next
            CType(gvMatriz.Rows(rowindex).Cells(j).Controls(0), TextBox).Text = totalcalificacionTardia
            CType(gvMatriz.Rows(rowindex + 1).Cells(j).Controls(0), TextBox).Text = (totalcalificacionTardia * 100) / CType(gvMatriz.Rows(rowindex).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text
        Next
    End Sub

    ''' <summary>
    ''' For every grid row, adds the TextBoxes in cells 2 to cell count minus 4 whose text is not 0
    ''' and writes the result into cell count minus 3, where i ends after the loop. With 8 cells,
    ''' cells 2 to 4 feed cell 5. Comparing text with 0 converts it to a number, so non-numeric text
    ''' throws.
    ''' </summary>
    Private Sub SumaImpactos()
        Dim i As Integer
        Dim totalImpactos As Decimal = 0
        Dim totalColumnasPorFila As Decimal

        For Each fila As GridViewRow In gvMatriz.Rows
            totalColumnasPorFila = 0
            For i = 2 To fila.Cells.Count - 4
                Dim textbox As TextBox = CType(fila.Cells(i).Controls(0), TextBox)
                If textbox.Text <> 0 Then
                    totalColumnasPorFila = totalColumnasPorFila + CDec(textbox.Text)
                End If
            Next
            CType(fila.Cells(i).Controls(0), TextBox).Text = totalColumnasPorFila
            totalImpactos = totalImpactos + totalColumnasPorFila
        Next
    End Sub

    ''' <summary>
    ''' For rows 0 to row count minus 4, the summands are read from Rows(0) and the result goes into
    ''' row i. After the inner loop j equals cell count minus 3, so j+1 is the cell count minus 2
    ''' column. That column receives the sum times 100 divided by the value in row count minus 3,
    ''' cell count minus 3.
    ''' </summary>
    Private Sub PonderacionFactorRiesgo()
        Dim j As Integer
        Dim total As Decimal = 0
        For i = 0 To gvMatriz.Rows.Count - 4   'filas

            Dim totalfila As Decimal = 0
            For j = 2 To gvMatriz.Rows(0).Cells.Count - 4  'Columnas
                Dim valores As TextBox = CType(gvMatriz.Rows(0).Cells(j).Controls(0), TextBox)
                If valores.Text <> 0 Then
                    totalfila = totalfila + CDec(valores.Text)
                End If
            Next
            CType(gvMatriz.Rows(i).Cells(j + 1).Controls(0), TextBox).Text = (totalfila * 100) / CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text
            total = total + totalfila
        Next
    End Sub

    ''' <summary>
    ''' totales gets one slot per row 0 to row count minus 4, filled with the same percentage
    ''' PonderacionFactorRiesgo computes, then sorted ascending. For each sorted value, each row's
    ''' percentage is rewritten in cell j+1. When that text equals the value, cont is incremented
    ''' and cont minus (row count minus 4) times (cell count minus 6) is written into cell j+2, the
    ''' last cell.
    ''' </summary>
    Private Sub RankingPorFila()
        Dim j As Integer
        Dim cont As Integer = 0
        Dim totales(gvMatriz.Rows.Count - 4) As Decimal

        For i = 0 To gvMatriz.Rows.Count - 4   'filas
            Dim valortotal As Decimal = 0

            For j = 2 To gvMatriz.Rows(0).Cells.Count - 4  'Columnas
                Dim valores As TextBox = CType(gvMatriz.Rows(0).Cells(j).Controls(0), TextBox)
                If valores.Text <> 0 Then
                    valortotal = valortotal + CDec(valores.Text)
                End If
            Next
            totales(i) = (valortotal * 100) / CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text
        Next
        Array.Sort(totales)

        For Ie = 0 To totales.Length - 1
            For i = 0 To gvMatriz.Rows.Count - 4
                Dim total As Decimal = 0

                For j = 2 To gvMatriz.Rows(0).Cells.Count - 4  'Columnas
                    Dim valores As TextBox = CType(gvMatriz.Rows(0).Cells(j).Controls(0), TextBox)
                    If valores.Text <> 0 Then
                        total = total + CDec(valores.Text)
                    End If
                Next
                CType(gvMatriz.Rows(i).Cells(j + 1).Controls(0), TextBox).Text = (total * 100) / CType(gvMatriz.Rows(gvMatriz.Rows.Count - 3).Cells(gvMatriz.Rows(0).Cells.Count - 3).Controls(0), TextBox).Text
                If CType(gvMatriz.Rows(i).Cells(j + 1).Controls(0), TextBox).Text = totales(Ie) Then
                    cont = cont + 1

                    CType(gvMatriz.Rows(i).Cells(j + 2).Controls(0), TextBox).Text = cont - (gvMatriz.Rows.Count - 4) * (gvMatriz.Rows(0).Cells.Count - 6)
                End If

            Next
        Next
    End Sub

#End Region
End Class
