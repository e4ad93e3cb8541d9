Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Comunes

''' <summary>
''' Page for choosing which risk factors apply to each economic sector of a company in a fiscal
''' period, and for setting each chosen factor's weight. Two grids are shown: gvListaFactoresRiesgo
''' lists the factors that can still be chosen, and gvFactorRiesgoElegido lists the chosen ones with
''' an editable weight. The company, fiscal period and user arrive in the query string and are
''' passed on to every data call and redirect.
''' </summary>
Public Class GenerarCuestionariosEntidadesVigiladas
    Inherits BasePage

    ''' <summary>
    ''' idEmpresa is refilled on every request from lblIdEmpresa in Page_Load, because page fields
    ''' start fresh on each request. idSector is 0 unless a handler sets it from drpSectores.
    ''' </summary>
    Dim idEmpresa, idSector As Integer
    Dim idUsuario As Integer
    Dim idFactor As Integer
    ''' <summary>
    ''' Query string passed to the master page's menu and breadcrumb. It is rebuilt from the current
    ''' request before each menu reload.
    ''' </summary>
    Dim parametros As String
    ''' <summary>
    ''' Shared site-map accessor used by Validarfactoressinrespuesta. ValidacionEstados declares a
    ''' local of the same name that hides this field.
    ''' </summary>
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of every request. It only shows when a later
        ' step on this request makes it visible.
        ucErroresLN.Visible = False
        btnMantenimientoFactoresRiesgo.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMantenimientoFactoresRiesgo"))

        ' The master menu, the company, the sectors, both grids and the weight total are loaded
        ' only on the first request. On postbacks they come back from view state or are refreshed
        ' by the event handlers.
        If Not IsPostBack Then

            With CType(Me.Master, EncabezadoAudap)
                ' Example: IdEmpresa=5, PeriodoFiscal=2 and idUsuario=9 give
                ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=2&idUsuario=9". The values are
                ' copied from the request without encoding.
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                .CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                .RutaPagina("0402010102", parametros)
            End With


            ' Without IdEmpresa nothing is loaded, and lblIdEmpresa receives "0", the default of
            ' the field.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                ' Order matters here. CargarSectoresEconomicos binds drpSectores before the two
                ' grid loaders, because both loaders read the selected sector from that dropdown,
                ' not from idSector, which is still 0.
                CargarNombreEmpresa(idEmpresa)
                CargarSectoresEconomicos()
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                LlenarFactoresdeRiesgo(idSector)
                LlenarFactoresdeRiesgoSeleccion(idSector)

            End If

            ' The company id is stored in a label so that it survives postbacks. The block after
            ' the first load reads it back into idEmpresa.
            lblIdEmpresa.Text = CStr(idEmpresa)

            ' The weight total and its caption are shown only when the chosen-factors grid has
            ' rows. With no rows they are hidden and reset to 0.
            If gvFactorRiesgoElegido.Rows.Count > 0 Then
                lblmensajepondFactores.Visible = True
                txtSumapondElegidos.Visible = True
                Call SumaPonderacion()
            Else
                lblmensajepondFactores.Visible = False
                txtSumapondElegidos.Visible = False
                txtSumapondElegidos.Text = 0
            End If
        End If

        '-------asignar ID Empresa
        If lblIdEmpresa.Text <> "" Then
            ' Runs on every request, so handlers that use idEmpresa, such as
            ' LlenarFactoresdeRiesgoSeleccion, see the company from the first load.
            idEmpresa = lblIdEmpresa.Text
        End If

        ' Both checks run on every request, after the first-load block. The read-only check runs
        ' last, so the buttons it disables stay disabled even though
        ' LlenarFactoresdeRiesgoSeleccion enabled btnGuardar earlier in Page_Load.
        ValidacionEstados()
        ValidarPermisosSoloLectura()
    End Sub

    ''' <summary>
    ''' Turns the page read-only in two cases. One is a user profile for this company that is in the
    ''' blocked list. The other is a planning state marked as finished for this period. A user with
    ''' no profile at all for the company is sent to the no-permissions page.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim daoEstados As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsTerminado As DataSet
        Dim daousuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsPerfil As DataSet = daousuario.PerfilUsuario(usuario.IdUsuario, Request("idEmpresa"), 0)
        daoEstados = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        dsTerminado = daoEstados.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        ' Response.Redirect ends the response by default, so the Rows(0) access below is reached
        ' only when a profile row exists.
        If (dsPerfil.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked. If it is any of the three listed profiles, every
        ' editing button is disabled: save, assign, unassign, assign all and unassign all.
        If (dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor) Then
            btnGuardar.Enabled = False
            btnAsignarFactor.Enabled = False
            btnDesasignarFactor.Enabled = False
            btnAsignarFactoresTodos.Enabled = False
            btnDesasignarFactoresTodos.Enabled = False

        End If

        If (dsTerminado.Tables(0).Rows.Count > 0) Then
            ' The flag is compared with both 1 and True, so a numeric column and a boolean column
            ' are both handled. The check needs at least one state row.
            If (dsTerminado.Tables(0).Rows(0)("terminado") = 1 Or dsTerminado.Tables(0).Rows(0)("terminado") = True) Then
                btnGuardar.Enabled = False
                btnAsignarFactor.Enabled = False
                btnDesasignarFactor.Enabled = False
                btnAsignarFactoresTodos.Enabled = False
                btnDesasignarFactoresTodos.Enabled = False
            End If

        End If


    End Sub
#Region "Validar pasos"
    ''' <summary>
    ''' Counts the company's sectors whose chosen-factor weights do not add up to exactly 100. It
    ''' also checks whether the selected sector has factors without answers. Based on those results,
    ''' it updates the planning state through the site map and reloads the master menu so it shows
    ''' the new state.
    ''' </summary>
    Public Sub ValidacionEstados()
        Dim usuario As Sesion
        Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
        Dim daoEstados As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoSectorEconomico
        Dim dsTerminado, dsRespuestas As DataSet
        Dim dsSector As Com.Alvozo.LogicaNegocio.DsSectorEconomico
        Dim sumarTotal As Integer = 0
        Dim Sumatoria As Integer = 0
        Dim DsFactoresDeteccion As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        Dim contadorErrores As Int32 = 0

        ' The row with the highest finished step for this company and period. Its "maximo" column
        ' is compared below with the request's "id" value, and that comparison needs at least one
        ' row.
        dsTerminado = daoEstados.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))
        dsSector = dao.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))

        For Each rwSector As Com.Alvozo.LogicaNegocio.DsSectorEconomico.TblSectorEconomicoRow In dsSector.TblSectorEconomico

            ' The weights are read again from storage for every sector of the company, not from
            ' the grid, so weights typed but not yet saved are not counted.
            Dim daoDeteccion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
            DsFactoresDeteccion = daoDeteccion.ConsultarFactoresRiesgoPorSectorSeleccion(rwSector.idSector, Request("idEmpresa"), Request("periodoFiscal"))


            For Each rwFactorDeDeteccion As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In DsFactoresDeteccion.TblFactorRiesgoSector
                Sumatoria = Sumatoria + CInt(rwFactorDeDeteccion.ponderacion)
            Next

            ' Any total other than exactly 100 counts. Example: weights 40, 30 and 20 give 90,
            ' which is an error. Weights 60 and 40 give 100, which is not.
            If Sumatoria > 100 Or Sumatoria < 100 Then
                contadorErrores = contadorErrores + 1
            End If

            ' contadorErrores is not reset for each sector. After the first sector that misses
            ' 100, every later sector also adds to sumarTotal. Only whether sumarTotal is zero is
            ' used afterwards, so the result does not change.
            If contadorErrores > 0 Then
                sumarTotal = sumarTotal + 1

            End If

            ' Reset so that each sector's total starts from zero.
            Sumatoria = 0

        Next

        ' Factors without answers are looked up only for the sector selected in drpSectores. Val
        ' turns an empty selection into 0.
        dsRespuestas = daoEstados.ConsultarFactordeRiesgosinRespuestasExternas(Val(drpSectores.SelectedValue))

        ' Incomplete case: a sector's weights miss 100, or the selected sector has unanswered
        ' factors. The state is updated with the first pair of step codes, and the menu and
        ' breadcrumb are reloaded.
        If sumarTotal > 0 Or dsRespuestas.Tables(0).Rows.Count > 0 Then
            With CType(Me.Master, EncabezadoAudap)
                daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010101", "0402010102")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                .CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                .RutaPagina("0402010102", parametros)

            End With
        End If

        ' Complete case: every sector totals 100 and there are no unanswered factors. The state
        ' update also needs the finished step to be lower than the request's "id". This condition
        ' cannot be true together with the one above, so at most one update runs per call.
        If sumarTotal = 0 And dsTerminado.Tables(0).Rows(0).Item("maximo") < Request("id") And dsRespuestas.Tables(0).Rows.Count = 0 Then
            With CType(Me.Master, EncabezadoAudap)
                daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010101", "0402010103")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                .CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                .RutaPagina("0402010102", parametros)
            End With

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Shows the plan period as the start and end values of the fiscal-year row joined by "-".
    ''' Assumes the lookup returns at least one row.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = CStr(ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin"))
    End Sub

    ''' <summary>
    ''' Adds up the weights typed in the chosen-factors grid, writes the total to
    ''' txtSumapondElegidos, and shows lblMensajeObliga when the total is not exactly 100.
    ''' </summary>
    Private Sub SumaPonderacion()
        Dim daoFactorPond As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
        Dim sumarTotal As Integer
        Dim fila As Integer = 0
        Dim DsFactorPond As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        If gvFactorRiesgoElegido.Rows.Count > 0 Then
            For Each filaF As GridViewRow In gvFactorRiesgoElegido.Rows
                If filaF.RowType = DataControlRowType.DataRow Then
                    Dim lblidFactorRiesgo As Label = CType(filaF.FindControl("lblIdFactorRiesgo"), Label)
                    Dim txtPondFactorRiesgo As TextBox = CType(filaF.FindControl("txtPonderacion"), TextBox)
                    ' An empty weight raises an error that is filled into ucErroresLN and then
                    ' caught at once. The catch shows the error control and leaves the method, so
                    ' the total box keeps its previous value. Non-numeric text also fails the
                    ' addition and ends up in the same catch.
                    Try
                        If txtPondFactorRiesgo.Text <> "" Then
                            sumarTotal = sumarTotal + txtPondFactorRiesgo.Text
                        Else
                            Dim excepcion As New LogicaNegocio.ExceptionLogicaNegocio
                            Dim err As New LogicaNegocio.ErrorLogicaNegocio
                            err.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPonderacionObligatoria"))
                            excepcion.agregarError(err)
                            ucErroresLN.llenarErrores(excepcion)
                            Throw excepcion
                        End If
                    Catch ex As Exception
                        ucErroresLN.Visible = True
                        Exit Sub
                    End Try
                    fila = fila + 1
                End If
            Next
            ' Example: weights 50, 30 and 20 give 100, and the warning is hidden. Weights 50 and
            ' 30 give 80, and the warning is shown.
            txtSumapondElegidos.Text = sumarTotal
            If sumarTotal > 100 Or sumarTotal < 100 Then
                lblMensajeObliga.Visible = True
            Else
                lblMensajeObliga.Visible = False
            End If
        Else
            lblMensajeObliga.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the company name from the first company row. When the company is not found, the name
    ''' label is hidden.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As LogicaNegocio.DsEmpresa
        ds = servicio.CargarEmpresa(idEmpresa)
        If (ds.TblEmpresa.Count > 0) Then
            lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills drpSectores with the sectors recorded for this company and period, then refreshes the
    ''' unanswered-factors list for the sector that ends up selected.
    ''' </summary>
    Protected Sub CargarSectoresEconomicos()

        Dim dao As New AccesoDatosImpl.audConfiguracionEmpresa.audDaoSectorEconomico
        Dim ds As Com.Alvozo.LogicaNegocio.DsSectorEconomico
        ds = dao.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))
        For Each dr As Data.DataRow In ds.Tables(0).Rows
            ' The text shown is prefixed in memory with the sector id. For example, sector 7 named
            ' "X" is shown as "7-X", while the item value stays 7.
            dr("nombreSector") = dr("idSector") & "-" & dr("nombreSector")
        Next

        drpSectores.DataSource = ds
        drpSectores.DataTextField = ds.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = ds.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        ' Called after DataBind because Validarfactoressinrespuesta reads
        ' drpSectores.SelectedValue, which is only set once the list is bound.
        Validarfactoressinrespuesta()
    End Sub


    ''' <summary>
    ''' Binds the factors that are still eligible for the selected sector to gvListaFactoresRiesgo.
    ''' The sector comes from drpSectores; the idsector argument is not read. With no eligible
    ''' factors, the grid is hidden and a message is shown instead.
    ''' </summary>
    Private Sub LlenarFactoresdeRiesgo(ByVal idsector As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim dao As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgo), AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo)
        Dim ds As Com.Alvozo.LogicaNegocio.DsFactorRiesgo

        ds = dao.ConsultarFactoresRiesgoPorSectorClaseElegibles(Request("idEmpresa"), Val(drpSectores.SelectedValue), Request("PeriodoFiscal"))

        PanelContFactores.Visible = True

        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaFactoresRiesgo.Visible = False
            lblNoElegibles.Text = CType(GetGlobalResourceObject("idioma", "lblNoSeleccionFactoresElegibles"), String)
            lblNoElegibles.Visible = True
        Else
            gvListaFactoresRiesgo.DataSource = ds
            gvListaFactoresRiesgo.DataBind()
            gvListaFactoresRiesgo.Visible = True
            lblNoElegibles.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the factors already chosen for the sector to gvFactorRiesgoElegido and recalculates
    ''' their weight total. The dropdown value replaces the argument whenever a sector is selected.
    ''' idEmpresa must already have been set by Page_Load.
    ''' </summary>
    Private Sub LlenarFactoresdeRiesgoSeleccion(ByVal idSector As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        If drpSectores.SelectedValue <> "" Then
            idSector = drpSectores.SelectedValue
        End If
        Dim dao As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgo
        Dim ds As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        ds = dao.ConsultarFactoresRiesgoPorSectorSeleccion(idSector, idEmpresa, Request("periodoFiscal"))
        PanelContFactores.Visible = True

        ' With no chosen factors there is nothing to weigh, so saving is disabled and the total is
        ' hidden.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvFactorRiesgoElegido.Visible = False
            lblNoSeleccionados.Text = CType(GetGlobalResourceObject("idioma", "lblNoSeleccionFactoresseleccionados"), String)
            lblNoSeleccionados.Visible = True
            btnGuardar.Enabled = False
            lblmensajepondFactores.Visible = False
            txtSumapondElegidos.Visible = False
        Else
            ' Saving stays disabled while the grid binds and the total is calculated. It is
            ' enabled only after SumaPonderacion has run.
            btnGuardar.Enabled = False
            lblmensajepondFactores.Visible = True
            txtSumapondElegidos.Visible = True
            gvFactorRiesgoElegido.DataSource = ds
            gvFactorRiesgoElegido.DataBind()
            gvFactorRiesgoElegido.Visible = True
            Call SumaPonderacion()
            lblNoSeleccionados.Visible = False
            btnGuardar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Assigns every factor listed in the eligible grid to the selected sector, then refreshes both
    ''' grids, the total and the planning state.
    ''' </summary>
    Protected Sub btnAsignarFactoresTodos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsignarFactoresTodos.Click
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = usuario.IdUsuario
        Dim daoF As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim DsFactorR As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        lblNoSeleccion.Visible = False
        DsFactorR = New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        Dim fila As Integer = 0

        ' Each grid row becomes one new row of a fresh dataset, so the index fila always points at
        ' the row just added. The factor id is read from cell 1 and the default weight from cell
        ' 3.
        For Each filaF As GridViewRow In gvListaFactoresRiesgo.Rows

            Dim lblidF As Label = CType(filaF.FindControl("lblIdFactorRiesgo"), Label)
            idEmpresa = Request("IdEmpresa")
            ' Converting the hidden label text to Integer fails if the text is not numeric. This
            ' value is not stored; the id stored below comes from cell 1.
            Dim idFactorRiesgo As Integer = lblidF.Text
            DsFactorR.TblFactorRiesgoSector.AddTblFactorRiesgoSectorRow(DsFactorR.TblFactorRiesgoSector.NewTblFactorRiesgoSectorRow())
            DsFactorR.TblFactorRiesgoSector(fila).idSector = drpSectores.SelectedValue
            DsFactorR.TblFactorRiesgoSector(fila).idFactorRiesgo = filaF.Cells(1).Text
            DsFactorR.TblFactorRiesgoSector(fila).idEmpresa = idEmpresa
            DsFactorR.TblFactorRiesgoSector(fila).annoFiscal = Request("periodoFiscal")
            DsFactorR.TblFactorRiesgoSector(fila).ponderacion = CInt(filaF.Cells(3).Text)

            fila = fila + 1
        Next

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        daoF = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgo), AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo)

        ' Only ExceptionLogicaNegocio is caught and shown in the error control. Inserts made
        ' before such an error stay in place, because each row is inserted on its own.
        Try
            For Each filaDs As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In DsFactorR.TblFactorRiesgoSector.Rows

                daoF.InsertarFactorRiesgoSector(filaDs)
                lblNoCategorias.Visible = False
            Next
            LlenarFactoresdeRiesgo(idSector)
            LlenarFactoresdeRiesgoSeleccion(idSector)
            SumaPonderacion()
            ValidacionEstados()
            lblExito.Visible = False
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same as assigning all factors, but only the rows whose selection checkbox is ticked are
    ''' sent. The factor id comes from the hidden label instead of cell 1.
    ''' </summary>
    Protected Sub btnAsignarFactor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsignarFactor.Click
        idSector = drpSectores.SelectedValue
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = usuario.IdUsuario
        Dim chk As CheckBox
        Dim daoF As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim DsFactorR As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        lblNoSeleccion.Visible = False
        DsFactorR = New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        Dim fila As Integer = 0

        For Each filaF As GridViewRow In gvListaFactoresRiesgo.Rows
            chk = CType(filaF.FindControl("chkSeleccionarFactorRiesgo"), CheckBox)

            ' Rows that are not ticked add nothing and do not advance fila, so the dataset holds
            ' only the ticked factors, in grid order.
            If chk.Checked = True Then
                Dim lblidF As Label = CType(filaF.FindControl("lblIdFactorRiesgo"), Label)
                idEmpresa = Request("IdEmpresa")
                Dim idFactorRiesgo As Integer = lblidF.Text
                DsFactorR.TblFactorRiesgoSector.AddTblFactorRiesgoSectorRow(DsFactorR.TblFactorRiesgoSector.NewTblFactorRiesgoSectorRow())
                DsFactorR.TblFactorRiesgoSector(fila).idSector = drpSectores.SelectedValue
                DsFactorR.TblFactorRiesgoSector(fila).idFactorRiesgo = idFactorRiesgo
                DsFactorR.TblFactorRiesgoSector(fila).idEmpresa = idEmpresa
                DsFactorR.TblFactorRiesgoSector(fila).annoFiscal = Request("periodoFiscal")
                DsFactorR.TblFactorRiesgoSector(fila).ponderacion = CInt(filaF.Cells(3).Text)

                fila = fila + 1
            End If
        Next

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        daoF = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgo), AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo)

        Try
            For Each filaDs As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In DsFactorR.TblFactorRiesgoSector.Rows

                daoF.InsertarFactorRiesgoSector(filaDs)
                lblNoCategorias.Visible = False
            Next
            LlenarFactoresdeRiesgo(idSector)
            LlenarFactoresdeRiesgoSeleccion(idSector)
            SumaPonderacion()
            ValidacionEstados()
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio

            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the ticked factors from the selected sector. Each removal first checks whether the
    ''' sector has category weights.
    ''' </summary>
    Protected Sub btnDesasignarFactor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDesasignarFactor.Click
        idSector = drpSectores.SelectedValue
        idEmpresa = Request("IdEmpresa")
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = usuario.IdUsuario
        Dim chk As CheckBox
        Dim daoF As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim DsFactorR As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector

        lblNoSeleccion.Visible = False
        DsFactorR = New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        Dim fila As Integer = 0
        Dim dao As AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
        Dim dsCategoria As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoria

        For Each filaD As GridViewRow In gvFactorRiesgoElegido.Rows
            chk = CType(filaD.FindControl("chkDesmarcarAmenaza"), CheckBox)

            If chk.Checked = True Then
                DsFactorR.TblFactorRiesgoSector.AddTblFactorRiesgoSectorRow(DsFactorR.TblFactorRiesgoSector.NewTblFactorRiesgoSectorRow())
                DsFactorR.TblFactorRiesgoSector(fila).idSector = drpSectores.SelectedValue
                DsFactorR.TblFactorRiesgoSector(fila).idFactorRiesgo = filaD.Cells(1).Text
                DsFactorR.TblFactorRiesgoSector(fila).idEmpresa = idEmpresa
                DsFactorR.TblFactorRiesgoSector(fila).annoFiscal = Request("periodoFiscal")
                ' The weight is read from the editable textbox, because in this grid cell 3 holds
                ' an input control rather than plain text. Converting it to the integer column
                ' fails for empty or non-numeric text, and only ExceptionLogicaNegocio is caught
                ' below.
                Dim txtPondFactorRiesgo As TextBox = CType(filaD.Cells(3).FindControl("txtPonderacion"), TextBox)
                DsFactorR.TblFactorRiesgoSector(fila).ponderacion = txtPondFactorRiesgo.Text

                fila = fila + 1
            End If
        Next

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        daoF = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgo), AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo)

        Try
            For Each filaDs As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In DsFactorR.TblFactorRiesgoSector.Rows
                dao = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
                ' The category lookup uses only the sector, period and company, not the factor.
                ' Each pass of the loop gets the same answer: if the sector has any category
                ' weights, no factor is deleted and the relation message is shown.
                dsCategoria = dao.ConsultarPesoCategoriaPorSector(drpSectores.SelectedValue, Request("periodoFiscal"), Request("idEmpresa"))

                If dsCategoria.TblFactorRiesgoCategoria.Rows.Count > 0 Then
                    lblNoCategorias.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblRelacionconcategorias"))
                    lblNoCategorias.Visible = True

                Else
                    daoF.EliminarFactorRiesgoSector(filaDs)
                    lblNoCategorias.Visible = False

                End If
            Next
            LlenarFactoresdeRiesgo(idSector)
            LlenarFactoresdeRiesgoSeleccion(idSector)
            SumaPonderacion()
            ValidacionEstados()
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Removes every chosen factor from the selected sector, with the same category check as single
    ''' removal. While the sector has category weights, nothing is deleted and a different resource
    ''' message is shown.
    ''' </summary>
    Protected Sub btnDesasignarFactoresTodos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDesasignarFactoresTodos.Click

        idSector = drpSectores.SelectedValue
        idEmpresa = Request("IdEmpresa")
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = usuario.IdUsuario

        Dim daoF As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim DsFactorR As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        lblNoSeleccion.Visible = False
        DsFactorR = New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector

        Dim fila As Integer = 0
        Dim dao As AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
        Dim dsCategoria As Com.Alvozo.LogicaNegocio.DsFactorRiesgoCategoria

        For Each filaD As GridViewRow In gvFactorRiesgoElegido.Rows

            DsFactorR.TblFactorRiesgoSector.AddTblFactorRiesgoSectorRow(DsFactorR.TblFactorRiesgoSector.NewTblFactorRiesgoSectorRow())
            DsFactorR.TblFactorRiesgoSector(fila).idSector = drpSectores.SelectedValue
            DsFactorR.TblFactorRiesgoSector(fila).idFactorRiesgo = filaD.Cells(1).Text
            DsFactorR.TblFactorRiesgoSector(fila).idEmpresa = idEmpresa
            DsFactorR.TblFactorRiesgoSector(fila).annoFiscal = Request("periodoFiscal")
            Dim txtPondFactorRiesgo As TextBox = CType(filaD.Cells(3).FindControl("txtPonderacion"), TextBox)
            DsFactorR.TblFactorRiesgoSector(fila).ponderacion = txtPondFactorRiesgo.Text

            fila = fila + 1
        Next

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        daoF = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgo), AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo)

        Try
            For Each filaDs As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In DsFactorR.TblFactorRiesgoSector.Rows
                dao = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria
                dsCategoria = dao.ConsultarPesoCategoriaPorSector(drpSectores.SelectedValue, Request("periodoFiscal"), Request("idEmpresa"))

                If dsCategoria.TblFactorRiesgoCategoria.Rows.Count > 0 Then
                    lblNoCategorias.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblRelacionExito"))
                    lblNoCategorias.Visible = True
                Else
                    daoF.EliminarFactorRiesgoSector(filaDs)
                    lblNoCategorias.Visible = False
                End If


            Next
            LlenarFactoresdeRiesgo(idSector)
            LlenarFactoresdeRiesgoSeleccion(idSector)
            SumaPonderacion()
            ValidacionEstados()
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the description box when the unassign checkbox changes.
    ''' </summary>
    Protected Sub chkDesmarcarAmenaza_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        txtDescripcionFactorRiesgo.Text = ""
    End Sub
    ''' <summary>
    ''' Refills both grids for the newly selected sector. The total is set to 0 first, so a sector
    ''' with no chosen factors does not keep the previous sector's total.
    ''' </summary>
    Private Sub drpSectores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSectores.SelectedIndexChanged

        txtSumapondElegidos.Text = 0
        If drpSectores.SelectedValue <> "" Then
            idSector = drpSectores.SelectedValue
            LlenarFactoresdeRiesgo(idSector)
            LlenarFactoresdeRiesgoSeleccion(idSector)
            If gvFactorRiesgoElegido.Rows.Count > 0 Then
                Call SumaPonderacion()
            End If
            Validarfactoressinrespuesta()
            lblNoCategorias.Visible = False
        Else
            ' Selecting the empty item hides the whole factors panel instead of querying with no
            ' sector.
            PanelContFactores.Visible = False
        End If
        lblExito.Visible = False
    End Sub
    ''' <summary>
    ''' Lists the factors of the selected sector that have no answers, if there are any. It then
    ''' updates the planning state through the site map and reloads the master menu. The list shows
    ''' factor ids as both text and value, and btnRespuestas uses the chosen value.
    ''' </summary>
    Public Sub Validarfactoressinrespuesta()
        Dim daoEstados As Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsTerminado As DataSet
        Dim contadorErrores As Int32 = 0
        daoEstados = New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        dsTerminado = daoEstados.ConsultarFactordeRiesgosinRespuestasExternas(Val(drpSectores.SelectedValue))

        If dsTerminado.Tables(0).Rows.Count > 0 Then
            lblfactoressinrespuesta.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblFactoressinRespuesta")) & " "
            lblfactoressinrespuesta.Visible = True
            daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010102")
            ' Unlike other menu reloads, this query string also carries idsector, taken from the
            ' request and not from the dropdown.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idsector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario")
            With CType(Me.Master, EncabezadoAudap)
                .CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))

            End With

            drpfactoressinrta.DataSource = dsTerminado
            drpfactoressinrta.DataValueField = "idFactorRiesgo"
            drpfactoressinrta.DataTextField = "idFactorRiesgo"
            drpfactoressinrta.DataBind()
            drpfactoressinrta.Visible = True
        Else
            lblfactoressinrespuesta.Visible = False
            drpfactoressinrta.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Opens the risk-factor maintenance list. When the page knows the company, it passes along the
    ''' company, period, selected sector and user; otherwise it opens the page without parameters.
    ''' </summary>
    Protected Sub btnMantenimientoFactoresRiesgo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoFactoresRiesgo.Click
        If lblIdEmpresa.Text <> "" Then
            Response.Redirect("ListarFactoresRiesgo.aspx" & "?IdEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario"))
        Else
            Response.Redirect("ListarFactoresRiesgo.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Saves the weights in the chosen-factors grid. It collects every row into a dataset while
    ''' adding up the total. When lblAsterisco is visible, the total must be exactly 100 before the
    ''' data is saved.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        Dim sumatoria As Integer
        Dim dsp As New Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector
        idSector = drpSectores.SelectedValue
        Dim fila As Integer = 0
        Dim lblIdFactor As Label
        Dim daoSitemap As SiteMapDao = SiteMapDao.ObtenerInstancia()

        For Each filaF As GridViewRow In gvFactorRiesgoElegido.Rows
            If filaF.RowType = DataControlRowType.DataRow Then
                lblIdFactor = CType(filaF.FindControl("lblIdFactorRiesgo"), Label)
                Dim txt As TextBox = CType(filaF.FindControl("txtPonderacion"), TextBox)
                Try
                    If txt.Text <> "" Then

                        dsp.TblFactorRiesgoSector.AddTblFactorRiesgoSectorRow(dsp.TblFactorRiesgoSector.NewTblFactorRiesgoSectorRow())
                        ' A hidden label id of "0" stores factor 0. Any other id takes the factor
                        ' id from the text of cell 1.
                        If lblIdFactor.Text <> "0" Then
                            dsp.TblFactorRiesgoSector(fila).idFactorRiesgo = CStr(filaF.Cells(1).Text)
                        Else
                            dsp.TblFactorRiesgoSector(fila).idFactorRiesgo = 0
                        End If

                        dsp.TblFactorRiesgoSector(fila).ponderacion = CType(txt.Text, Integer)
                        dsp.TblFactorRiesgoSector(fila).annoFiscal = Request("periodoFiscal")
                        dsp.TblFactorRiesgoSector(fila).idSector = drpSectores.SelectedValue
                        dsp.TblFactorRiesgoSector(fila).idEmpresa = Request("idEmpresa")
                        ' The text is added to the Integer total, so a non-numeric weight fails
                        ' here. The failure is caught below: it is shown in the error control, and
                        ' the method ends before anything is saved.
                        sumatoria = sumatoria + txt.Text
                    Else
                        Dim exs As New LogicaNegocio.ExceptionLogicaNegocio
                        Dim errs As New LogicaNegocio.ErrorLogicaNegocio
                        errs.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPesoObligatorio"))
                        exs.agregarError(errs)
                        ucErroresLN.llenarErrores(exs)
                        ' An empty weight stops the whole save. The error is filled in once here
                        ' and then again by the catch below, and nothing after the loop runs.
                        Throw exs
                    End If
                Catch ex As Exception
                    ucErroresLN.llenarErrores(ex)
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try
                fila = fila + 1
            End If
        Next

        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Try
            txtSumapondElegidos.Text = sumatoria
            ' At this point only totals above 100 show the warning. A total below 100 is not
            ' flagged here unless the 100 rule below applies.
            If sumatoria > 100 Then
                lblMensajeObliga.Visible = True
            Else
                lblMensajeObliga.Visible = False
            End If

            If lblAsterisco.Visible = True Then
                'validar que sea suma 100
                If sumatoria <> 100 Then
                    Dim exs As New LogicaNegocio.ExceptionLogicaNegocio
                    Dim errs As New LogicaNegocio.ErrorLogicaNegocio
                    errs.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSumPonderacionRtaNoValido"))
                    exs.agregarError(errs)
                    ucErroresLN.llenarErrores(exs)
                    Throw exs
                Else
                    ' The whole dataset is passed to the save on every pass of the loop. With
                    ' three rows, the same three weights are saved three times, and the planning
                    ' state is checked again after each save.
                    For Each filaDs As Com.Alvozo.LogicaNegocio.DsFactorRiesgoSector.TblFactorRiesgoSectorRow In dsp.TblFactorRiesgoSector.Rows

                        servicio.GuardarPonderacionFactorSector(dsp)

                        ValidacionEstados()

                    Next


                    Call SumaPonderacion()
                    lblExito.Visible = False
                    btnGuardar.Visible = True
                    ucErroresLN.Visible = False

                End If
            Else

                ' Without the 100 rule, the weights are saved as they are, whatever their total,
                ' and the planning state is checked again.
                servicio.GuardarPonderacionFactorSector(dsp)

                ValidacionEstados()
                lblExito.Visible = False
            End If

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the questionnaire view for the company, period and selected sector.
    ''' </summary>
    Protected Sub btnReporteTiposAud_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporteTiposAud.Click
        Response.Redirect("VerCuestionarioEntidadesVigiladas.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Opens the answers page for the factor chosen in the unanswered-factors list. This only
    ''' happens when the request's moduloplaneacion is 2; in any other case, clicking does nothing.
    ''' </summary>
    Protected Sub btnRespuestas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRespuestas.Click
        If Request("moduloplaneacion") = 2 Then
            Response.Redirect("ListarRespuestasPorFactor.aspx" & "?idEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario") & "&IdFactorRiesgo=" & drpfactoressinrta.SelectedValue)
        End If

    End Sub

End Class
