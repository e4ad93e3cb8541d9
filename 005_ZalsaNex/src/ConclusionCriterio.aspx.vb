Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao

Partial Class ConclusionCriterio
    Inherits BasePage

    ''' <summary>
    ''' Método para cargar el formulario de conclusiones de los criterios de la auditoria.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs only on the first GET, and the order matters: both labels must be filled from the
        ' query string before the steps below read them back with CInt.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")

            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")

            End If
            ' If no IdEstudio value arrives, the label keeps whatever text the markup gives it,
            ' and CInt then works on that text.
            obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))
            CargarResultados()
            ' The first criterion is loaded into the editor by default. The row check keeps an
            ' empty grid from indexing DataKeys(0).
            If gvListaCriterio.Rows.Count > 0 Then CargarDescripcion(0)
            Permisos()
            ' Request lookups ignore key case, so "idEmpresa" and "IdEmpresa" return the same
            ' value when the breadcrumb link is built.
            CType(Me.Master, EncabezadoAudap).RutaPagina(Request("id"), "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        End If

        ' Runs on every request, postbacks included, so the report button and menu states are
        ' recomputed each time. On a save postback it runs here first and then again from
        ' btnGuardar_Click with a menu limit.
        VerificarEstado()

    End Sub


    ''' <summary>
    ''' Deshabilita el botón guardar si la etapa está terminada o si el perfil del usuario no puede modificarla.
    ''' </summary>
    Private Sub Permisos()
        Dim audDaoCierreEtapasObj As New audDaoCierreEtapas
        Dim dsCriterioCobitBDd As DataSet = audDaoCierreEtapasObj.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        ' Looks at the first status row only. The column name is put together as "EstadoE7", and a
        ' value of "T" turns off saving.
        If dsCriterioCobitBDd.Tables(0).Rows(0).Item("EstadoE" & "7") = "T" Then
            btnGuardar.Enabled = False
        End If
        Dim daoUsuaripoObj As New DaoUsuario()
        ' The profile is looked up for the session's user within the company shown on the page.
        Dim dsUsuario As DataSet = daoUsuaripoObj.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Dim idPerfil = dsUsuario.Tables(0).Rows(0).Item("idPerfil")

        ' This check is separate from the stage check above, so either one alone can disable
        ' saving. Profiles are matched by enum values and by the raw ids 17 and 6.
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            btnGuardar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Este método se encarga de mostrar el botón reportes del formulario y calcula el último menú por el cual se logró llegar
    ''' </summary>
    ''' <param name="MenuLimite"></param>
    Private Sub VerificarEstado(Optional ByVal MenuLimite As String = "")

        ' The report button ends up enabled only when no row's lblTerminado reads "0". For
        ' example, rows "1","1","0" enable it twice, then disable it and stop at the third row.
        ' With an empty grid, siterminado stays True and the button stays disabled.
        Dim siterminado As Boolean = True
        btnReporte.Enabled = False
        For Each row As GridViewRow In gvListaCriterio.Rows
            If (CType(row.FindControl("lblTerminado"), Label).Text = "0") Then
                siterminado = False
                btnReporte.Enabled = False
                Exit For
            Else
                btnReporte.Enabled = True
            End If
        Next

        Dim sitemapObj As New SiteMapDao()

        If (siterminado = True) Then
            Dim audCriterioCobitObj As New audDaoCriterioCobit
            For Each rowGv As GridViewRow In gvListaCriterio.Rows
                ' DataKeys value 1 is the key that conclusions are stored under.
                Dim dsCriterioCobit As DataSet = audCriterioCobitObj.ConsultarConclusion(gvListaCriterio.DataKeys(rowGv.RowIndex).Values(1))
                ' A stored conclusion that is an empty string marks the row "No", caps the menu
                ' states at "0404070404" and reloads the menu. It then returns, which skips the
                ' later-stage update below. A criterion with no conclusion row at all does not
                ' trigger this.
                If (dsCriterioCobit.Tables(0).Rows.Count > 0 AndAlso dsCriterioCobit.Tables(0).Rows(0).Item("Conclusion") = "") Then
                    CType(rowGv.FindControl("lblSiNo"), Label).Text = GetGlobalResourceObject("Idioma", "lblNo")
                    sitemapObj.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", "0404070404")
                    CType(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CType(Request("idEstudio"), Integer), Request("IdEmpresa"))
                    Return
                End If
            Next
            Dim ultimoMenu As String = sitemapObj.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            ' This is a string comparison of equal-length digit codes, so it orders them like
            ' numbers. A last finished menu of "0404070801" is kept, while anything below
            ' "0404070701" is raised to that floor.
            Dim MenuTermiEtapa0 As String = IIf(ultimoMenu > "0404070701", ultimoMenu, "0404070701")
            ' A caller's limit replaces the computed end menu completely, even when that end menu
            ' is higher.
            If (MenuLimite <> "") Then
                MenuTermiEtapa0 = MenuLimite
            End If
            sitemapObj.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", MenuTermiEtapa0)

        Else
            ' While any criterion is unfinished, states are set only up to "0404070404", the same
            ' range as the empty-conclusion case.
            sitemapObj.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", "0404070404")

        End If
        Dim complemento As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        ' Reached on every path except the early return above, which reloads the menu by itself.
        CType(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, complemento, CType(Request("idEstudio"), Integer), Request("IdEmpresa"))

    End Sub

    ''' <summary>
    ''' Obtiene el nombre de la empresa y el estudio y los muestra en la interfaz
    ''' </summary>
    ''' <param name="idEstudio"></param>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio

        servicioEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = servicioEstudio.CargarEstudio(idEstudio)
        ' Both names come from the first study row, so at least one row is expected for the id.
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Carga los resultados de la auditoria.
    ''' </summary>
    Private Sub CargarResultados()

        Dim daoCriterioCobit As New audDaoCriterioCobit
        ' The company id is passed as an integer and the study id as the label's raw text.
        Dim dsConsultaConclusiones As DataSet = daoCriterioCobit.ConclusionResultado(CInt(lblIdEmpresa.Text), lblIdEstudio.Text)
        gvListaCriterio.DataSource = dsConsultaConclusiones
        gvListaCriterio.DataBind()
        gvListaCriterio.Visible = True

    End Sub

    ''' <summary>
    ''' Carga el graficador de resultados para la tabla.
    ''' </summary>
    Protected Sub gvListaCriterio_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaCriterio.RowDataBound
        ' Cargamos los datos en tiempo de ejecución con el RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim color1 As Label = DirectCast(e.Row.FindControl("colorProteccion"), Label)
            Dim color2 As Label = DirectCast(e.Row.FindControl("colorResidual"), Label)

            ' Hidden labels carry a color word for each row. Cells 7 and 9 take the matching
            ' colors, and any other word leaves the cell unstyled. Changing column order in the
            ' markup moves these cell indexes.
            Select Case color1.Text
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

            Select Case color2.Text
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

            Dim terminado As String
            terminado = CType(e.Row.FindControl("lblTerminado"), Label).Text
            ' The string is compared with the number 1, so VB converts it first. A value of "1"
            ' shows the localized Sí, and any other number shows No.
            If terminado = 1 Then
                CType(e.Row.FindControl("lblSiNo"), Label).Text = GetGlobalResourceObject("Idioma", "lblSi")
            Else
                CType(e.Row.FindControl("lblSiNo"), Label).Text = GetGlobalResourceObject("Idioma", "lblNo")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redirecciona al reporte.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' The ids come from the labels filled on first load, plus the user and menu id from the
        ' current query string.
        Response.Redirect("~/Reportes/audEtapa7/InformeCobit.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Guarda las conclusiones del auditor.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        ' SelectedIndex is -1 when the user has not selected a row. Math.Max turns that into row
        ' 0, which matches the row Page_Load shows by default.
        Dim fila As Integer = Math.Max(gvListaCriterio.SelectedIndex, 0)
        Dim ltsSgr As New audDaoCriterioCobit
        ' The conclusion is saved under the selected row's DataKeys value 1, the same key
        ' CargarDescripcion reads it back with.
        ltsSgr.AgregarConclusion(CInt(gvListaCriterio.DataKeys(fila).Values(1)), txtOpinionAuditor.Text)
        ' Rebinding clears the grid's rows, so the selection is set again and the editor reloaded
        ' afterwards. VerificarEstado then runs with a "0404070404" limit, so a fully finished
        ' stage is capped there instead of at the last finished menu.
        CargarResultados()
        gvListaCriterio.SelectedIndex = fila
        CargarDescripcion(fila)
        VerificarEstado("0404070404")
    End Sub

    ''' <summary>
    ''' Carga la descripción y la conclusión del criterio seleccionado.
    ''' </summary>
    Private Sub gvListaCriterio_SelectedIndexChanging(ByVal sender As Object, ByVal e As GridViewSelectEventArgs) Handles gvListaCriterio.SelectedIndexChanging
        ' Changing runs before the grid stores the new selection, so the target row comes from
        ' NewSelectedIndex and not from SelectedIndex.
        CargarDescripcion(e.NewSelectedIndex)
    End Sub

    ''' <summary>
    ''' Carga las conclusiones del auditor.
    ''' </summary>
    Private Sub CargarDescripcion(ByVal Fila As Integer)

        ' Both boxes are cleared first, so a criterion with no stored conclusion shows an empty
        ' opinion instead of the previous row's text.
        txtDescribeCaracteristica.Text = ""
        txtOpinionAuditor.Text = ""

        Dim ltsSgr As New audDaoCriterioCobit
        ' DataKeys value 0 is the criterion id used with the company id. The description read on
        ' the next line assumes the lookup returns at least one row.
        Dim dsCriterioCobit As DataSet = ltsSgr.ConsultarCriterioCobitPorid(CInt(lblIdEmpresa.Text), CStr(gvListaCriterio.DataKeys(Fila).Values(0)))
        txtDescribeCaracteristica.Text = dsCriterioCobit.Tables(0).Rows(0).Item("descripcionCriterio")
        Dim dsCriterioCobitConclusion As DataSet = ltsSgr.ConsultarConclusion(CStr(gvListaCriterio.DataKeys(Fila).Values(1)))
        If dsCriterioCobitConclusion.Tables(0).Rows.Count > 0 Then
            txtOpinionAuditor.Text = dsCriterioCobitConclusion.Tables(0).Rows(0).Item("Conclusion")
        End If
    End Sub

End Class
