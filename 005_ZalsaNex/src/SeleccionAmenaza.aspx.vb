Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo.Core.Seguridad.Dto
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Drawing
Imports Comunes.Constantes
Imports System.Security.Principal
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Class SeleccionAmenaza
    Inherits BasePage


#Region "Declaraciones"

    ''' <summary>
    ''' Counts the data rows bound into gvListaAmenaza and is the divisor for that grid's footer
    ''' averages. It is never reset, so a second bind on the same page instance would add to the
    ''' earlier counts.
    ''' </summary>
    Private TotalFilas As Integer = 0
    ''' <summary>
    ''' Running sum of the valorRiesgoInherente column over the data rows of gvListaAmenaza. The
    ''' footer uses it to compute the average inherent risk.
    ''' </summary>
    Dim TotalRiesgoInherente As Decimal = 0
    ''' <summary>
    ''' Running sum of the valorProteccion column over the data rows of gvListaAmenaza. The footer
    ''' passes it to calculodepromedioproteccionexistente.
    ''' </summary>
    Dim TotalProteccionExistente As Decimal = 0
    Dim TotalRiesgoResidual As Decimal = 0
    ''' <summary>
    ''' The calculodepromedio* functions store their Decimal quotients in these three fields before
    ''' returning them rounded to Integer.
    ''' </summary>
    Dim PromedioRiesgoInherente As Decimal = 0
    Dim PromedioProteccionExistente As Decimal = 0
    Dim PromedioRiesgoResidual As Decimal = 0

#End Region

    ''' <summary>
    ''' Switches the MultiView to the view whose index equals the clicked item's value. It then
    ''' makes only the clicked tab unselectable, so the active tab can't be clicked again while
    ''' every other tab becomes clickable.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' Int32.Parse throws if an item value isn't numeric, so each tab's Value must be the index
        ' of its view in mvAmenaza.
        mvAmenaza.ActiveViewIndex = Int32.Parse(e.Item.Value)
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            ' The loop index is compared with the item's string value through implicit numeric
            ' conversion. The four branches below cover values 0 to 3 and give the same result for
            ' each.
            If i = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 3 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' All loading happens only on the first request. Postbacks rely on view state for the
    ''' dropdowns and grids. The order matters: ids are copied into labels first, because every
    ''' later query reads them. The grids must be bound before their row counts decide which tabs
    ''' stay enabled.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            '#Region "Establecer la pestaña activa"
            MenuPestanas.Items(0).Selected = True
            ' Gives the selected tab a solid black border, both for static and for dynamic menu
            ' items.
            MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            '#End Region

#Region "VALIDACION DE IDS"
            ' Takes the id from the query string or form. When it is absent, the label keeps
            ' whatever text the markup gave it.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If
#End Region

            'Buscamos el nombre de la empresa y del estudio
            obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

            '#Region "Preparamos el ambiente para esta página"
            Dim objCifra As New audCifra
            ' Runs before any grid is bound, so the lists loaded below already reflect the data as
            ' this call leaves it. It reads idEstudio straight from the request, not from the
            ' label.
            objCifra.EliminaCifrasNopasanElegidas(Request("idEstudio"))
            '#End Region

            '#Region "Carga inicial de datos en los drops y grillas"
            LlenarDatosAreas(lblIdEstudio.Text)
            ' AmenazaSeleccionada must run before CargarCifraElegida. The chosen-cifra grid
            ' filters by drpAmenaza.SelectedValue, which only has a value once the dropdown is
            ' bound.
            AmenazaSeleccionada()
            CargarCifraElegible()
            CargarCifraElegida()
            AreaE6()
            '#End Region

            If gvListaAmenaza.Rows.Count = 0 Then
                ' With no stage-5 threats the first tab is neither usable nor shown as selected,
                ' even though it was selected a few lines above.
                MenuPestanas.Items(0).Enabled = False
                MenuPestanas.Items(0).Selected = False
            End If
            ' The same rule applies to the stage-6 tab when its grid is empty.
            If gvAmenazaE6.Rows.Count = 0 Then
                MenuPestanas.Items(1).Enabled = False
                MenuPestanas.Items(1).Selected = False
            End If

            ' When only the stage-6 grid has rows, that tab and view become the starting ones, so
            ' the page doesn't open on an empty view.
            If gvListaAmenaza.Rows.Count = 0 And gvAmenazaE6.Rows.Count > 0 Then
                MenuPestanas.Items(1).Selected = True
                mvAmenaza.SetActiveView(vwAmenazaE6)
            End If

            ' The cast requires the page to run under the EncabezadoAudap master page; any other
            ' master raises an invalid cast.
            Dim objMaster As EncabezadoAudap = Master
            ' The query string passed to the master's menu carries the company and study from the
            ' labels and the user id from the current request.
            Dim cadena As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            objMaster.CargarMenu("0404", 8, cadena, Request("idEstudio"), lblIdEmpresa.Text)
            objMaster.RutaPagina("0404070102", cadena)

            ' Colours the to-do button according to whether pending notes exist.
            ValidarsiExistenToDos()

            ' Runs last, so its disabling of buttons is not undone by the loads above.
            Permisos()

        End If
    End Sub
    ''' <summary>
    ''' Disables the four assign and unassign buttons in two independent cases: the stage is closed
    ''' (EstadoE7 is "T"), or the user's profile is one of the listed read-only profiles. Both
    ''' result sets are read at Rows(0), so each query must return at least one row or an
    ''' IndexOutOfRangeException is raised.
    ''' </summary>
    Private Sub Permisos()
        Dim objEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim ds As DataSet = objEtapas.ConsultarEstadoEtapa(Request("idEstudio"))
        ' The column value is compared late-bound with a string. A DBNull in EstadoE7 would fail
        ' this comparison rather than count as "not closed".
        If ds.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            btnAsignarTodo.Enabled = False
            btnDesasignarTodos.Enabled = False
            btnAsignarUno.Enabled = False
            btnDesasignarUno.Enabled = False
        End If

        Dim objUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The session entry must hold a Sesion object, otherwise the CType fails. The company
        ' comes from the label, which Page_Load filled first.
        Dim ds2 As DataSet = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, Nothing)
        Dim valor As Object = ds2.Tables(0).Rows(0).Item("idPerfil")
        ' True for the team leader and company manager profiles and for the raw profile values 6
        ' and 17. Any other profile keeps the buttons enabled.
        Dim [boolean] As Object = If(valor = Sesion.perfilEnum.Lider_del_equipo OrElse valor = Sesion.perfilEnum.Gestor_de_empresa OrElse valor = 6 OrElse valor = 17, True, False)
        If [boolean] Then
            btnAsignarTodo.Enabled = False
            btnDesasignarTodos.Enabled = False
            btnAsignarUno.Enabled = False
            btnDesasignarUno.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Paints the to-do button red when at least one note for this study is pending (estado "P"),
    ''' and green otherwise, including when there are no notes at all.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim PendientesInconsistencias As Boolean = False
        Dim objtodos As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim dsNotas As DataSet

        'Buscamos el usuario y luego hacemos la consulta del To-Do según idPerfil
        Dim objUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        dsPerfil = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Nothing)
        ' The consultant profile and profile 17 get the auditor query, filtered by their own user
        ' id. Every other profile gets the supervisor query, which takes no user id. Both sides of
        ' the Or are evaluated.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dsNotas = objtodos.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dsNotas = objtodos.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' Stops at the first pending note, because one is enough to turn the button red.
        For Each dr As DataRow In dsNotas.Tables(0).Rows
            ' Trim lets padded values such as "P " from a fixed-width column still match.
            If Trim(dr("estado")) = "P" Then
                PendientesInconsistencias = True
                Exit For
            End If
        Next

        If PendientesInconsistencias Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub
    ''' <summary>
    ''' Binds the area dropdown with the study's stage-5 chosen areas, then shows the threats of the
    ''' first area. The study id is read from the label.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEstudio As Integer)
        Dim objAreaE6yE7 As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAreasE6yE7

        Dim ds As DataSet = objAreaE6yE7.ConsultarAreaEtapa5Elegidas(lblIdEstudio.Text, "")

        ' With no areas the grid is not bound at all and the first tab is disabled.
        If ds.Tables(0).Rows.Count > 0 Then
            drpAreas.DataSource = ds
            drpAreas.DataTextField = "identificadorNombre"
            drpAreas.DataValueField = "idArea"
            drpAreas.DataBind()
            ' Called after DataBind so that drpAreas.SelectedValue already holds the first area's
            ' id.
            MostrarAmenazas()
            MenuPestanas.Items(0).Enabled = True
            MenuPestanas.Items(0).Selectable = True
        Else
            MenuPestanas.Items(0).Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the stage-5 threats for the study and the currently selected area. DataBind raises
    ''' gvListaAmenaza_RowDataBound for each row and for the footer, and that is where colours and
    ''' averages are produced.
    ''' </summary>
    Private Sub MostrarAmenazas()


        Dim objAmenaza As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAmenazas
        Dim dt As DataTable
        Dim ds As DataSet

        ds = objAmenaza.AmenazaEtapa5(lblIdEstudio.Text, drpAreas.SelectedValue)

        dt = ds.Tables(0)

        ' An empty result hides the grid and disables the first tab, rather than showing an empty
        ' table.
        If dt.Rows.Count > 0 Then
            gvListaAmenaza.DataSource = dt
            gvListaAmenaza.DataBind()
            gvListaAmenaza.Visible = True

        Else
            gvListaAmenaza.Visible = False
            MenuPestanas.Items(0).Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Divides the total by the row count, keeps the exact quotient in the field and returns it
    ''' converted to Integer. Decimal-to-Integer conversion rounds half to even, so 7/2 = 3.5 gives
    ''' 4 but 5/2 = 2.5 gives 2. A row count of zero makes Decimal.Divide throw
    ''' DivideByZeroException.
    ''' </summary>
    Public Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioRiesgoInherente = Decimal.Divide(TotalRiesgoInherente, Totalfilas)
        calculodepromedioriesgoinherente = PromedioRiesgoInherente
    End Function

    ''' <summary>
    ''' Same scheme for protection: for totals 9 over 2 rows the field holds 4.5 and the function
    ''' returns 4, by round half to even.
    ''' </summary>
    Public Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioProteccionExistente = Decimal.Divide(TotalPE, Totalfilas)
        calculodepromedioproteccionexistente = PromedioProteccionExistente
    End Function

    Public Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioRiesgoResidual = Decimal.Divide(TotalriesgoResidual, Totalfilas)
        calculodepromedioriesgoresidual = PromedioRiesgoResidual
    End Function

    ''' <summary>
    ''' Looks up the colour name for an integer inherent-risk level within the company and returns
    ''' colorNivel from the first row. The footers match the result against "rojo", "amarillo",
    ''' "naranja" and "verde", so any other value leaves the cell uncoloured.
    ''' </summary>
    Public Function ColorPromedioRiesgoInherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String

        Dim objEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim dt As DataSet
        Dim dato As String

        dt = objEstudio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)
        dato = dt.Tables(0).Rows(0).Item("colorNivel").ToString

        Return dato
    End Function
    ''' <summary>
    ''' Returns colorNivelRR for the pair of inherent-risk and protection levels. The same query
    ''' also backs TextoPromedioRiesgoResidual and ValorRiesgoResidual, which read other columns of
    ''' its first row.
    ''' </summary>
    Public Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim objColor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        Dim dato As String

        ds = objColor.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        dato = ds.Tables(0).Rows(0).Item("colorNivelRR").ToString

        Return dato
    End Function

    ''' <summary>
    ''' Uses the same query as ColorPromedioRiesgoInherente but returns the descriptive text column
    ''' instead of the colour.
    ''' </summary>
    Public Function TextoPromedioRiesgoInherente(ByVal PromedioRiesgoInherente As Integer, ByVal idEmpresa As Integer) As String

        Dim objEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim dt As DataSet
        Dim dato As String

        dt = objEstudio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoInherente, idEmpresa)
        dato = dt.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString

        Return dato
    End Function

    Public Function TextoPromedioRiesgoResidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim objTexto As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        Dim dato As String

        ds = objTexto.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        dato = ds.Tables(0).Rows(0).Item("riesgoResidual").ToString

        Return dato
    End Function

    ''' <summary>
    ''' The company id comes from the request, not from a parameter, so this works only while
    ''' idEmpresa is in the current request.
    ''' </summary>
    Public Function TextoPromedioProteccionExistente(ByVal PromedioProteccion As Integer) As String

        Dim objEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim dt As DataSet
        Dim dato As String

        dt = objEstudio.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, Request("idEmpresa"))
        dato = dt.Tables(0).Rows(0).Item("proteccionExistente").ToString

        Return dato
    End Function

    ''' <summary>
    ''' Returns the numeric residual value as a string, taken from the first row that the
    ''' inherent-protection pair selects.
    ''' </summary>
    Public Function ValorRiesgoResidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim objTexto As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        Dim valor As String

        ds = objTexto.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        valor = ds.Tables(0).Rows(0).Item("ValorRiesgoResidual").ToString

        Return valor
    End Function


    ''' <summary>
    ''' Called once per row during gvListaAmenaza.DataBind. Data rows are coloured from hidden
    ''' labels and added into the running totals. The footer row is raised after all data rows, so
    ''' the totals are complete by the time the footer averages are computed.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound

        'Colores y texto Riesgo Inherente en Grilla
        If e.Row.RowType = DataControlRowType.DataRow Then

            ' The RI and RR labels are hidden template fields that carry the colour names coming
            ' from the query. Cell 3 takes the RI colour and cell 8 takes the RR colour.
            Dim lblColorRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim lblColorRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)

            ' The match is exact and case-sensitive. A colour word outside the four cases leaves
            ' the cell with the grid's default styling.
            Select Case lblColorRI.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White
            End Select

            'Colores y texto Riesgo Residual en Grilla
            Select Case lblColorRR.Text
                Case "rojo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White
            End Select

        End If

        'Calculos para sacar el promedio
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Convert.ToDecimal throws on DBNull, so every bound row must carry numeric values in
            ' these columns.
            TotalRiesgoInherente = TotalRiesgoInherente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente = TotalProteccionExistente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalRiesgoResidual = TotalRiesgoResidual + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            ' The row count is kept next to the sums so that the footer can divide by it.
            TotalFilas = TotalFilas + 1

            'Suma los totales
        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            'Agregamos la palabra Promedio en premier lugar
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            'Calculo del promedio del riesgo inherente
            e.Row.Cells(2).Text = Convert.ToInt32(Decimal.Divide(TotalRiesgoInherente, TotalFilas))

            'Color y texto promedio riesgo inherente
            Dim colorRiesgoInherente As String = ColorPromedioRiesgoInherente(e.Row.Cells(2).Text, Request("idEmpresa"))
            ' Cell 2 already holds the rounded average: inherent values 3, 4 and 6 give 13/3 =
            ' 4.33, written as 4. That text is converted back to Integer for the lookup, so colour
            ' and description are those of level 4.
            Select Case colorRiesgoInherente
                Case "rojo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White
            End Select
            ' Replaces the footer text of cell 3 with the level's description; the background
            ' chosen just above remains.
            e.Row.Cells(3).Text = TextoPromedioRiesgoInherente(e.Row.Cells(2).Text, Request("idEmpresa"))

            'Calculos del promedio proteccion existente
            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            ' The integer average of cell 5 is converted from its text back into the Integer
            ' parameter before the description lookup.
            e.Row.Cells(6).Text = TextoPromedioProteccionExistente(e.Row.Cells(5).Text)

            'valor riesgo residual

            e.Row.Cells(7).Text = ValorRiesgoResidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)

            'Calculo del promedio del riesgo Residual
            Dim colorRR As String = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            ' The residual colour depends on the pair of averages in cell 2 (inherent) and cell 5
            ' (protection), not on the average of per-row residuals.
            Select Case colorRR
                Case "rojo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White
            End Select
            ' Cell 8 shows the description of the residual level over the colour set above, while
            ' cell 7 holds its numeric value.
            e.Row.Cells(8).Text = TextoPromedioRiesgoResidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)

            'aqui le damos formato al footer de la grilla, dark orange
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            ' Highlights the footer's label and numeric averages so they stand apart from the data
            ' rows.
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = Drawing.Color.DarkOrange
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the threat grid for the newly chosen area. On this postback the page instance is
    ''' new, so the totals start again from zero.
    ''' </summary>
    Protected Sub drpAreas_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles drpAreas.SelectedIndexChanged
        MostrarAmenazas()
    End Sub

    ''' <summary>
    ''' Fetches the study through the service locator and reads the names from the first study row.
    ''' A study id with no rows raises an index error here.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim objServicio As ISistemaGestionRiesgosEtapaUno
        Dim modeloServicio As DsEstudio
        objServicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        modeloServicio = objServicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = modeloServicio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = modeloServicio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Reads the id label of the row being selected. CType raises an InvalidCastException if the
    ''' label text is not numeric.
    ''' </summary>
    Protected Sub gvListaAmenaza_SelectedIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvListaAmenaza.SelectedIndexChanging
        Dim lblId As Label
        lblId = gvListaAmenaza.Rows(e.NewSelectedIndex).FindControl("lblidEstudioAmenaza")

        Dim idAmenaza As Integer
        idAmenaza = CType(lblId.Text, Integer)

    End Sub

#Region "Etapa 6"

    ''' <summary>
    ''' Fills the stage-6 area dropdown and shows the first area's threats, in the same way
    ''' LlenarDatosAreas does for stage 5. With no areas the second tab is disabled.
    ''' </summary>
    Private Sub AreaE6()

        'Cargando las areas con Amenaza
        Dim objAreaE6yE7 As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAreasE6yE7

        Dim ds As DataSet = objAreaE6yE7.ConsultarPorAreaSeleccionada(Me.lblIdEstudio.Text)

        If ds.Tables(0).Rows.Count > 0 Then
            drpAreaE6.DataSource = ds
            drpAreaE6.DataTextField = "identificadorNombre"
            drpAreaE6.DataValueField = "idArea"
            drpAreaE6.DataBind()

            ' Called after DataBind so the first area is the selected value.
            MostrarAmenazasE6()
            MenuPestanas.Items(1).Enabled = True
            MenuPestanas.Items(1).Selectable = True
        Else
            MenuPestanas.Items(1).Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the stage-6 threats for the study and selected area. Binding raises
    ''' gvAmenazaE6_RowDataBound for its colours and footer averages, and an empty result hides the
    ''' grid and disables the second tab.
    ''' </summary>
    Private Sub MostrarAmenazasE6()


        Dim objAmenaza As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAmenazas
        Dim dt As DataTable
        Dim ds As DataSet

        ds = objAmenaza.AmenazaEtapa6(lblIdEstudio.Text, drpAreaE6.SelectedValue)

        dt = ds.Tables(0)

        If dt.Rows.Count > 0 Then
            gvAmenazaE6.DataSource = dt
            gvAmenazaE6.DataBind()
            gvAmenazaE6.Visible = True

        Else
            gvAmenazaE6.Visible = False
            MenuPestanas.Items(1).Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Running totals for the stage-6 grid. The row counter is a Decimal too, so it goes straight
    ''' into Decimal.Divide; a zero count there still throws DivideByZeroException.
    ''' </summary>
    Dim TotalInherente, TotalProteccion, TotalCumplimiento, NumeroFilas As Decimal

    ''' <summary>
    ''' Colours data rows like the stage-5 handler does, but uses its own totals and a different
    ''' footer layout. Cell 5 holds average compliance, cell 6 average protection, cell 7 the
    ''' protection description, and cell 8 the residual value, colour and description.
    ''' </summary>
    Private Sub gvAmenazaE6_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvAmenazaE6.RowDataBound

        'Colores y texto Riesgo Inherente en Grilla

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblColorRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim lblColorRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)

            Select Case lblColorRI.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White
            End Select

            'Colores y texto Riesgo Residual en Grilla
            Select Case lblColorRR.Text
                Case "rojo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White
            End Select
        End If

        'Calculos para sacar el promedio
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' The stage-6 data uses columns named Inherente and porcentajeCumplimiento. These
            ' names must match the query behind AmenazaEtapa6.
            TotalInherente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "Inherente"))
            TotalProteccion += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalCumplimiento += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "porcentajeCumplimiento"))
            NumeroFilas += 1

            'Suma los totales
        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            'Agregamos la palabra Promedio en premier lugar
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            'Calculo del promedio del riesgo inherente
            e.Row.Cells(2).Text = Convert.ToInt32(Decimal.Divide(TotalInherente, NumeroFilas))

            'Color y texto promedio riesgo inherente
            Dim colorRiesgoInherente As String = ColorPromedioRiesgoInherente(e.Row.Cells(2).Text, Request("idEmpresa"))
            Select Case colorRiesgoInherente
                Case "rojo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White
            End Select
            e.Row.Cells(3).Text = TextoPromedioRiesgoInherente(e.Row.Cells(2).Text, Request("idEmpresa"))

            'Calculos del promedio de porcentaje de cumplimiento
            e.Row.Cells(5).Text = Convert.ToInt32(Decimal.Divide(TotalCumplimiento, NumeroFilas))


            'Calculos del promedio proteccion existente
            e.Row.Cells(6).Text = Convert.ToInt32(Decimal.Divide(TotalProteccion, NumeroFilas))
            ' The protection description is looked up from the rounded average in cell 6, not cell
            ' 5 as in the stage-5 footer.
            e.Row.Cells(7).Text = TextoPromedioProteccionExistente(e.Row.Cells(6).Text)



            ' The residual lookup takes the rounded averages in cells 2 and 6. For example,
            ' averages 4 and 3 are passed as the integers 4 and 3.
            e.Row.Cells(8).Text = ValorRiesgoResidual(e.Row.Cells(2).Text, e.Row.Cells(6).Text)

            'Calculo del promedio del riesgo Residual
            Dim colorRR As String = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(6).Text)
            Select Case colorRR
                Case "rojo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White
            End Select

            e.Row.Cells(8).Text = TextoPromedioRiesgoResidual(e.Row.Cells(2).Text, e.Row.Cells(6).Text)

            'aqui le damos formato al footer de la grilla, dark orange
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = Drawing.Color.DarkOrange

        End If


    End Sub

#End Region


#Region "Etapa 7"

    ''' <summary>
    ''' Binds the stage-7 threat dropdown. Each description becomes "id - description" followed by
    ''' the SinRelacion resource text. EstadoListaAmenaza then swaps that marker to ConRelacion for
    ''' threats that already have chosen critical figures.
    ''' </summary>
    Private Sub AmenazaSeleccionada()

        '#Region "Cargando las Amenazas seleccionadas"
        Dim objCifra As New audCifra
        Dim ds As DataSet = objCifra.ConsolidarAmenazaE7(Me.lblIdEstudio.Text)

        ' modificación de las descripciones de acuerdo a si tiene relación o no
        For Each dr As DataRow In ds.Tables(0).Rows
            ' For example, id 12 with description "Fraude" becomes "12 - Fraude" plus the
            ' SinRelacion text. Only the in-memory DataSet is changed, before binding.
            dr("descripcionAmenaza") = dr("idAmenaza") & " - " & dr("descripcionAmenaza") & GetLocalResourceObject("SinRelacion")
        Next

        drpAmenaza.DataTextField = "descripcionAmenaza"
        drpAmenaza.DataValueField = "idAmenaza"
        drpAmenaza.DataSource = ds
        drpAmenaza.DataBind()

        ' Must follow DataBind, because it walks the dropdown items just created.
        EstadoListaAmenaza()

    End Sub

    ''' <summary>
    ''' For each threat item, it first resets the marker to SinRelacion, then switches it to
    ''' ConRelacion if any chosen figure row has the same idAmenaza. It counts the threats that have
    ''' at least one. That count enables the figure report and decides how far the site-map states
    ''' advance. The master menu is then reloaded so the new states show.
    ''' </summary>
    Private Sub EstadoListaAmenaza(Optional ByVal MenuLimite As String = "")
        Dim cantidadCifraCriticaValida As Integer = 0

        Dim objCifras As New audCifra
        Dim dsCifra As DataSet = objCifras.CifraElegida(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, "")

        For i = 0 To drpAmenaza.Items.Count - 1

            ' The reset comes first so that a threat which lost all its figures goes back to
            ' SinRelacion on this pass.
            drpAmenaza.Items(i).Text = Replace(drpAmenaza.Items(i).Text, Me.GetLocalResourceObject("ConRelacion"), Me.GetLocalResourceObject("SinRelacion"))

            For Each dr As DataRow In dsCifra.Tables(0).Rows
                ' Exit For stops after the first match, so each threat adds at most one to the
                ' count however many figures it has.
                If drpAmenaza.Items(i).Value = dr!idAmenaza Then
                    drpAmenaza.Items(i).Text = Replace(drpAmenaza.Items(i).Text, Me.GetLocalResourceObject("SinRelacion"), Me.GetLocalResourceObject("ConRelacion"))
                    cantidadCifraCriticaValida += 1
                    Exit For
                End If
            Next

        Next

        ' The figure report is only available while at least one threat has a figure.
        btnReporteCifra.Enabled = cantidadCifraCriticaValida > 0

        'actualizando el menú
        Dim objSiteMapDao As New SiteMapDao

        ' When every threat has a figure, the range is marked done up to a later menu code;
        ' otherwise it only goes up to 0404070102. An empty dropdown also satisfies this equality,
        ' because zero equals zero.
        If cantidadCifraCriticaValida = drpAmenaza.Items.Count Then
            Dim ultimo As String = objSiteMapDao.UltimoMenuTerminado(Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
            ' The codes have the same length and contain only digits, so string comparison orders
            ' them like numbers: "0404070201" is kept, and anything below "0404070103" is raised
            ' to it.
            Dim menu As String = IIf(ultimo > "0404070103", ultimo, "0404070103")
            ' The assign and unassign handlers pass "0404070103" here, which overrides the value
            ' computed above.
            If MenuLimite <> "" Then
                menu = MenuLimite
            End If
            objSiteMapDao.ActualizarEstados(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, "T", "0404070101", menu)
        Else
            objSiteMapDao.ActualizarEstados(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, "T", "0404070101", "0404070102")
        End If

        ' Reloads the master's menu after ActualizarEstados so the menu reflects the states just
        ' written.
        Dim objMaster As EncabezadoAudap = Master
        Dim cadena As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text
        objMaster.CargarMenu("0404", 8, cadena, Request("idEstudio"), lblIdEmpresa.Text)
    End Sub


    ''' <summary>
    ''' Binds all figures eligible for the company and study, independent of the selected threat.
    ''' </summary>
    Private Sub CargarCifraElegible()
        Dim objCifras As New audCifra
        Dim ds As DataSet = objCifras.CifraElegible(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text)

        gvCifraElegible.DataSource = ds
        gvCifraElegible.DataBind()
    End Sub
    ''' <summary>
    ''' Binds the figures already chosen for the threat selected in drpAmenaza, so it must run after
    ''' that dropdown is bound or changed.
    ''' </summary>
    Private Sub CargarCifraElegida()
        Dim objCifras As New audCifra
        Dim ds As DataSet = objCifras.CifraElegida(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, drpAmenaza.SelectedValue)

        gvCifraElegida.DataSource = ds
        gvCifraElegida.DataBind()
    End Sub

    ''' <summary>
    ''' Wired from the markup, not by Handles. NamingContainer gives the grid row that holds the
    ''' checkbox, and that row's id label selects which figure's detail is loaded. The query must
    ''' return a row, because Rows(0) is read directly.
    ''' </summary>
    Protected Sub chkSeleccionarCifra_CheckedChanged(sender As Object, e As System.EventArgs)

        'traemos la fila y de ella tomamos el contenido
        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim fila As GridViewRow = chk.NamingContainer

        Dim lblIdCifraElegible As Label = fila.FindControl("lblIdCifraElegible")

        Dim objCifras As audCifra = New audCifra
        Dim ds As DataSet = objCifras.ConsultarCifrasCriticas(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, lblIdCifraElegible.Text)

        ' aqui llenamos el titulo de la cifra critica y el detalle
        Me.lblIdCifraCritica.Text = Me.GetGlobalResourceObject("Idioma", "CifraCritica") & ": " & lblIdCifraElegible.Text
        Me.txtDetalleCifra.Text = ds.Tables(0).Rows(0).Item("detalle")

        ' Returns focus to the checkbox after the postback so the user keeps their place in the
        ' grid.
        chk.Focus()

    End Sub

    ''' <summary>
    ''' Returns True at the first checked box. Every row must contain a CheckBox with that id, since
    ''' a missing control makes the CType result Nothing and then reading Checked throws.
    ''' </summary>
    Function HaySeleccion(ByVal Grid As GridView, ByVal Control As String) As Boolean
        For Each row As GridViewRow In Grid.Rows
            If CType(row.FindControl(Control), CheckBox).Checked Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Links each checked eligible figure (its id is the text of cell 1) to the selected threat.
    ''' Pairs that already exist are skipped. The grids and menu states are refreshed only if at
    ''' least one link was added.
    ''' </summary>
    Protected Sub btnAsignarUno_Click(sender As Object, e As System.EventArgs) Handles btnAsignarUno.Click

        If Not HaySeleccion(Me.gvCifraElegible, "chkSeleccionarCifra") Then Exit Sub

        Dim objCifraAmenaza As New audCifra

        Dim hayActualizado As Boolean = False

        For Each row As GridViewRow In gvCifraElegible.Rows

            If CType(row.FindControl("chkSeleccionarCifra"), CheckBox).Checked Then
                ' Checks whether the pair already exists first, so assigning the same figure twice
                ' leaves a single link.
                Dim ds As DataSet = objCifraAmenaza.ExisteCifraCriticaPorAmenaza(Me.drpAmenaza.SelectedValue, row.Cells(1).Text)
                If ds.Tables(0).Rows.Count = 0 Then
                    objCifraAmenaza.AgregaCifraAmenaza(Me.drpAmenaza.SelectedValue, row.Cells(1).Text)
                    hayActualizado = True
                End If
            End If

        Next

        If hayActualizado Then
            CargarCifraElegible()
            CargarCifraElegida()
            EstadoListaAmenaza("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Checks every eligible row on the server and then reuses the single-assign handler. Those
    ''' checked states are what HaySeleccion and the loop in btnAsignarUno_Click read.
    ''' </summary>
    Protected Sub btnAsignarTodo_Click(sender As Object, e As System.EventArgs) Handles btnAsignarTodo.Click

        For Each row As GridViewRow In gvCifraElegible.Rows
            CType(row.FindControl("chkSeleccionarCifra"), CheckBox).Checked = True
        Next

        btnAsignarUno_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Removes each checked chosen figure by company, study and the figure id in cell 1. As with
    ''' assigning, the grids and states are refreshed only after something changed.
    ''' </summary>
    Protected Sub btnDesasignarUno_Click(sender As Object, e As System.EventArgs) Handles btnDesasignarUno.Click

        If Not HaySeleccion(Me.gvCifraElegida, "chkDesmarcarCifra") Then Exit Sub

        Dim objCifraAmenaza As New audCifra

        Dim hayActualizado As Boolean = False

        For Each row As GridViewRow In gvCifraElegida.Rows

            If CType(row.FindControl("chkDesmarcarCifra"), CheckBox).Checked Then

                objCifraAmenaza.EliminaCifraAmenaza(Me.lblIdEmpresa.Text, Me.lblIdEstudio.Text, row.Cells(1).Text)
                hayActualizado = True
            End If

        Next

        If hayActualizado Then
            CargarCifraElegible()
            CargarCifraElegida()

            EstadoListaAmenaza("0404070103")
        End If
    End Sub

    ''' <summary>
    ''' Checks every chosen row and then delegates to btnDesasignarUno_Click, in the same way the
    ''' assign-all button does.
    ''' </summary>
    Protected Sub btnDesasignarTodos_Click(sender As Object, e As System.EventArgs) Handles btnDesasignarTodos.Click

        For Each row As GridViewRow In gvCifraElegida.Rows
            CType(row.FindControl("chkDesmarcarCifra"), CheckBox).Checked = True
        Next

        btnDesasignarUno_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Clears the previous figure's detail, rebinds both figure grids for the new threat and
    ''' recomputes the markers without a menu limit.
    ''' </summary>
    Protected Sub drpAmenaza_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles drpAmenaza.SelectedIndexChanged
        Me.txtDetalleCifra.Text = ""
        CargarCifraElegible()
        CargarCifraElegida()
        EstadoListaAmenaza()
    End Sub


#End Region

    ''' <summary>
    ''' One handler serves three buttons and picks the report by the sender's ID. A renamed button
    ''' ID matches no case and then does nothing.
    ''' </summary>
    Protected Sub btnReporteE6_Click(sender As Object, e As EventArgs) Handles btnReporte.Click, btnReporteE6.Click, btnReporteCifra.Click
        Select Case DirectCast(sender, Button).ID
            Case "btnReporte"
                Response.Redirect("~/Reportes/audEtapa7/AmenazaSustantivaE5.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))

            Case "btnReporteE6"
                Response.Redirect("~/Reportes/audEtapa7/AmenazaSustantivaE6.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))

            Case "btnReporteCifra"
                Response.Redirect("~/Reportes/audEtapa7/CifraAmenazaSeleccionada.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End Select
    End Sub

    ''' <summary>
    ''' Opens the critical-figure maintenance page with the current company, study and user, and a
    ''' fixed id of 04040203.
    ''' </summary>
    Protected Sub btnMantenimiento_Click(sender As Object, e As System.EventArgs) Handles btnMantenimiento.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarCifrasCriticas.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&id=04040203" & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Rebinds the stage-6 threat grid for the newly chosen area.
    ''' </summary>
    Private Sub drpAreaE6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreaE6.SelectedIndexChanged
        MostrarAmenazasE6()
    End Sub

    ''' <summary>
    ''' Opens the notes list, passing through the id parameter from the current request together
    ''' with the company, study and user.
    ''' </summary>
    Private Sub btnToDo_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click

        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
