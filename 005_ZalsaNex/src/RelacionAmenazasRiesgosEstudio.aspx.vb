Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.OracleDb
Imports System.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audVisitas
Imports Com.Alvozo.LogicaNegocio.audVisitas
Imports System.Web.UI.WebControls

''' <summary>
''' Lets a user link threats from a risk category's catalogue to a study and unlink them, using two
''' grids: gvListaAmenazasRiesgo holds the threats returned for the category and study, and
''' gvCategoriaAmenazaEstudio holds the threats already tied to the study. On first load the ids
''' come from the query string into labels, whose text then carries them across postbacks. Later
''' handlers read lblIdEstudio, lblIdEmpresa and lblIdCategoriaRiesgo, so those labels must be
''' filled before any button is used. Each assign or unassign button builds a DsRiesgoAmenazaEstudio
''' from grid rows and sends it to the stage-two service. It then rebinds both grids and
''' recalculates the menu progress through ValidaCategoriaRiesgoSinAmenaza.
''' </summary>
Public Class RelacionAmenazasRiesgosEstudio
    Inherits BasePage

    ''' <summary>
    ''' Scratch ids written inside the button loops; they are not kept between requests and, after a
    ''' loop, hold only the last row's values.
    ''' </summary>
    Dim idAmenaza As Integer
    Dim idRiesgoAmenaza As Integer
    Dim idRiesgoAmenazaEstudio As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs only on the first request; on postbacks the ids survive as label text and grid
        ' contents rather than being read again from the query string.
        If Not IsPostBack Then

            '--Etiqueta de los botones
            btnMantenimientoAmenazas.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMantenimientoAmenazas"), String))
            btnMantenimientoRelaciones.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMantenimientoRelaciones"), String))

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            '-----------------------------------------------------------
            ' idEstudio
            '-----------------------------------------------------------
            If Not IsNothing(Request("idEstudio")) Then
                ' This value can be replaced at the next step, because the category lookup writes
                ' the study id it finds into the same label.
                lblIdEstudio.Text = Request("idEstudio")
            End If

            If Not IsNothing(Request("IdEstudioCategoria")) Then
                lblIdEstudioCategoria.Text = Request("IdEstudioCategoria")
                ' Order matters: this call fills lblIdEstudio and lblIdCategoriaRiesgo, which the
                ' next four calls read. Label text is converted implicitly to Integer, so
                ' non-numeric text makes the call throw.
                ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(Me.lblIdEstudioCategoria.Text)
                LlenarRelacionAmenazasCategoria(Me.lblIdCategoriaRiesgo.Text)
                LlenarRiesgoAmenazaEstudio(Me.lblIdEstudio.Text, Me.lblIdCategoriaRiesgo.Text)
                ' An empty limit lets the menu range end at the later of the last finished menu
                ' and "04040305" instead of a fixed code.
                ValidaCategoriaRiesgoSinAmenaza("")

                ' Without IdEstudioCategoria neither grid is bound and the names stay empty; the
                ' menu below is still loaded from whatever ids the labels hold.
                CargarEstudio(Me.lblIdEstudio.Text)
            End If

            '----------------------------------------------------------------------------
            '-----Cargar el menu principal 
            '----------------------------------------------------------------------------
            Dim audap As EncabezadoAudap = Me.Master

            'Inicializacion de la informacion URL
            Dim liga As String
            ' Same query string that ValidaCategoriaRiesgoSinAmenaza builds, so both menu loads
            ' link with identical parameters.
            liga = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text

            ' ValidaCategoriaRiesgoSinAmenaza has already loaded the menu once on this request;
            ' this second load also sets the breadcrumb path for code "04040304".
            audap.CargarMenu("0404", 6, liga, lblIdEstudio.Text, lblIdEmpresa.Text)
            audap.RutaPagina("04040304", liga)
            '---------------------------------------------------------------------------

            Permisos()

        End If

    End Sub

    ''' <summary>
    ''' Disables the four assign and unassign buttons when either check matches. Both checks can
    ''' disable them, and neither enables them again. Each query reads row 0 without a row count
    ''' check, so an empty result throws.
    ''' </summary>
    Private Sub Permisos()
        Dim daoCierre As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        ' Reads idEstudio from the request, not from lblIdEstudio, so it depends on the query
        ' string even when the label was filled from the category lookup.
        Dim arregloEstadoEtapas As DataSet = daoCierre.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        ' A value of "T" in the EstadoE5 column marks the stage as closed, and from then on the
        ' relations can't be changed.
        If arregloEstadoEtapas.Tables(0).Rows(0).Item("EstadoE5") = "T" Then 'se cerró
            btnAsignarAmenaza.Enabled = False
            btnAsignarAmenazaTodas.Enabled = False
            btnDesasignarAmenaza.Enabled = False
            btnDesasignarAmenazaTodas.Enabled = False
        End If

        Dim daoCon As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dtPerfil As DataSet = daoCon.PerfilUsuario(sesionUsuario.IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)
        Dim idPerfil As Object = dtPerfil.Tables(0).Rows(0).Item("idPerfil")
        ' The profile id is compared, late bound, against two enum members and the literals 17 and
        ' 6; a match with any of the four blocks editing.
        If (idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6) Then
            Me.btnAsignarAmenaza.Enabled = False
            Me.btnAsignarAmenazaTodas.Enabled = False
            Me.btnDesasignarAmenaza.Enabled = False
            Me.btnDesasignarAmenazaTodas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resolves the study and category from the study-category id using only the first row
    ''' returned, so an empty result throws. The name label joins the id and description, for
    ''' example category 3 with description "Fuego" shows "3-Fuego".
    ''' </summary>
    Public Sub ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(ByVal idEstudioCategoria As Integer)
        Dim gestionRiesgosServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsDatosCategoria As DsRiesgoAmenazaEstudio

        dsDatosCategoria = gestionRiesgosServ.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(idEstudioCategoria)
        lblIdEstudio.Text = dsDatosCategoria.TblRiesgoAmenazaEstudio.Item(0).idEstudio
        lblIdCategoriaRiesgo.Text = dsDatosCategoria.TblRiesgoAmenazaEstudio.Item(0).idCategoriaRiesgo
        lblNombreCategoria.Text = CStr(dsDatosCategoria.TblRiesgoAmenazaEstudio.Item(0).idCategoriaRiesgo) + "-" + dsDatosCategoria.TblRiesgoAmenazaEstudio.Item(0).descripcionCategoria
    End Sub

    ''' <summary>
    ''' Fills the company and study names from the first row of the study record; an empty result
    ''' throws.
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        Dim gestionRiesgosServ As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsDatosEstudio As DsEstudio

        dsDatosEstudio = gestionRiesgosServ.CargarEstudio(idEstudio)

        Me.lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEmpresa
        Me.lblNombreEstudio.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEstudio

    End Sub

    ''' <summary>
    ''' Binds the threat catalogue for the category and study; with zero rows the grid is hidden and
    ''' the local "lblNoExisteRelacion" text is shown instead.
    ''' </summary>
    Private Sub LlenarRelacionAmenazasCategoria(ByVal IdCategoria As Integer)
        Dim dsRAmenaza As DsRiesgoAmenaza
        Dim configuracionServ As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        ' lblIdEstudio must already hold a numeric id, because CInt throws on empty or non-numeric
        ' text.
        dsRAmenaza = configuracionServ.ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(IdCategoria, CInt(lblIdEstudio.Text))

        If dsRAmenaza.Tables(0).Rows.Count <= 0 Then
            gvListaAmenazasRiesgo.Visible = False
            Me.lblNoRelacion.Text = String.Format(CType(Me.GetLocalResourceObject("lblNoExisteRelacion"), String))
            Me.lblNoRelacion.Visible = True
        Else
            gvListaAmenazasRiesgo.DataSource = dsRAmenaza
            gvListaAmenazasRiesgo.DataBind()
            gvListaAmenazasRiesgo.Visible = True
            Me.lblNoRelacion.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same binding as LlenarRelacionAmenazasCategoria, but it first sets each row's seleccion text
    ''' so that RowDataBound highlights one row. The marked row is the first row, in the order the
    ''' service returns them, whose idAmenaza is greater than the given id. For example, with ids 2,
    ''' 5, 7, 9 and a given id of 5, only 7 gets "True". If no id is greater, every row gets "False"
    ''' and nothing is highlighted.
    ''' </summary>
    Private Sub LlenarRelacionAmenazasCategoriaConIdAmenazaSel(ByVal IdCategoria As Integer, ByVal idAmenaza As Integer)
        Dim dsRAmenaza As DsRiesgoAmenaza
        Dim configuracionServ As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        dsRAmenaza = configuracionServ.ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(IdCategoria, CInt(lblIdEstudio.Text))

        If dsRAmenaza.Tables(0).Rows.Count <= 0 Then
            gvListaAmenazasRiesgo.Visible = False
            Me.lblNoRelacion.Text = String.Format(CType(Me.GetLocalResourceObject("lblNoExisteRelacion"), String))
            Me.lblNoRelacion.Visible = True
        Else

            Dim tbl As DsRiesgoAmenaza.TblRiesgoAmenazaRow
            Dim cont As Integer

            cont = 0
            ' cont counts how many rows have been marked, so at most one row per binding gets
            ' "True".
            For Each tbl In dsRAmenaza.TblRiesgoAmenaza
                If tbl.idAmenaza > idAmenaza Then
                    If cont = 0 Then
                        tbl.seleccion = "True"
                        cont = cont + 1
                    Else
                        tbl.seleccion = "False"
                    End If
                Else
                    tbl.seleccion = "False"
                End If
            Next

            gvListaAmenazasRiesgo.DataSource = dsRAmenaza
            gvListaAmenazasRiesgo.DataBind()
            gvListaAmenazasRiesgo.Visible = True
            Me.lblNoRelacion.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Colours a row from the hidden lblSeleccion text. "True" paints the first four cells light
    ''' blue and moves focus there, and "False" paints them white. Any other text leaves the default
    ''' style, which is what rows get when bound without the highlight step. The row must have at
    ''' least four cells.
    ''' </summary>
    Protected Sub gvListaAmenazasRiesgo_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAmenazasRiesgo.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSeleccion As Label = CType(e.Row.FindControl("lblSeleccion"), Label)

            If lblSeleccion.Text = "True" Then
                e.Row.Cells(0).BackColor = Color.LightBlue
                e.Row.Cells(1).BackColor = Color.LightBlue
                e.Row.Cells(2).BackColor = Color.LightBlue
                e.Row.Cells(3).BackColor = Color.LightBlue
                e.Row.Cells(0).Focus()
            Else
                If lblSeleccion.Text = "False" Then
                    e.Row.Cells(0).BackColor = Color.White
                    e.Row.Cells(1).BackColor = Color.White
                    e.Row.Cells(2).BackColor = Color.White
                    e.Row.Cells(3).BackColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the threats already assigned to the study within the category; with zero rows the grid
    ''' is hidden and the local "lblNoElemento" text is shown.
    ''' </summary>
    Private Sub LlenarRiesgoAmenazaEstudio(ByVal IdEstudio As Integer, ByVal IdCategoria As Integer)
        Dim dsRAE As DsRiesgoAmenazaEstudio
        Dim gestionServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        dsRAE = gestionServ.ConsultarAmenazaPoridEstudioAndidCategoria(IdEstudio, IdCategoria)

        If dsRAE.Tables(0).Rows.Count <= 0 Then
            gvCategoriaAmenazaEstudio.Visible = False
            lblNoAmenaza.Visible = True
            lblNoAmenaza.Text = String.Format(CType(Me.GetLocalResourceObject("lblNoElemento"), String))
        Else
            gvCategoriaAmenazaEstudio.DataSource = dsRAE
            gvCategoriaAmenazaEstudio.DataBind()
            gvCategoriaAmenazaEstudio.Visible = True
            lblNoAmenaza.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the full description of the threat whose checkbox changed. CheckedChanged fires on
    ''' both checking and unchecking, so unchecking also loads that row's description. The id comes
    ''' from the row's lblIdAmenaza label, found through the checkbox's naming container.
    ''' </summary>
    Protected Sub chkSeleccionarAmenaza_CheckedChanged(sender As Object, e As EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        chk.Focus()
        Dim row As GridViewRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblIdAmenaza As Label = CType(row.FindControl("lblIdAmenaza"), Label)
        Dim configuracionServ As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsDatosAmenaza As DsAmenaza

        lblIdAmenaza.Visible = False
        idAmenaza = CInt(lblIdAmenaza.Text)

        ' Uses only the first row returned; an unknown id with an empty result throws.
        dsDatosAmenaza = configuracionServ.CargarAmenaza(idAmenaza)
        txtDescripcionAmenaza.Text = dsDatosAmenaza.TblAmenaza.Item(0).detalleAmenaza


    End Sub

    Protected Sub chkDesmarcarAmenaza_CheckedChanged(sender As Object, e As EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim row As GridViewRow = CType(chk.NamingContainer, GridViewRow)
        Dim lblIdAmenaza As Label = CType(row.FindControl("lblIdAmenaza"), Label)

    End Sub

    ''' <summary>
    ''' Assigns the checked catalogue rows to the study in one service call. Each unchecked row sets
    ''' the no-selection message, and it is cleared again if at least one row was checked. So the
    ''' message stays only when nothing is checked, and in that case nothing is saved. With an empty
    ''' grid the loop never runs and no message or save happens.
    ''' </summary>
    Protected Sub btnAsignarAmenaza_Click(sender As Object, e As EventArgs) Handles btnAsignarAmenaza.Click
        Dim dsAmenazasEstudio As DsRiesgoAmenazaEstudio
        Dim row As GridViewRow
        Dim lblIdRiesgoAmenaza As Label
        Dim lblIdEstudioCategoria As Label
        Dim lblIdAmenaza As Label
        Dim chk As CheckBox
        Dim cont As Integer
        Dim contRel As Integer
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)

        lblNoSeleccion.Visible = False

        dsAmenazasEstudio = New DsRiesgoAmenazaEstudio
        cont = 0

        For Each row In gvListaAmenazasRiesgo.Rows
            chk = CType(row.FindControl("chkSeleccionarAmenaza"), CheckBox)

            If chk.Checked Then
                lblIdRiesgoAmenaza = CType(row.FindControl("lblIdRiesgoAmenaza"), Label)
                lblIdEstudioCategoria = CType(row.FindControl("lblIdEstudioCategoria"), Label)
                lblIdAmenaza = CType(row.FindControl("lblIdAmenaza"), Label)

                idRiesgoAmenaza = CInt(lblIdRiesgoAmenaza.Text)
                idAmenaza = CInt(lblIdAmenaza.Text)

                ' Rows are appended to an empty table, so index cont always points at the row just
                ' added.
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.AddTblRiesgoAmenazaEstudioRow(dsAmenazasEstudio.TblRiesgoAmenazaEstudio.NewTblRiesgoAmenazaEstudioRow)
                ' Zero key marks the relation as new; the service receives no existing relation id
                ' on assignment.
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenazaEstudio = 0
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenaza = idRiesgoAmenaza
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudio = CInt(lblIdEstudio.Text)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEmpresa = CInt(lblIdEmpresa.Text)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idAmenaza = idAmenaza
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idUsuario = sesionUsuario.IdUsuario

                cont = cont + 1
            Else
                lblNoSeleccion.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblNoSeleccion"), String))
                lblNoSeleccion.Visible = True
            End If
        Next

        ' The save and the rebinding run only when at least one row was checked, which also
        ' guarantees contRel - 1 below is a valid index.
        If cont <> 0 Then
            lblNoSeleccion.Visible = False
            Dim gestionServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

            Try
                gestionServ.GuardarAmenazasEstudio(dsAmenazasEstudio)
                lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblRelacionExito"), String))
                ' lblNoSeleccion was hidden just above, so a successful save shows the success
                ' text.
                If lblNoSeleccion.Visible = True Then
                    lblExito.Visible = False
                Else
                    lblNoSeleccion.Visible = False
                    lblExito.Visible = True
                End If
            Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
                lblExito.Visible = False
                lblNoSeleccion.Text = ex.Message
                lblNoSeleccion.Visible = True
            End Try

            'Para seleccionar la última amenaza asignada. 
            contRel = dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Count
            ' Rebinds the catalogue highlighting the row after the last checked threat, in grid
            ' order, using the rule in LlenarRelacionAmenazasCategoriaConIdAmenazaSel. This runs
            ' even when the save failed.
            LlenarRelacionAmenazasCategoriaConIdAmenazaSel(Me.lblIdCategoriaRiesgo.Text, dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(contRel - 1).idAmenaza)

            LlenarRiesgoAmenazaEstudio(Me.lblIdEstudio.Text, Me.lblIdCategoriaRiesgo.Text)

            ' Passing "04040304" makes the completed menu range end at this page's code when every
            ' category has a threat.
            ValidaCategoriaRiesgoSinAmenaza("04040304")

        End If

    End Sub

    ''' <summary>
    ''' Assigns every row of the catalogue grid, ignoring the checkboxes. If the grid has no rows
    ''' the dataset is empty but is still sent to the service. Its outcome decides which message
    ''' shows.
    ''' </summary>
    Protected Sub btnAsignarAmenazaTodas_Click(sender As Object, e As EventArgs) Handles btnAsignarAmenazaTodas.Click
        Dim dsAmenazasEstudio As DsRiesgoAmenazaEstudio
        Dim row As GridViewRow
        Dim lblIdRiesgoAmenaza As Label
        Dim lblIdEstudioCategoria As Label
        Dim lblIdAmenaza As Label
        Dim cont As Integer
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)

        lblNoSeleccion.Visible = False

        dsAmenazasEstudio = New DsRiesgoAmenazaEstudio
        cont = 0

        For Each row In gvListaAmenazasRiesgo.Rows
            lblIdRiesgoAmenaza = CType(row.FindControl("lblIdRiesgoAmenaza"), Label)
            lblIdEstudioCategoria = CType(row.FindControl("lblIdEstudioCategoria"), Label)
            lblIdAmenaza = CType(row.FindControl("lblIdAmenaza"), Label)

            idRiesgoAmenaza = CInt(lblIdRiesgoAmenaza.Text)
            idAmenaza = CInt(lblIdAmenaza.Text)

            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.AddTblRiesgoAmenazaEstudioRow(dsAmenazasEstudio.TblRiesgoAmenazaEstudio.NewTblRiesgoAmenazaEstudioRow)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenazaEstudio = 0
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenaza = idRiesgoAmenaza
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudio = CInt(lblIdEstudio.Text)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEmpresa = CInt(lblIdEmpresa.Text)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idAmenaza = idAmenaza
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idUsuario = sesionUsuario.IdUsuario

            cont = cont + 1
        Next

        Dim gestionServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Try
            gestionServ.GuardarAmenazasEstudio(dsAmenazasEstudio)
            lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblRelacionExito"), String))
            lblExito.Visible = True
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = ex.Message
            lblNoSeleccion.Visible = True
        End Try

        ' Rebinds without a highlighted row, unlike the single-selection assign.
        LlenarRelacionAmenazasCategoria(Me.lblIdCategoriaRiesgo.Text)

        LlenarRiesgoAmenazaEstudio(Me.lblIdEstudio.Text, Me.lblIdCategoriaRiesgo.Text)

        ValidaCategoriaRiesgoSinAmenaza("04040304")

    End Sub

    ''' <summary>
    ''' Removes the checked rows of the assigned grid, sending each row's existing relation key.
    ''' Unlike assignment, the service is called even when nothing is checked, with an empty
    ''' dataset. In that case the no-selection message stays visible and the success text is hidden.
    ''' idEmpresa is not filled on these rows, unlike the assign handlers.
    ''' </summary>
    Protected Sub btnDesasignarAmenaza_Click(sender As Object, e As EventArgs) Handles btnDesasignarAmenaza.Click
        Dim dsAmenazasEstudio As DsRiesgoAmenazaEstudio
        Dim row As GridViewRow
        Dim lblIdRiesgoAmenaza As Label
        Dim lblIdEstudioCategoria As Label
        Dim lblIdAmenaza As Label
        Dim lblIdRiesgoAmenazaEstudio As Label
        Dim chk As CheckBox
        Dim cont As Integer
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)

        lblNoSeleccion.Visible = False

        dsAmenazasEstudio = New DsRiesgoAmenazaEstudio
        cont = 0

        For Each row In gvCategoriaAmenazaEstudio.Rows
            chk = CType(row.FindControl("chkDesmarcarAmenaza"), CheckBox)

            If chk.Checked Then
                lblIdAmenaza = CType(row.FindControl("lblIdAmenaza"), Label)
                lblIdEstudioCategoria = CType(row.FindControl("lblIdEstudioCategoria"), Label)
                lblIdRiesgoAmenaza = CType(row.FindControl("lblIdRiesgoAmenaza"), Label)
                lblIdRiesgoAmenazaEstudio = CType(row.FindControl("lblIdRiesgoAmenazaEstudio"), Label)

                idAmenaza = CInt(lblIdAmenaza.Text)
                idRiesgoAmenaza = CInt(lblIdRiesgoAmenaza.Text)
                idRiesgoAmenazaEstudio = CInt(lblIdRiesgoAmenazaEstudio.Text)

                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.AddTblRiesgoAmenazaEstudioRow(dsAmenazasEstudio.TblRiesgoAmenazaEstudio.NewTblRiesgoAmenazaEstudioRow)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenazaEstudio = idRiesgoAmenazaEstudio
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudio = CInt(lblIdEstudio.Text)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idAmenaza = idAmenaza
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenaza = idRiesgoAmenaza
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
                dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idUsuario = sesionUsuario.IdUsuario

                cont = cont + 1

            Else
                lblNoSeleccion.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblNoSeleccion"), String))
                lblNoSeleccion.Visible = True
            End If
        Next

        ' Clearing the message when any row was checked lets the success text appear after the
        ' service call.
        If cont <> 0 Then
            lblNoSeleccion.Visible = False
        End If

        Dim gestionServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Try
            gestionServ.EliminarAmenazasEstudio(dsAmenazasEstudio)
            lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito"), String))
            If lblNoSeleccion.Visible = True Then
                lblExito.Visible = False
            Else
                lblNoSeleccion.Visible = False
                lblExito.Visible = True
            End If
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = ex.Message
            lblNoSeleccion.Visible = True
        End Try

        LlenarRelacionAmenazasCategoria(Me.lblIdCategoriaRiesgo.Text)
        LlenarRiesgoAmenazaEstudio(Me.lblIdEstudio.Text, Me.lblIdCategoriaRiesgo.Text)

        ValidaCategoriaRiesgoSinAmenaza("04040304")

    End Sub

    ''' <summary>
    ''' Removes every row of the assigned grid regardless of checkboxes, then clears any
    ''' no-selection message on success.
    ''' </summary>
    Protected Sub btnDesasignarAmenazaTodas_Click(sender As Object, e As EventArgs) Handles btnDesasignarAmenazaTodas.Click
        Dim dsAmenazasEstudio As DsRiesgoAmenazaEstudio
        Dim row As GridViewRow
        Dim lblIdRiesgoAmenaza As Label
        Dim lblIdEstudioCategoria As Label
        Dim lblIdAmenaza As Label
        Dim lblIdRiesgoAmenazaEstudio As Label
        Dim cont As Integer
        Dim sesionUsuario As Sesion = Session(WebCambios.DATOS_SESION)

        lblNoSeleccion.Visible = False
        dsAmenazasEstudio = New DsRiesgoAmenazaEstudio
        cont = 0

        For Each row In gvCategoriaAmenazaEstudio.Rows
            lblIdAmenaza = CType(row.FindControl("lblIdAmenaza"), Label)
            lblIdEstudioCategoria = CType(row.FindControl("lblIdEstudioCategoria"), Label)
            lblIdRiesgoAmenaza = CType(row.FindControl("lblIdRiesgoAmenaza"), Label)
            lblIdRiesgoAmenazaEstudio = CType(row.FindControl("lblIdRiesgoAmenazaEstudio"), Label)

            idAmenaza = CInt(lblIdAmenaza.Text)
            idRiesgoAmenaza = CInt(lblIdRiesgoAmenaza.Text)
            idRiesgoAmenazaEstudio = CInt(lblIdRiesgoAmenazaEstudio.Text)

            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.AddTblRiesgoAmenazaEstudioRow(dsAmenazasEstudio.TblRiesgoAmenazaEstudio.NewTblRiesgoAmenazaEstudioRow)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenazaEstudio = idRiesgoAmenazaEstudio
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudio = CInt(lblIdEstudio.Text)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idAmenaza = idAmenaza
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idRiesgoAmenaza = idRiesgoAmenaza
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
            dsAmenazasEstudio.TblRiesgoAmenazaEstudio.Item(cont).idUsuario = sesionUsuario.IdUsuario

            cont = cont + 1
        Next

        Dim gestionServ As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Try
            gestionServ.EliminarAmenazasEstudio(dsAmenazasEstudio)
            lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblEliminarRelacionExito"), String))
            lblExito.Visible = True
            lblNoSeleccion.Visible = False
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            lblExito.Visible = False
            lblNoSeleccion.Text = ex.Message
            lblNoSeleccion.Visible = True
        End Try

        LlenarRelacionAmenazasCategoria(Me.lblIdCategoriaRiesgo.Text)
        LlenarRiesgoAmenazaEstudio(Me.lblIdEstudio.Text, Me.lblIdCategoriaRiesgo.Text)

        ValidaCategoriaRiesgoSinAmenaza("04040304")

    End Sub

    ''' <summary>
    ''' Leaves the page for the threat list, passing the current company, study-category, user and
    ''' study ids plus mod=ar.
    ''' </summary>
    Protected Sub btnMantenimientoAmenazas_Click(sender As Object, e As EventArgs) Handles btnMantenimientoAmenazas.Click
        Response.Redirect("../Configuracion/ListarAmenazas.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&IdEstudioCategoria=" + Me.lblIdEstudioCategoria.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Me.lblIdEstudio.Text + "&mod=ar")
    End Sub

    ''' <summary>
    ''' Leaves for the category-threat relation page. The company id is read from the request rather
    ''' than from lblIdEmpresa, so it relies on idEmpresa being in the page URL.
    ''' </summary>
    Protected Sub btnMantenimientoRelaciones_Click(sender As Object, e As EventArgs) Handles btnMantenimientoRelaciones.Click
        Response.Redirect("../Configuracion/EstablecerRelCategoriaAmenaza.aspx?IdEstudioCategoria=" + Me.lblIdEstudioCategoria.Text + "&idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario") + "&mod=et3")
    End Sub

    ''' <summary>
    ''' Marks menu codes as finished ("T") from the count returned for the study. When the count is
    ''' zero it marks the range from "04040301" up to a computed end, and otherwise it marks only
    ''' "04040304". Afterwards it reloads the master menu so the new states show.
    ''' </summary>
    Private Sub ValidaCategoriaRiesgoSinAmenaza(ByVal LimiteMenu As String)
        Dim daoCategoriaRiesgo As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoCategoriaRiesgoEstudio

        Dim cont As Integer
        cont = daoCategoriaRiesgo.ConsultarCategoriaRiesgoSinAmenaza(CInt(Me.lblIdEstudio.Text))

        Dim encabezado As EncabezadoAudap
        Dim daoSiteMap As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao

        Dim ultimoMenu As String


        ' The end code is the later of the last finished menu and "04040305", compared as strings.
        ' Both are eight-digit codes, so string order matches numeric order: "04040402" stays,
        ' while "04040302" becomes "04040305". A non-empty LimiteMenu then replaces whichever was
        ' chosen.
        If cont = 0 Then
            Dim ultimoMenuTerminado As String

            ultimoMenuTerminado = daoSiteMap.UltimoMenuTerminado(CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            '-----------Se manda a llamar una funcion para saber cual es el ultimo menu terminado

            If ultimoMenuTerminado > "04040305" Then
                ultimoMenu = ultimoMenuTerminado
            Else
                ultimoMenu = "04040305"
            End If

            If LimiteMenu <> "" Then
                ultimoMenu = LimiteMenu
            End If

            'Actualizar estados
            daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "04040301", ultimoMenu)
        Else
            'Actualizar estados

            daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "04040304", "04040304")
        End If

        '----------------------------------------------------------------------------
        '-----Cargar el menu principal 
        '----------------------------------------------------------------------------
        encabezado = Me.Master

        'Inicializacion de la informacion URL
        Dim liga As String
        ' Same parameters as the query string built in Page_Load, so this menu load links with the
        ' same ids.
        liga = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text

        encabezado.CargarMenu("0404", 6, liga, lblIdEstudio.Text, lblIdEmpresa.Text)
        '---------------------------------------------------------------------------

    End Sub


End Class
