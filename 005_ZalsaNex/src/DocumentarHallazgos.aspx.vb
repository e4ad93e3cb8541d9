Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports System.IO
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Code-behind page, inheriting BasePage, that shows one hallazgo of an audit study across five
''' tabs and saves its analysis, recommendations, paper references, validation and review. Every key
''' it uses (idEstudio, idEmpresa, idHallazgo, idAmenaza, id) is read from the request on each use
''' rather than kept in fields. The first six characters of id select one of three variants
''' ("040405", "040406", "040407"), and that choice changes the breadcrumb, the analysis fields, the
''' permission rule and the menu codes.
''' </summary>
Public Class DocumentarHallazgos
    Inherits BasePage
    Dim idEmpresaAuditada, idEmpresaAuditora, idTrabajoAudCandidato As Integer
    Dim parametros As String
    ''' <summary>
    ''' One SiteMapDao instance per page object. It is used only by ActualizaropcionesEtapa8 to
    ''' switch menu options on and off.
    ''' </summary>
    Private daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()

    ''' <summary>
    ''' Shows the MultiView view whose index equals the clicked item's Value, so the item values
    ''' must be the integers 0 to 4 in the same order as the views of mvHallazgos. A non-numeric
    ''' value makes Integer.Parse throw.
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(sender As Object, e As MenuEventArgs) Handles MenuPestanas.MenuItemClick


        mvHallazgos.ActiveViewIndex = Integer.Parse(e.Item.Value)
        ' Value is compared to the loop counter through implicit string-to-number conversion.
        ' Every nested If does the same thing for values 0 to 4, so the clicked tab becomes
        ' non-selectable and every other tab selectable. Example: clicking value "2" shows view 2,
        ' locks item 2 and unlocks items 0, 1, 3 and 4.
        For c = 0 To MenuPestanas.Items.Count - 1
            If c = e.Item.Value Then
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(c).Selectable = False
                End If

                If e.Item.Value = 1 Then
                    MenuPestanas.Items(c).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(c).Selectable = False
                End If
                If e.Item.Value = 3 Then
                    MenuPestanas.Items(c).Selectable = False
                End If
                If e.Item.Value = 4 Then
                    MenuPestanas.Items(c).Selectable = False

                End If


            Else
                ' Success messages left by an earlier save are hidden whenever the user moves to
                ' another tab. With five tabs this branch runs four times per click.
                MenuPestanas.Items(c).Selectable = True

                lblExito.Visible = False
                lblExitoValidacion.Visible = False

            End If

        Next


    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not Page.IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid

            ' Tab captions come from the global resource "idioma". Tabs 1, 2 and 4 get a trailing
            ' " *".
            MenuPestanas.Items(0).Text = String.Format(CStr(GetGlobalResourceObject("idioma", "InformacionAmenaza")))
            MenuPestanas.Items(1).Text = String.Format(CStr(GetGlobalResourceObject("idioma", "AnalisisHallazgos"))) & " *"
            MenuPestanas.Items(2).Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblRecomendaciones"))) & " *"
            MenuPestanas.Items(3).Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblReferenciasaPapeles")))
            MenuPestanas.Items(4).Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblValidacionHallazgo"))) & " *"



            ' The master page must be an EncabezadoAudap. It supplies CargarMenu and RutaPagina,
            ' and the menu string built next is the query string those links reuse.
            Dim MasterDetalle As EncabezadoAudap = Me.Master

            Dim menu As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            MasterDetalle.CargarMenu("0404", 8, menu, Request("idEstudio"), Request("idEmpresa"))

            ' The breadcrumb route depends on the id prefix. Any prefix other than the three
            ' listed sets no route.
            If Left(Request("id"), 6) = "040405" Then
                MasterDetalle.RutaPagina("04040503", menu)

            ElseIf Left(Request("id"), 6) = "040406" Then
                MasterDetalle.RutaPagina("0404060203", menu)
            ElseIf Left(Request("id"), 6) = "040407" Then
                MasterDetalle.RutaPagina("0404070203", menu)
            End If

            ' Query-string lookups through Request are case-insensitive, so "IdEmpresa" and
            ' "IdEstudio" read the same values as "idEmpresa" and "idEstudio". The header loads
            ' only when both are present.
            If Not IsNothing(Request("IdEmpresa")) Then

                If Not IsNothing(Request("IdEstudio")) Then
                    obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                End If

            End If


            ' Loads every tab's data once; btnGuardar_Click calls it again after a save to refresh
            ' the page.
            CargarInformacionHallazgo()

        End If


        ' Runs on every request, so the save buttons are disabled again on each postback whenever
        ' the rule still holds.
        validarPermisos()
        ValidarsiExistenToDos()
    End Sub

    ''' <summary>
    ''' Disables all five save buttons when any of these holds: the user's first profile row is
    ''' Gestor_de_empresa or Lider_del_equipo; idPerfil is 17 with prefix "040405"; or the stage
    ''' column matching the prefix (EstadoE5, EstadoE6 or EstadoE7) equals "T". Example: prefix
    ''' "040406" with EstadoE6 = "T" locks the buttons for every profile.
    ''' </summary>
    Public Sub validarPermisos()

        Dim daoEstadoEtapa As New audDaoCierreEtapas
        ' CInt throws when idEstudio is missing or not numeric, and that error is not caught here.
        Dim dsEtapa As DataSet = daoEstadoEtapa.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        Dim daoUsr As New DaoUsuario
        Dim dsPerfiles As DataSet
        dsPerfiles = daoUsr.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)


        ' A user with no profile for this company is sent to SinPermisos.aspx.
        ' Response.Redirect(url) ends the response, so the profile row read below is not reached.
        If dsPerfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' VB's Or evaluates every operand, so row 0 of both result sets is read even when an
        ' earlier condition is already true. Only the first profile row is considered.
        If dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
         Or dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
         Or (dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = 17 And Left(Request("id"), 6) = "040405") _
         Or (dsEtapa.Tables(0).Rows(0).Item("EstadoE5") = "T" And Left(Request("id"), 6) = "040405") _
         Or (dsEtapa.Tables(0).Rows(0).Item("EstadoE6") = "T" And Left(Request("id"), 6) = "040406") _
         Or (dsEtapa.Tables(0).Rows(0).Item("EstadoE7") = "T" And Left(Request("id"), 6) = "040407") Then
            btnGuardar.Enabled = False

            btnagregarReferencia.Enabled = False
            btnGuardarRecomendacion.Enabled = False
            btnGuardarvalidacion.Enabled = False
            btnGuardarrevision.Enabled = False


        End If

    End Sub

    ''' <summary>
    ''' Order matters. Each dropdown is filled before the loader that sets its SelectedValue: impact
    ''' and comparison lists before the analysis, priorities before recommendations, and cargos
    ''' before validation. Otherwise a stored selection has no item to match.
    ''' </summary>
    Public Sub CargarInformacionHallazgo()

        LlenarCalificaciondeImpacto()

        'llenar la lista de estandares de comparacion

        LlenarEstandaresComparacion()

        'llenar los escenarios, areas, agentes , vulnerabilidades y activos

        LLenarEscenariosdondeSepuedePresentarAmenaza()
        LLenarAreasdondeSepuedePresentarAmenaza()
        LLenarAgentesGeneradoresporAmenaza()
        LLenarVulnerabilidadesporAmenaza()
        LLenarActivosImpactadosporAmenaza()

        'traer la calificacion de resultado de proteccion existente y riesgo residual
        CargarDatosPEyRRAmenaza()

        'llenar los datos del analisis del hallazgo
        CargarDatosAnalisisDelHallazgo()

        LlenarPrioridaddeRecomendacion()

        LlenarDatosRecomendacionesHallazgos()

        LlenarDatosReferenciasHallazgos()
        'llenar los cargos y funcionarios
        LlenarCargos()


        CargarDatosvalidacionDelHallazgo()
        CargarDatosrevisionDelHallazgo()
    End Sub

    ''' <summary>
    ''' Loads the study through the service-locator DAO and fills the study and company labels. The
    ''' String argument from Request is converted to the Integer parameter implicitly.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)

        'Trae el nombre de la empresa y del estudio
        Dim daoGestion As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dao As New DaoEmpresa
        Dim esEjemplo As Integer
        Dim ds As DsEstudio

        ds = daoGestion.CargarEstudio(idEstudio)


        ' Reads row 0 of TblEstudio, so the study must exist.
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio

        ' When EmpresaEjemplo returns a value above 0, the company label becomes
        ' "<nombreEmpresa>-<lblEjemplo text>". Otherwise it shows the company name alone.
        esEjemplo = CInt(dao.EmpresaEjemplo(Request("idEmpresa")))

        If esEjemplo > 0 Then

            lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa & "-" & String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEjemplo")))

        Else

            lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

        End If


    End Sub

    ''' <summary>
    ''' Binds the existing-protection and residual-risk results for this study and amenaza, and
    ''' hides the grid when no rows come back. idAmenaza is passed here as the raw request string.
    ''' </summary>
    Protected Sub CargarDatosPEyRRAmenaza()

        Dim DaoAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenazaControl
        Dim ds = DaoAmenaza.ResultadoProteccionExistenteYRiesgoResidualparaAmenazaenHallazgos(CInt(Request("idEstudio")), Request("idAmenaza"))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaAmenaza.Visible = False
        Else
            gvListaAmenaza.DataSource = ds.Tables(0)
            gvListaAmenaza.DataBind()
            gvListaAmenaza.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' Colours data rows only. Cell 3 follows the hidden label lblColorRI and cell 8 follows
    ''' lblColorRR, so these indexes depend on the grid's column order in the markup.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound


        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim RiesgoInherente As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim ResultadoRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)
            Dim colorRiesgoInherente As String = RiesgoInherente.Text

            ' Only the exact texts "rojo", "amarillo", "naranja" and "verde" change the cell. Any
            ' other text leaves it unstyled. Green gets white text and the other colours get black
            ' text.
            Select Case colorRiesgoInherente

                Case "rojo"
                    e.Row.Cells(3).BackColor = Color.Red
                    e.Row.Cells(3).ForeColor = Color.Black

                Case "amarillo"
                    e.Row.Cells(3).BackColor = Color.Yellow
                    e.Row.Cells(3).ForeColor = Color.Black

                Case "naranja"
                    e.Row.Cells(3).BackColor = Color.Orange
                    e.Row.Cells(3).ForeColor = Color.Black

                Case "verde"

                    e.Row.Cells(3).BackColor = Color.Green
                    e.Row.Cells(3).ForeColor = Color.White


            End Select

            Dim colorResultadoRR As String = ResultadoRR.Text

            Select Case colorResultadoRR

                Case "rojo"
                    e.Row.Cells(8).BackColor = Color.Red
                    e.Row.Cells(8).ForeColor = Color.Black

                Case "amarillo"
                    e.Row.Cells(8).BackColor = Color.Yellow
                    e.Row.Cells(8).ForeColor = Color.Black

                Case "naranja"
                    e.Row.Cells(8).BackColor = Color.Orange
                    e.Row.Cells(8).ForeColor = Color.Black

                Case "verde"

                    e.Row.Cells(8).BackColor = Color.Green
                    e.Row.Cells(8).ForeColor = Color.White


            End Select

        End If

    End Sub

    ''' <summary>
    ''' The five amenaza loaders share one pattern: an audDaoHallazgos query by (idEstudio,
    ''' idAmenaza), a bind to the first table, and a hidden grid when the table is empty. CInt
    ''' throws on a missing or non-numeric id.
    ''' </summary>
    Protected Sub LLenarEscenariosdondeSepuedePresentarAmenaza()
        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarEscenariosporAmenaza(CInt(Request("idEstudio")), CInt(Request("idAmenaza")))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaEscenarios.Visible = False
        Else
            gvListaEscenarios.DataSource = ds.Tables(0)
            gvListaEscenarios.DataBind()
            gvListaEscenarios.Visible = True
        End If

    End Sub

    Protected Sub LLenarAreasdondeSepuedePresentarAmenaza()

        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarAreasporAmenaza(CInt(Request("idEstudio")), CInt(Request("idAmenaza")))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaAreas.Visible = False
        Else
            gvListaAreas.DataSource = ds.Tables(0)
            gvListaAreas.DataBind()
            gvListaAreas.Visible = True
        End If

    End Sub

    Protected Sub LLenarAgentesGeneradoresporAmenaza()

        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarAgentesGeneradoresporAmenaza(CInt(Request("idEstudio")), CInt(Request("idAmenaza")))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaAgentes.Visible = False
        Else
            gvListaAgentes.DataSource = ds.Tables(0)
            gvListaAgentes.DataBind()
            gvListaAgentes.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Unlike the other loaders, this one shows lblNoVulnerabilities with the "lblNoExiste"
    ''' resource text when the table is empty, and hides it when rows exist.
    ''' </summary>
    Protected Sub LLenarVulnerabilidadesporAmenaza()

        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarVulnerabilidadesporAmenaza(CInt(Request("idEstudio")), CInt(Request("idAmenaza")))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaVulnerabilidades.Visible = False
            lblNoVulnerabilidades.Text = CStr(GetGlobalResourceObject("idioma", "lblNoExiste"))
            lblNoVulnerabilidades.Visible = True
        Else
            gvListaVulnerabilidades.DataSource = ds.Tables(0)
            gvListaVulnerabilidades.DataBind()
            gvListaVulnerabilidades.Visible = True
            lblNoVulnerabilidades.Visible = False
        End If

    End Sub

    Protected Sub LLenarActivosImpactadosporAmenaza()

        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarActivosImpactadosporAmenaza(CInt(Request("idEstudio")), CInt(Request("idAmenaza")))

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaActivos.Visible = False
        Else
            gvListaActivos.DataSource = ds.Tables(0)
            gvListaActivos.DataBind()
            gvListaActivos.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the impact-rating list with Descripcion as text and idPrioridad as value. The empty
    ''' string is passed as the DAO filter argument.
    ''' </summary>
    Public Sub LlenarCalificaciondeImpacto()
        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarPrioridadCalificacionImpacto("")


        drpCalificacionesImpacto.DataSource = ds.Tables(0)
        drpCalificacionesImpacto.DataTextField = "Descripcion"
        drpCalificacionesImpacto.DataValueField = "idPrioridad"

        drpCalificacionesImpacto.DataBind()
        adicionaVacioADropDownSeleccione(drpTipoEstandarComparacion)
    End Sub

    ''' <summary>
    ''' Binds the comparison standards before calling adicionaVacioADropDownSeleccione, because
    ''' DataBind replaces the list's items and would discard anything added earlier.
    ''' </summary>
    Public Sub LlenarEstandaresComparacion()
        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarEstandarComparacion("")


        drpTipoEstandarComparacion.DataSource = ds.Tables(0)
        drpTipoEstandarComparacion.DataTextField = "descripcion"
        drpTipoEstandarComparacion.DataValueField = "idEstandarComparacion"

        drpTipoEstandarComparacion.DataBind()
        adicionaVacioADropDownSeleccione(drpTipoEstandarComparacion)
    End Sub
    ''' <summary>
    ''' No extra entry is added here, so the first priority is selected until the user or an EDITAR
    ''' command changes it.
    ''' </summary>
    Public Sub LlenarPrioridaddeRecomendacion()
        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarprioridadRecomendaciones("")


        drpPrioridadRecomendacion.DataSource = ds.Tables(0)
        drpPrioridadRecomendacion.DataTextField = "descripcion"
        drpPrioridadRecomendacion.DataValueField = "idPrioridadRecomendacion"

        drpPrioridadRecomendacion.DataBind()

    End Sub

    ''' <summary>
    ''' Loads the hallazgo by id prefix, study and idHallazgo, with the five remaining filters
    ''' empty, and reads row 0. The id label shows as "&lt;lblid text&gt;: &lt;idHallazgo&gt;".
    ''' </summary>
    Public Sub CargarDatosAnalisisDelHallazgo()
        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarDatosHallazgos(Left(Request("id"), 6), CInt(Request("idEstudio")), Request("idHallazgo"), "", "", "", "", "")
        lblIdHallazgo.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblid") & ": " & ds.Tables(0).Rows(0).Item("idHallazgo")))
        lblDescripcionHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("descripcionHallazgo"))
        Select Case Left(Request("id"), 6)

            ' In this variant the editable fields are filled only when detalleHallazgo, causas and
            ' DescripcionImpacto are all non-null. If any is null, every field keeps its current
            ' value.
            Case "040405"
                lblTipoHallazgo.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblHallazgosControlInterno")))
                If (ds.Tables(0).Rows(0).Item("detalleHallazgo") IsNot DBNull.Value) And (ds.Tables(0).Rows(0).Item("causas") IsNot DBNull.Value) And (ds.Tables(0).Rows(0).Item("DescripcionImpacto") IsNot DBNull.Value) Then

                    txtCausasHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("causas"))
                    txtdetalleHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("detalleHallazgo"))
                    txtDescripcionImpacto.Text = CStr(ds.Tables(0).Rows(0).Item("DescripcionImpacto"))
                    ' An idImpacto or idEstandarComparacion of 0 or less leaves the dropdown on
                    ' its default item. Example: idImpacto 0 keeps the first rating selected.
                    If ds.Tables(0).Rows(0).Item("idImpacto") > 0 Then
                        drpCalificacionesImpacto.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idImpacto"))
                    End If

                    If ds.Tables(0).Rows(0).Item("idEstandarComparacion") > 0 Then
                        drpTipoEstandarComparacion.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idEstandarComparacion"))
                    End If


                    txtEstandarComparacion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcionEstandarComparacion"))

                End If

            ' In the "040406" and "040407" variants, causas is always loaded and made read-only.
            ' Only detalleHallazgo and DescripcionImpacto decide whether the remaining fields are
            ' filled.
            Case "040406"

                lblTipoHallazgo.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblHallazgosPruebasCumplimiento")))

                txtCausasHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("causas"))
                ' ReadOnly stops the user from editing causas, but btnGuardar still sends the
                ' textbox's value to the save call.
                txtCausasHallazgo.ReadOnly = True
                If (ds.Tables(0).Rows(0).Item("detalleHallazgo") IsNot DBNull.Value) And (ds.Tables(0).Rows(0).Item("DescripcionImpacto") IsNot DBNull.Value) Then

                    txtdetalleHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("detalleHallazgo"))
                    txtDescripcionImpacto.Text = CStr(ds.Tables(0).Rows(0).Item("DescripcionImpacto"))
                    If ds.Tables(0).Rows(0).Item("idImpacto") > 0 Then
                        drpCalificacionesImpacto.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idImpacto"))
                    End If


                    If ds.Tables(0).Rows(0).Item("idEstandarComparacion") > 0 Then
                        drpTipoEstandarComparacion.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idEstandarComparacion"))
                    End If


                    txtEstandarComparacion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcionEstandarComparacion"))


                End If

            Case "040407"
                lblTipoHallazgo.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblHallazgosPruebasSustantivas")))
                txtCausasHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("causas"))
                txtCausasHallazgo.ReadOnly = True
                If (ds.Tables(0).Rows(0).Item("detalleHallazgo") IsNot DBNull.Value) And (ds.Tables(0).Rows(0).Item("DescripcionImpacto") IsNot DBNull.Value) Then
                    txtDescripcionImpacto.Text = CStr(ds.Tables(0).Rows(0).Item("DescripcionImpacto"))
                    txtdetalleHallazgo.Text = CStr(ds.Tables(0).Rows(0).Item("detalleHallazgo"))
                    If ds.Tables(0).Rows(0).Item("idImpacto") > 0 Then
                        drpCalificacionesImpacto.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idImpacto"))
                    End If


                    If ds.Tables(0).Rows(0).Item("idEstandarComparacion") > 0 Then
                        drpTipoEstandarComparacion.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idEstandarComparacion"))
                    End If


                    txtEstandarComparacion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcionEstandarComparacion"))


                End If

        End Select

    End Sub

    ''' <summary>
    ''' Saves the analysis with GuardarAnalisisdeHallazgoControlInterno for all three variants,
    ''' using the session user and today's date. It then reloads all page data so grids and
    ''' selections show the stored values. Any exception, including CInt on an empty impact
    ''' selection, is shown in lblExito.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try
            Dim dao As New audDaoHallazgos
            dao.GuardarAnalisisdeHallazgoControlInterno(txtCausasHallazgo.Text, CInt(drpCalificacionesImpacto.SelectedValue), txtDescripcionImpacto.Text, drpTipoEstandarComparacion.SelectedValue, txtEstandarComparacion.Text, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Today, CInt(Request("idHallazgo")), txtdetalleHallazgo.Text)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
            lblExito.Visible = True
            CargarInformacionHallazgo()

        Catch ex As Exception
            lblExito.Text = ex.Message
            lblExito.Visible = True

        End Try
    End Sub


    ''' <summary>
    ''' TxtIdRecomendacion decides between insert and update. When empty, id 0 is sent for a new
    ''' row; otherwise the id set by the EDITAR command is sent. Example: after EDITAR on row 12 the
    ''' field holds "12", the save updates 12, and the field is then cleared so the next save
    ''' inserts.
    ''' </summary>
    Protected Sub btnGuardarRecomendacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarRecomendacion.Click
        Try

            Dim dao As New audDaoRecomendacionesHallazgos

            If TxtIdRecomendacion.Text = "" Then
                dao.GuardarRecomendacionHallazgoAuditoria(0, CInt(Request("idHallazgo")), txtRecomendacion.Text, txtDetalleRecomendacion.Text, CInt(drpPrioridadRecomendacion.SelectedValue), CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")))
                ' Only inserts refresh the stage-8 menu options.
                ActualizaropcionesEtapa8()

            Else

                dao.GuardarRecomendacionHallazgoAuditoria(TxtIdRecomendacion.Text, CInt(Request("idHallazgo")), txtRecomendacion.Text, txtDetalleRecomendacion.Text, CInt(drpPrioridadRecomendacion.SelectedValue), CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")))

            End If

            ' The form is cleared and the grid rebound after both insert and update, so a saved
            ' edit does not stay tied to its id.
            txtRecomendacion.Text = ""
            txtDetalleRecomendacion.Text = ""
            TxtIdRecomendacion.Text = ""
            LlenarDatosRecomendacionesHallazgos()
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
            lblExito.Visible = True
        Catch ex As Exception
            lblExito.Text = ex.Message
            lblExito.Visible = True

        End Try
    End Sub

    ''' <summary>
    ''' Maps the id prefix to three fixed menu codes. When the plan-tracking row reports Activo =
    ''' True, it activates one option, deactivates the other, and rebuilds the master menu so this
    ''' response shows the change. With an unknown prefix all three codes stay empty strings.
    ''' </summary>
    Public Sub ActualizaropcionesEtapa8()
        Dim idsubetapa As String = ""
        Dim idsubetapaInactiva As String = ""
        Dim id As String = ""

        If Left(Request("id"), 6) = "040405" Then
            idsubetapa = "0404080101"
            idsubetapaInactiva = "0404080102"
            id = "040408010302"

        ElseIf Left(Request("id"), 6) = "040406" Then
            idsubetapa = "0404080201"
            idsubetapaInactiva = "0404080202"
            id = "040408020302"
        ElseIf Left(Request("id"), 6) = "040407" Then
            idsubetapa = "0404080301"
            idsubetapaInactiva = "0404080302"
            id = "040408030302"
        End If

        Dim daoPlanSeguimiento As New audDaoPlanSeguimiento

        Dim dsPlanSeguimiento As DataSet = daoPlanSeguimiento.consultarEstadoPlaneacionparaInactivar(idsubetapa, CInt(Request("idEstudio")))

        ' Reads row 0, so consultarEstadoPlaneacionparaInactivar must return at least one row for
        ' the code.
        If dsPlanSeguimiento.Tables(0).Rows(0).Item("Activo") = True Then


            daoSiteMap.ActivarOpcionMenu(idsubetapa, CInt(Request("idEstudio")), True, idsubetapa)
            daoSiteMap.ActivarOpcionMenu(idsubetapaInactiva, CInt(Request("idEstudio")), False, id)



        End If

        ' The menu is rebuilt on this postback because Page_Load builds it only on the first
        ' request.
        Dim MasterDetalle As EncabezadoAudap = Me.Master

        Dim menu As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        MasterDetalle.CargarMenu("0404", 8, menu, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
    End Sub

    ''' <summary>
    ''' The empty string asks for every recommendation of the hallazgo, while the EDITAR command
    ''' passes an id to fetch one. lblNoRecomendaciones is only ever hidden here, so on an empty
    ''' result its visibility stays at whatever it already was.
    ''' </summary>
    Private Sub LlenarDatosRecomendacionesHallazgos()
        Dim dao As New audDaoRecomendacionesHallazgos

        Dim ds As DataSet = dao.ConsultarrecomendacionesHallazgos(Request("idHallazgo"), "")


        If ds.Tables(0).Rows.Count <= 0 Then

            gvListaRecomendaciones.Visible = False

        Else

            gvListaRecomendaciones.DataSource = ds.Tables(0)
            gvListaRecomendaciones.DataBind()
            gvListaRecomendaciones.Visible = True
            lblNoRecomendaciones.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' CommandArgument carries the recommendation id. EDITAR copies the row into the form and sets
    ''' TxtIdRecomendacion so the next save updates it. ELIMINAR deletes the row and rebinds the
    ''' grid. ExceptionLogicaNegocio is caught with no action, and other exception types are not
    ''' caught here.
    ''' </summary>
    Protected Sub gvListaRecomendaciones_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaRecomendaciones.RowCommand

        Try
            If e.CommandName = "EDITAR" Then

                TxtIdRecomendacion.Text = CStr(e.CommandArgument)
                Dim dao As New audDaoRecomendacionesHallazgos
                Dim ds As DataSet = dao.ConsultarrecomendacionesHallazgos(Request("idHallazgo"), CStr(e.CommandArgument))
                txtRecomendacion.Text = CStr(ds.Tables(0).Rows(0).Item("descripcion"))
                ' The stored idPrioridad must exist in drpPrioridadRecomendacion, which was filled
                ' on the first load and kept through view state.
                drpPrioridadRecomendacion.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idPrioridad"))
                txtDetalleRecomendacion.Text = CStr(ds.Tables(0).Rows(0).Item("detalle"))


            ElseIf e.CommandName = "ELIMINAR" Then

                Dim IdRecomendacion As Integer = CInt(e.CommandArgument)

                Dim dao As New audDaoRecomendacionesHallazgos

                dao.EliminarRecomendacion(IdRecomendacion)



                LlenarDatosRecomendacionesHallazgos()


            End If

        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub


    ''' <summary>
    ''' "Magnetico" switches the input to the file-upload control; any other medio uses the text
    ''' reference. Both validators and the success label are hidden on every change.
    ''' </summary>
    Protected Sub drpMedio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpMedio.SelectedIndexChanged

        If drpMedio.SelectedValue = "Magnetico" Then

            MyFile.Visible = True
            txtReferencia.Visible = False

        Else

            MyFile.Visible = False
            txtReferencia.Visible = True

        End If

        rfvRefPapel.Visible = False
        rfvMyFile.Visible = False
        lblExito.Visible = False

    End Sub

    ''' <summary>
    ''' Adds a paper reference either as an uploaded file (medio "Magnetico") or as text. Every
    ''' exception, including the two thrown on purpose below, is shown in lblExito. The grid is
    ''' rebound at the end of every successful path, so text saves rebind it twice.
    ''' </summary>
    Protected Sub btnagregarReferencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnagregarReferencia.Click


        Try
            Dim dao As New audDaoReferenciasHallazgos
            If drpMedio.SelectedValue = "Magnetico" Then

                Dim pathSave As String = Server.MapPath("~/RefPapelesHallazgos")
                ' Path.GetFileName drops any client-side folder. Example: an upload named
                ' "C:\docs\acta.pdf" is saved as "<app>\RefPapelesHallazgos\acta.pdf", and only
                ' "acta.pdf" is stored as the reference.
                Dim savePath = pathSave & "\" & Path.GetFileName(MyFile.PostedFile.FileName)
                ' The type check and the existing-name check both run before SaveAs, so a rejected
                ' upload never writes to disk.
                If Not EsArchivoPermitido(savePath) Then Throw New InvalidOperationException("Tipo de archivo no permitido.")
                If File.Exists(savePath) Then Throw New InvalidOperationException(CStr(GetGlobalResourceObject("idioma", "existeArchivoIgualNombre")))
                MyFile.PostedFile.SaveAs(savePath)

                dao.GuardarReFerenciaHallazgoAuditoria(CInt(Request("idHallazgo")), drpMedio.SelectedValue, Path.GetFileName(MyFile.PostedFile.FileName))
                ' The upload path keeps medio on "Magnetico" and shows no success message; only
                ' the refreshed grid reflects the new row.
                drpMedio.SelectedValue = "Magnetico"
                rfvRefPapel.Visible = False
                rfvMyFile.Visible = True

            Else
                ' A non-empty txtidReferencia means the user chose EDITAR on a text reference, so
                ' that row is updated and the id cleared. Otherwise a new text reference is
                ' inserted.
                If txtidReferencia.Text <> "" Then
                    dao.ActualizarReFerenciaHallazgoAuditoria(CInt(txtidReferencia.Text), drpMedio.SelectedValue, txtReferencia.Text)
                    txtidReferencia.Text = ""
                    txtReferencia.Text = ""
                    LlenarDatosReferenciasHallazgos()
                    lblExito.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
                    lblExito.Visible = True
                Else
                    dao.GuardarReFerenciaHallazgoAuditoria(CInt(Request("idHallazgo")), drpMedio.SelectedValue, txtReferencia.Text)
                    txtReferencia.Text = ""
                    LlenarDatosReferenciasHallazgos()
                    lblExito.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
                    lblExito.Visible = True
                End If

                rfvRefPapel.Visible = True
                rfvMyFile.Visible = False
            End If

            LlenarDatosReferenciasHallazgos()
        Catch ex As Exception
            lblExito.Text = ex.Message
            lblExito.Visible = True


        End Try
    End Sub

    ''' <summary>
    ''' Binds the references and, per row, shows the view link for "Magnetico" rows and the edit
    ''' link for other rows.
    ''' </summary>
    Private Sub LlenarDatosReferenciasHallazgos()
        Dim dao As New audDaoReferenciasHallazgos
        Dim dt As DataTable = dao.ConsultarReferenciasHallazgos(CInt(Request("idHallazgo")), "").Tables(0)

        If dt.Rows.Count <= 0 Then

            gvListaReferencias.Visible = False

        Else

            gvListaReferencias.DataSource = dt
            gvListaReferencias.DataBind()
            gvListaReferencias.Visible = True
            lblNoReferencias.Visible = False

            ' Grid row i is matched to DataTable row i, which holds only while the grid shows
            ' every row in the DataTable's order, with no paging or sorting.
            For index = 0 To gvListaReferencias.Rows.Count - 1

                If dt.Rows(index).Item("medio") = "Magnetico" Then
                    Dim lnkVerReferencias As LinkButton = CType(gvListaReferencias.Rows(index).Cells(2).FindControl("lnkVerref"), LinkButton)
                    Dim lnkEditarref As LinkButton = CType(gvListaReferencias.Rows(index).Cells(2).FindControl("lnkEditarref"), LinkButton)
                    lnkVerReferencias.Visible = True
                    lnkEditarref.Visible = False
                Else

                    Dim lnkVerReferencias As LinkButton = CType(gvListaReferencias.Rows(index).Cells(2).FindControl("lnkVerref"), LinkButton)
                    Dim lnkEditarref As LinkButton = CType(gvListaReferencias.Rows(index).Cells(2).FindControl("lnkEditarref"), LinkButton)
                    lnkVerReferencias.Visible = False
                    lnkEditarref.Visible = True
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Binds every cargo of the company (both filters empty) and then loads the funcionarios of the
    ''' selected cargo, which after binding is the first one. When the company has no cargos,
    ''' neither list changes.
    ''' </summary>
    Public Sub LlenarCargos()
        Dim daoCargos As New DaoCargo
        Dim ds As DsCargo = daoCargos.ConsultarCargoPoridEmpresa(CInt(Request("idEmpresa")), "", "")
        If ds.Tables(0).Rows.Count > 0 Then
            drpCargos.DataSource = ds
            drpCargos.DataTextField = ds.TblCargo.nombreCargoColumn.ColumnName
            drpCargos.DataValueField = ds.TblCargo.idCargoColumn.ColumnName
            drpCargos.DataBind()
            LlenarFuncionariosPorCargo(CInt(drpCargos.SelectedValue))
        End If
    End Sub
    ''' <summary>
    ''' Binds the funcionarios of the given cargo, or empties the list when there are none, so a
    ''' funcionario never stays listed under a cargo it does not belong to.
    ''' </summary>
    Public Sub LlenarFuncionariosPorCargo(Cargo As Integer)
        Dim daoFun As New DaoFuncionario
        Dim ds As DsFuncionario = daoFun.ConsultarFuncionariosPorIdCargo(CInt(Cargo))
        If ds.Tables(0).Rows.Count > 0 Then
            drpFuncionarios.DataSource = ds
            drpFuncionarios.DataTextField = ds.TblFuncionario.nombreFuncionarioColumn.ColumnName
            drpFuncionarios.DataValueField = ds.TblFuncionario.idFuncionarioColumn.ColumnName
            drpFuncionarios.DataBind()

        Else
            drpFuncionarios.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Both branches reload funcionarios for the newly selected cargo. Choosing the first item also
    ''' clears the search textbox and shows it.
    ''' </summary>
    Protected Sub drpCargos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpCargos.SelectedIndexChanged

        If drpCargos.SelectedIndex = 0 Then
            txtbuscaCargos.Text = ""
            drpCargos.Visible = True
            txtbuscaCargos.Visible = True
            LlenarFuncionariosPorCargo(CInt(drpCargos.SelectedValue))
        Else
            drpCargos.Visible = True
            LlenarFuncionariosPorCargo(CInt(drpCargos.SelectedValue))
        End If

    End Sub

    ''' <summary>
    ''' ListItem equality compares Text and Value, and New ListItem(text) sets both to the text. A
    ''' numeric entry not already in the list is therefore added as an item with that text and
    ''' value. The last item whose Text equals the entry is then selected, or index 0 when none
    ''' matches. Example: "abc" that matches no item is not numeric, is not added, and selects index
    ''' 0.
    ''' </summary>
    Protected Sub txtbuscaCargos_TextChanged(sender As Object, e As EventArgs) Handles txtbuscaCargos.TextChanged
        Dim index As Integer = 0
        Dim flag As Integer = 0
        If Not drpCargos.Items.Contains(New ListItem(CStr(txtbuscaCargos.Text.Trim))) AndAlso IsNumeric(txtbuscaCargos.Text.Trim) Then

            drpCargos.Items.Add(CStr(txtbuscaCargos.Text.Trim))

        End If

        For index = 0 To drpCargos.Items.Count - 1
            If drpCargos.Items(index).Text = txtbuscaCargos.Text Then

                flag = index
            End If
        Next
        drpCargos.SelectedIndex = flag
        drpCargos.Visible = True
        txtbuscaCargos.Visible = False

    End Sub

    ''' <summary>
    ''' Opens cargo maintenance, carrying company, user, id and study in the query string together
    ''' with modulo=AR.
    ''' </summary>
    Protected Sub btnMantenimientoCargos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoCargos.Click
        Response.Redirect("~/Configuracion/ListarCargos.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR&idEstudio=" & Request("idEstudio"))
    End Sub

    Protected Sub btnMantenimientoFuncionarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoFuncionarios.Click
        Response.Redirect("~/Configuracion/ListarFuncionario.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&modulo=AR&idEstudio=" & Request("idEstudio"))
    End Sub

    ''' <summary>
    ''' Only the "ACO" result shows an editable observations box; btnGuardarvalidacion_Click
    ''' requires that text when "ACO" is chosen.
    ''' </summary>
    Protected Sub rbResultadosValidacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbResultadosValidacion.SelectedIndexChanged

        If rbResultadosValidacion.SelectedValue = "ACO" Then
            txtobservaciones.ReadOnly = False
            txtobservaciones.Visible = True
            lblObservacion.Visible = True
        Else
            txtobservaciones.ReadOnly = True
            txtobservaciones.Visible = False
            lblObservacion.Visible = False
        End If

    End Sub

    '20150314- Descripcion de cargo

    Public Sub LlenarCargosBuscadescripcion()
        ' Searches cargos with txtCriterio as the third (description) argument. With no match it
        ' shows the "lblNoExiste" message and falls back to the full list through LlenarCargos,
        ' which also reloads funcionarios.
        Dim daoCargos As New DaoCargo
        Dim ds As DsCargo = daoCargos.ConsultarCargoPoridEmpresa(CInt(Request("idEmpresa")), "", txtCriterio.Text)
        If ds.Tables(0).Rows.Count > 0 Then
            drpCargos.DataSource = ds
            drpCargos.DataTextField = ds.TblCargo.nombreCargoColumn.ColumnName
            drpCargos.DataValueField = ds.TblCargo.idCargoColumn.ColumnName
            drpCargos.DataBind()
            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False
        Else
            lblNoCargos.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            LlenarCargos()

        End If
    End Sub


    ''' <summary>
    ''' Same as the description search, but txtCriterio goes in the second (id) argument of
    ''' ConsultarCargoPoridEmpresa.
    ''' </summary>
    Public Sub LlenarCargosporid()
        Dim daoCargos As New DaoCargo
        Dim ds As DsCargo = daoCargos.ConsultarCargoPoridEmpresa(CInt(Request("idEmpresa")), txtCriterio.Text, "")
        If ds.Tables(0).Rows.Count = 0 Then
            lblNoCargos.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoCargos.Visible = True
            lblCodigoNoValido.Visible = False
            LlenarCargos()
        Else
            drpCargos.DataSource = ds
            drpCargos.DataTextField = ds.TblCargo.nombreCargoColumn.ColumnName
            drpCargos.DataValueField = ds.TblCargo.idCargoColumn.ColumnName
            drpCargos.DataBind()
            lblNoCargos.Visible = False
            lblCodigoNoValido.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' A criterion must be selected. "codigo" also requires numeric text; otherwise the
    ''' invalid-code message is shown and the full list restored. After a search, funcionarios are
    ''' reloaded because the selected cargo may have changed.
    ''' </summary>
    Protected Sub btnBuscarCargos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarCargos.Click


        If Not rblCriterio.SelectedValue = "descripcion" And Not rblCriterio.SelectedValue = "codigo" Then
            'debe uno y solo uno
            lblDebeSeleccionarCriterio.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblSeleccionCriterio")))
            lblDebeSeleccionarCriterio.Visible = True
        Else

            If rblCriterio.SelectedValue = "codigo" Then
                'CARGO

                If IsNumeric(txtCriterio.Text) Then

                    LlenarCargosporid()
                    'RE llenar
                    LlenarFuncionariosPorCargo(CInt(drpCargos.SelectedValue))
                    lblCodigoNoValido.Visible = False

                Else
                    lblCodigoNoValido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                    lblCodigoNoValido.Visible = True
                    lblNoCargos.Visible = False

                    LlenarCargos()
                End If

            ElseIf rblCriterio.SelectedValue = "descripcion" Then
                LlenarCargosBuscadescripcion()
                'RE llenar 
                LlenarFuncionariosPorCargo(CInt(drpCargos.SelectedValue))
            ElseIf rblCriterio.SelectedValue = "descripcion" And txtCriterio.Text = "" Then
                LlenarCargos()
            End If
            lblDebeSeleccionarCriterio.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the saved validation: date, result, observations for "ACO", cargo and funcionario.
    ''' drpCargos must already hold the stored idcargo. The funcionario list is reloaded for that
    ''' cargo before its funcionario is selected. With no saved validation, only the date label is
    ''' set, to today.
    ''' </summary>
    Public Sub CargarDatosvalidacionDelHallazgo()

        Dim dao As New audDaoValidacionHallazgo
        Dim ds = dao.ConsultarvalidacionHallazgo(CInt(Request("idHallazgo")), "")
        If ds.Tables(0).Rows.Count > 0 Then
            lblfechavalido.Text = CStr(ds.Tables(0).Rows(0).Item("fechavalidacion"))
            ' The stored result is trimmed, so trailing spaces do not stop it from matching the
            ' "ACO", "ASO" or "NA" items.
            rbResultadosValidacion.SelectedValue = Trim(CStr(ds.Tables(0).Rows(0).Item("idResultadoValidacion")))
            If Trim(ds.Tables(0).Rows(0).Item("idResultadoValidacion")) = "ACO" Then
                txtobservaciones.Text = CStr(ds.Tables(0).Rows(0).Item("observacionResultado"))
                txtobservaciones.Visible = True
                rbResultadosValidacion.SelectedValue = "ACO"

            ElseIf Trim(ds.Tables(0).Rows(0).Item("idResultadoValidacion")) = "ASO" Then

                rbResultadosValidacion.SelectedValue = "ASO"

            ElseIf Trim(ds.Tables(0).Rows(0).Item("idResultadoValidacion")) = "NA" Then

                rbResultadosValidacion.SelectedValue = "NA"

            End If
            drpCargos.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idcargo"))
            LlenarFuncionariosPorCargo(CInt(ds.Tables(0).Rows(0).Item("idcargo")))
            drpFuncionarios.SelectedValue = CStr(ds.Tables(0).Rows(0).Item("idFuncionario"))

        Else

            lblfechavalido.Text = CStr(Date.Today)

        End If
    End Sub

    ''' <summary>
    ''' Shows the review date, which is the stored fechaRevision or today, and the reviewer as
    ''' "&lt;idUsuario&gt;-&lt;nombreUsuario&gt;". The stored idSupervisor is used when it is above
    ''' 0; otherwise the session user is shown. Example: idSupervisor null or 0 shows the current
    ''' user as reviewer.
    ''' </summary>
    Public Sub CargarDatosrevisionDelHallazgo()

        Dim dao As New audDaoHallazgos
        Dim ds = dao.ConsultarDatosHallazgos(Left(Request("id"), 6), CInt(Request("idEstudio")), Request("idHallazgo"), "", "", "", "", "")

        Dim daoUsr As New DaoUsuario

        If ds.Tables(0).Rows.Count > 0 Then

            If ds.Tables(0).Rows(0).Item("fechaRevision") IsNot DBNull.Value Then
                lblfechaRevision.Text = CStr(ds.Tables(0).Rows(0).Item("fechaRevision"))
            Else
                lblfechaRevision.Text = CStr(Date.Today)
            End If

            If ds.Tables(0).Rows(0).Item("idSupervisor") IsNot DBNull.Value Then

                If ds.Tables(0).Rows(0).Item("idSupervisor") > 0 Then
                    Dim dsrevisor As DsUsuario = daoUsr.ConsultarUsuarioPoridUsuario(CInt(ds.Tables(0).Rows(0).Item("idSupervisor")))

                    lblSupervisorreviso.Text = dsrevisor.TblUsuario(0).idUsuario & "-" & dsrevisor.TblUsuario(0).nombreUsuario

                Else

                    Dim dsrevisor As DsUsuario = daoUsr.ConsultarUsuarioPoridUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
                    lblSupervisorreviso.Text = dsrevisor.TblUsuario(0).idUsuario & "-" & dsrevisor.TblUsuario(0).nombreUsuario

                End If
            Else

                Dim dsrevisor As DsUsuario = daoUsr.ConsultarUsuarioPoridUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
                lblSupervisorreviso.Text = dsrevisor.TblUsuario(0).idUsuario & "-" & dsrevisor.TblUsuario(0).nombreUsuario

            End If


        Else
            ' With no hallazgo row, the date falls back to today and the reviewer to the session
            ' user.
            lblfechaRevision.Text = CStr(Date.Today)
            Dim dao1 As New ConfiguracionEmpresa.DaoUsuario
            Dim dsperfiles As DataSet
            dsperfiles = dao1.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)


            Dim dsrevisor As DsUsuario = daoUsr.ConsultarUsuarioPoridUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
            lblSupervisorreviso.Text = dsrevisor.TblUsuario(0).idUsuario & "-" & dsrevisor.TblUsuario(0).nombreUsuario

        End If

    End Sub

    ''' <summary>
    ''' Saves the validation with today's date and the selected cargo and funcionario. For "ACO" an
    ''' empty observation blocks the save and shows the "lblObservacionobligatoria" message instead.
    ''' After a save the review panel is refreshed. CInt on an empty cargo or funcionario list
    ''' throws, and the message is shown in lblExitoValidacion.
    ''' </summary>
    Protected Sub btnGuardarvalidacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarvalidacion.Click
        Try

            Dim dao As New audDaoValidacionHallazgo
            If rbResultadosValidacion.SelectedValue = "ACO" Then
                If txtobservaciones.Text <> "" Then
                    dao.GuardarValidacionHallazgoAuditoria(CInt(Request("idHallazgo")), Date.Today, rbResultadosValidacion.SelectedValue, txtobservaciones.Text, CInt(drpCargos.SelectedValue), CInt(drpFuncionarios.SelectedValue))

                    CargarDatosrevisionDelHallazgo()
                    lblExitoValidacion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
                    lblExitoValidacion.Visible = True
                    lblObservacion.Text = ""
                Else
                    lblObservacion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblObservacionobligatoria")))
                End If
            Else
                lblObservacion.Text = ""
                dao.GuardarValidacionHallazgoAuditoria(CInt(Request("idHallazgo")), Date.Today, rbResultadosValidacion.SelectedValue, txtobservaciones.Text, CInt(drpCargos.SelectedValue), CInt(drpFuncionarios.SelectedValue))

                CargarDatosrevisionDelHallazgo()
                lblExitoValidacion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
                lblExitoValidacion.Visible = True


            End If


        Catch ex As Exception
            lblExitoValidacion.Text = ex.Message
            lblExitoValidacion.Visible = True

        End Try

    End Sub

    ''' <summary>
    ''' Records the session user as reviewer with today's date. Errors are shown in lblExito.
    ''' </summary>
    Protected Sub btnGuardarrevision_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarrevision.Click

        Try

            Dim dao As New audDaoHallazgos
            dao.GuardarRevisiondeHallazgoControlInterno(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Date.Today, CInt(Request("idHallazgo")))
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblExito")))
            lblExito.Visible = True


        Catch ex As Exception
            lblExito.Text = ex.Message
            lblExito.Visible = True

        End Try
    End Sub

    ''' <summary>
    ''' CommandArgument carries idReferencia. Only ExceptionLogicaNegocio is caught here, with no
    ''' action, so other errors are not caught in this handler.
    ''' </summary>
    Protected Sub gvListaReferencias_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaReferencias.RowCommand

        Try
            Dim dao As New audDaoReferenciasHallazgos
            If e.CommandName = "EDITAR" Then
                Dim dt As DataTable = dao.ConsultarReferenciasHallazgos(CInt(Request("idHallazgo")), CStr(e.CommandArgument)).Tables(0)
                ' The string converts to False, turning off AutoPostBack on drpMedio. The text
                ' input is forced visible because only non-"Magnetico" rows offer the edit link.
                drpMedio.AutoPostBack = "false"
                drpMedio.SelectedValue = CStr(dt.Rows(0).Item("Medio"))

                txtReferencia.Text = CStr(dt.Rows(0).Item("referencia"))
                ' Setting txtidReferencia makes the next btnagregarReferencia click update this
                ' reference instead of inserting one.
                txtidReferencia.Text = CStr(dt.Rows(0).Item("idReferencia"))
                txtReferencia.Visible = True
                MyFile.Visible = False

            End If


            If e.CommandName = "ELIMINAR" Then

                Dim pathSave As String = Server.MapPath("~/RefPapelesHallazgos")
                Dim dt As DataTable = dao.ConsultarReferenciasHallazgos(CInt(Request("idHallazgo")), CStr(e.CommandArgument)).Tables(0)
                ' For an uploaded file, the file is deleted from the folder before the database
                ' row. If that deletion raises an error, the handler exits before the row is
                ' deleted.
                If dt.Rows(0).Item("Medio") = "Magnetico" Then
                    Dim referenciafile As String = pathSave & "\" & Path.GetFileName(CStr(dt.Rows(0).Item("referencia")))
                    Kill(referenciafile)
                End If

                dao.eliminarReFerenciaHallazgoAuditoria(CInt(e.CommandArgument))
                LlenarDatosReferenciasHallazgos()

            End If

            If e.CommandName = "VER" Then

                Dim dt As DataTable = dao.ConsultarReferenciasHallazgos(CInt(Request("idHallazgo")), CStr(e.CommandArgument)).Tables(0)
                ' Sends the browser straight to the stored file under ~/RefPapelesHallazgos.
                Response.Redirect("~/RefPapelesHallazgos/" & dt.Rows(0).Item("referencia"))

            End If
        Catch ex As ExceptionLogicaNegocio


        End Try
    End Sub

    ''' <summary>
    ''' Turns btnAgregarToDos red when any note in the list has a trimmed estado of "P", and green
    ''' otherwise, including for an empty list. Consultor and idPerfil 17 get their own notes
    ''' through ConsultarnotasAuditor with the session user id; other profiles get
    ''' ConsultarnotasSupervisor. Example: estados "C", "P ", "C" give red, and the loop stops at
    ''' the second row.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim daoEN As New audDaoNotasauditor
        Dim dsE As DataSet

        Dim exToDos As Boolean = False
        Dim daoUsr As New DaoUsuario
        Dim dsPerfiles As DataSet
        dsPerfiles = daoUsr.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)


        If dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor _
         Or dsPerfiles.Tables(0).Rows(0).Item("idPerfil") = 17 Then

            dsE = daoEN.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dsE = daoEN.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If


        For Each dr As DataRow In dsE.Tables(0).Rows

            If Trim(dr.Item("estado")) = "P" Then
                exToDos = True
                Exit For
            End If

        Next

        If exToDos Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Opens the notes list for this study, company, id and user.
    ''' </summary>
    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
