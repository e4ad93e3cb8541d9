Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa

''' <summary>
''' A web page where the user answers a risk-factor questionnaire for an audited company on behalf
''' of an auditing company. On first load it reads the company ids and fiscal period from the query
''' string, builds the master menu and breadcrumb, shows the company names and the period, and binds
''' the list of factors. The RESPONDER command on a factor hides the list and loads the factor's
''' details into hidden labels. It then binds that factor's answer options with either a
''' single-choice or a multiple-choice column. Saving turns the posted choices into
''' DsFactorRiesgoEntidadAuditada rows, sends them to the planning service and returns to the
''' refreshed list. The Integer fields start at zero on every request, so values needed across
''' postbacks are kept in label text.
''' </summary>
Public Class ResponderCuestionarioFactores
    Inherits BasePage

#Region "Atributos"
    ''' <summary>
    ''' Page_Load fills idEmpresa and idEmpresaAuditora from the hidden labels on postbacks; the
    ''' fields themselves do not survive between requests.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEmpresaAuditora As Integer
    Dim idFactorRiesgo As Integer
    Dim idSector As Integer
#End Region

#Region "Propiedades"
#End Region

#Region "Métodos"

#Region "Métodos Generados"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request and shown again only by the catch blocks, so an old error never
        ' carries over to the next postback.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' The whole first-load setup depends on IdEmpresaAuditada; without it the labels stay
            ' empty and the postback fallbacks below leave the fields at zero.
            If Not IsNothing(Request("IdEmpresaAuditada")) Then
                Dim Masterpage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                ' The same query string is passed to both the menu and the breadcrumb, so the
                ' links they build carry the company, period and user forward.
                Dim parametros As String = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
                Masterpage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                Masterpage.RutaPagina("0402010201", parametros)

                idEmpresa = Request("IdEmpresaAuditada")
                idEmpresaAuditora = Request("IdEmpresa")
                ' Both calls write lblNombreEmpresa and lblIdEmpresaAuditora, and the second call,
                ' for the audited company, overwrites what the first one set.
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(idEmpresaAuditora)
                CargarNombreEmpresa(idEmpresa)
                ConsultarFactoresDeCuestionario(idEmpresa)
                'Cargamos info del encabezado
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))

                'Cargamos los campos escondidos
                lblIdEmpresa.Text = idEmpresa
                ' At this point the label holds the value from the second CargarNombreEmpresa
                ' call: the audited company's idEmpresaAuditora, or its own id when that column is
                ' null.
                idEmpresaAuditora = lblIdEmpresaAuditora.Text

            End If
        End If
        ' Read from the query string on every request, because RowCommand needs the sector to look
        ' up the factor's weighting.
        idSector = Request("idSector")
        ' On postbacks the ids come back from label text, which is converted implicitly to
        ' Integer.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEmpresaAuditora.Text <> "" Then
            idEmpresaAuditora = lblIdEmpresaAuditora.Text
        End If
        ' Runs on every request, including postbacks, so the save button's enabled state is
        ' recomputed each time.
        ValidarPermisosSoloLectura()
    End Sub
    ''' <summary>
    ''' Sends users with no profile for the company to SinPermisos, and disables saving for the
    ''' Gestor de empresa and Lider del equipo profiles or when the plan's state row is marked
    ''' terminado.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim uPerfil As New DaoUsuario
        Dim dtsPerfil As DataSet = uPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim Dao As New audDaoEstadosPlaneacion
        Dim dtsEstados As DataSet = Dao.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If dtsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If dtsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnVolverDos.Enabled = False
        End If
        If dtsEstados.Tables(0).Rows.Count > 0 Then
            ' Comparing with both 1 and True accepts the flag whether it arrives as a number or as
            ' a boolean.
            If dtsEstados.Tables(0).Rows(0)("terminado") = 1 Or dtsEstados.Tables(0).Rows(0)("terminado") = True Then
                btnVolverDos.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the period as "FechaInicio-FechaFin" taken from the first row returned for the fiscal
    ''' year.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim iaudPlaneacionAnual As IaudPlaneacionAuditoria = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim Dao As New audDaoPlanAnualAuditoria
        Dim dts As DataSet = Dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dts.Tables(0).Rows(0)("FechaInicio") & "-" & dts.Tables(0).Rows(0)("FechaFin")
    End Sub
    ''' <summary>
    ''' Returns the id to treat as the auditor. A company whose idEmpresaAuditora is null counts as
    ''' its own auditor. Otherwise the returned id is its auditor's id, and the company's name also
    ''' appears in the "to be audited" label.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim serviceEmpresa As IaudConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)
        Dim dts As DsEmpresa = serviceEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dts.TblEmpresa.Item(0).nombreEmpresa
        If dts.TblEmpresa.Item(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = dts.TblEmpresa.Item(0).idEmpresaAuditora
            lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEmpresaporAuditar")) & ": " & dts.TblEmpresa.Item(0).nombreEmpresa
            lblEmpresaAuditada.Visible = True
        End If
        Return lblIdEmpresaAuditora.Text
    End Function

    ''' <summary>
    ''' Finds the audited company's sector through its query-string id, then loads the factors for
    ''' that company, sector, period and auditor; an empty result hides the grid instead of binding
    ''' nothing.
    ''' </summary>
    Protected Sub ConsultarFactoresDeCuestionario(ByVal idEmpresaAuditada As Integer)

        Dim servicePlaneacionAnual As IaudPlaneacionAuditoria = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim serviceEmpresa As IaudConfiguracionEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), IaudConfiguracionEmpresa)
        'Obtenemos el sector de la empresa a auditar
        Dim dts As DsEmpresa = serviceEmpresa.CargarEmpresa(Request("IdEmpresaAuditada"))
        Dim ds As DsFactorRiesgoEntidadAuditada = servicePlaneacionAnual.ConsultarFactoresRiesgoPorEntidadAuditada(idEmpresaAuditada, dts.TblEmpresa.Item(0).idSector, Request("periodoFiscal"), Request("idEmpresa"))
        If ds.TblFactorRiesgoEntidadAuditada.Count <> 0 Then
            gvListaFactores.DataSource = ds
            gvListaFactores.DataBind()
        Else
            gvListaFactores.Visible = False
        End If
    End Sub
    'Cambios buscar objectos en Griview PMO
    Protected Sub gvListaFactores_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaFactores.RowDataBound
        ' lblSi holds the bound boolean as text, so it is compared with "True" to choose the
        ' localized Yes or No.
        Dim lblSi As Label
        Dim lblRespondido As Label
        If e.Row.RowType = DataControlRowType.DataRow Then
            lblSi = DirectCast(e.Row.FindControl("lblSi"), Label)
            'If row is data row we access the cell
            lblRespondido = DirectCast(e.Row.FindControl("lblRespondido"), Label)
            If lblSi.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' CommandArgument carries the factor id. It is stored in lblIdFactorRiesgo, because the save
    ''' postback needs it after the fields are reset.
    ''' </summary>
    Protected Sub gvListaFactores_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFactores.RowCommand
        Try
            If e.CommandName = "RESPONDER" Then

                idFactorRiesgo = e.CommandArgument
                lblIdFactorRiesgo.Text = idFactorRiesgo
                Dim iaudPlaneacion As IaudPlaneacionAuditoria = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
                Dim dtsFactor As DsFactorRiesgo = iaudPlaneacion.ConsultarFactorRiesgoPorId(idFactorRiesgo)
                Dim dao As New audDaoFactorRiesgo
                Dim dts As DataSet = dao.ConsultarFactorRiesgoSectorPorIdySector(idFactorRiesgo, idSector, Request("PeriodoFiscal"), Request("idEmpresa"))
                lblFactor.Text = GetGlobalResourceObject("Idioma", "lblFactor") & ": " & dtsFactor.TblFactorRiesgo(0).idFactorRiesgo & "-" & dtsFactor.TblFactorRiesgo(0).descripcionFactor
                ' Assigning the boolean gives the text "True" or "False", which later picks the
                ' answer column and the save branch.
                lblUnicaRespuesta.Text = dtsFactor.TblFactorRiesgo.Item(0).unicaRespuesta
                ' The weighting comes from the first row for this factor, sector, period and
                ' auditor, and is kept in a label so it can be saved with the answers.
                lblPonderacionFactor.Text = dts.Tables(0).Rows(0)("ponderacion")
                GenerarGuiaRespuestasPorFactor(idFactorRiesgo)
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Switches from the factor list to the answer view and binds the options with any answer
    ''' already saved for this factor, audited company, period and auditor.
    ''' </summary>
    Private Sub GenerarGuiaRespuestasPorFactor(ByVal idFactorRiesgo As Integer)
        tblListaFactores.Visible = False
        btnVolverDos.Visible = True
        tblRespuestas.Visible = True
        Dim ds As DsRespuestaFactor
        Dim iaudPlaneacion As IaudPlaneacionAuditoria = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        ds = iaudPlaneacion.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(idFactorRiesgo, Request("IdEmpresaAuditada"), Request("periodoFiscal"), Request("idEmpresa"))
        For Each drwRespuestas As DsRespuestaFactor.TblRespuestaFactorRow In ds.TblRespuestaFactor
            If Not drwRespuestas.IsseleccionNull Then
                If drwRespuestas.seleccion = True Then
                    ' Writes "checked" into the row's seleccionada column before binding;
                    ' lblIdRespuestaFactor keeps the id of the last selected row, so with several
                    ' selections the last one wins.
                    drwRespuestas.seleccionada = "checked"
                    lblIdRespuestaFactor.Text = drwRespuestas.idRespuestaFactor
                End If
            End If
        Next
        gvRespuestasFactor.DataSource = ds
        ' Column 0 is shown for single-answer factors and column 1 for multiple-answer ones; any
        ' other label text leaves both columns as they were.
        If lblUnicaRespuesta.Text = "True" Then
            gvRespuestasFactor.Columns(0).Visible = True
            gvRespuestasFactor.Columns(1).Visible = False
        ElseIf lblUnicaRespuesta.Text = "False" Then
            gvRespuestasFactor.Columns(0).Visible = False
            gvRespuestasFactor.Columns(1).Visible = True
        End If
        gvRespuestasFactor.DataBind()
    End Sub
    ''' <summary>
    ''' Builds the rows to save from the posted fields rbtRespuesta and chkRespuesta. A single
    ''' answer always yields one row, with answer id 0 when nothing was chosen. A multiple answer
    ''' yields one row per checked value, and an empty selection returns without saving and keeps
    ''' the answer view open.
    ''' </summary>
    Protected Sub btnVolverDos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolverDos.Click
        Dim dts As New DsFactorRiesgoEntidadAuditada
        Dim cont As Integer = 0
        Dim respuestaSeleccionada As String = Request.Form("rbtRespuesta")
        Dim respuestaSeleccionadaMultiple As String = Request.Form("chkRespuesta")
        Dim lblIdFactorRiesgoEntidad As Label
        Try
            If lblUnicaRespuesta.Text = "True" Then

                dts.TblFactorRiesgoEntidadAuditada.AddTblFactorRiesgoEntidadAuditadaRow(dts.TblFactorRiesgoEntidadAuditada.NewTblFactorRiesgoEntidadAuditadaRow)
                dts.TblFactorRiesgoEntidadAuditada(0).idEmpresaAuditada = lblIdEmpresa.Text
                dts.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgo = lblIdFactorRiesgo.Text
                dts.TblFactorRiesgoEntidadAuditada(0).ponderacionFactor = lblPonderacionFactor.Text
                dts.TblFactorRiesgoEntidadAuditada(0).idEmpresaAuditora = Request("idEmpresa")
                If respuestaSeleccionada <> "" Then
                    dts.TblFactorRiesgoEntidadAuditada(0).idRespuestaFactor = respuestaSeleccionada
                Else
                    dts.TblFactorRiesgoEntidadAuditada(0).idRespuestaFactor = 0
                End If

                ' Only the first data row's lblIdFactorRiesgoEntidad is read, so every saved row
                ' gets that same id.
                For Each filaRespuesta As GridViewRow In gvRespuestasFactor.Rows
                    If filaRespuesta.RowType = DataControlRowType.DataRow Then
                        lblIdFactorRiesgoEntidad = DirectCast(filaRespuesta.FindControl("lblIdFactorRiesgoEntidad"), Label)
                        dts.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad = lblIdFactorRiesgoEntidad.Text
                        Exit For
                    End If
                Next

            ElseIf lblUnicaRespuesta.Text = "False" Then
                If respuestaSeleccionadaMultiple <> "" Then
                    ' Several posted values with the same field name arrive comma-separated; "4,7"
                    ' gives two rows, with cont 0 and 1 and idRespuestaFactor 4 and 7.
                    Dim arrRespuestasSeleccionadas() As String = Split(respuestaSeleccionadaMultiple, ",")
                    For Each idr As String In arrRespuestasSeleccionadas
                        dts.TblFactorRiesgoEntidadAuditada.AddTblFactorRiesgoEntidadAuditadaRow(dts.TblFactorRiesgoEntidadAuditada.NewTblFactorRiesgoEntidadAuditadaRow)
                        dts.TblFactorRiesgoEntidadAuditada(cont).idEmpresaAuditada = lblIdEmpresa.Text
                        dts.TblFactorRiesgoEntidadAuditada(cont).idFactorRiesgo = lblIdFactorRiesgo.Text
                        dts.TblFactorRiesgoEntidadAuditada(cont).ponderacionFactor = lblPonderacionFactor.Text
                        dts.TblFactorRiesgoEntidadAuditada(cont).idRespuestaFactor = idr.ToString
                        dts.TblFactorRiesgoEntidadAuditada(cont).idEmpresaAuditora = Request("idEmpresa")
                        For Each filaRespuesta As GridViewRow In gvRespuestasFactor.Rows
                            If filaRespuesta.RowType = DataControlRowType.DataRow Then
                                lblIdFactorRiesgoEntidad = DirectCast(filaRespuesta.FindControl("lblIdFactorRiesgoEntidad"), Label)
                                dts.TblFactorRiesgoEntidadAuditada(cont).idFactorRiesgoEntidad = lblIdFactorRiesgoEntidad.Text
                                dts.TblFactorRiesgoEntidadAuditada(cont).idEmpresaAuditada = lblIdEmpresa.Text
                                Exit For
                            End If
                        Next
                        ' Rows are added in order from index 0, so cont always points at the row
                        ' that was just added.
                        cont = cont + 1
                    Next
                Else
                    Exit Sub
                End If

            End If

            Dim servicePlaneacionAnual As IaudPlaneacionAuditoria = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
            ' After a successful save the page returns to the list and rebinds it with idEmpresa,
            ' which Page_Load restored from lblIdEmpresa.
            servicePlaneacionAnual.GuardarRespuestaCuestionarioFactor(dts, Request("PeriodoFiscal"), Request("idEmpresa"))
            tblListaFactores.Visible = True
            tblRespuestas.Visible = False
            btnVolverDos.Visible = False
            ConsultarFactoresDeCuestionario(idEmpresa)
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            ' On a business error the answer view and the save button stay visible so the user can
            ' correct the input and try again.
            btnVolverDos.Visible = True
        End Try
    End Sub

#End Region

#Region "Métodos Utilitarios"

#End Region

#End Region

End Class
