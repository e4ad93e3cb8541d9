Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.Comunes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class EditarControl
    Inherits BasePage

    ''' <summary>
    ''' These fields are rebuilt on every request, so they hold values for the current request only.
    ''' The hidden labels (lblIdEmpresa, lblIdEstudioAmenaza and the rest) keep the identifiers
    ''' across postbacks, and Page_Load copies them back into these fields each time.
    ''' </summary>
    Private idEmpresa As Integer
    Private idControl As Integer
    Private idDescripcion As Integer
    Private idEstudioAmenaza As Integer
    Private idAmenaza As Integer
    Private idEstudio As Integer
    Private idEstudioEscenario As Integer
    Private idEstudioAmenazaEscenario As Integer
    ''' <summary>
    ''' Holds the PasoCuatroUno request value. The code treats it as an idEstudioAmenaza: it is
    ''' passed to ConsultarIdentificadorAmenazaPorIdEstudioAmenaza and saved as the control's
    ''' idEstudioAmenaza in AgregarControl.
    ''' </summary>
    Private pasoCuatroUno As Integer
    Private idAccionTratamiento As Integer

    ''' <summary>
    ''' Control del Page Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request. Only a successful save in AgregarControl shows it again. The
        ' error control is also hidden, so errors from an earlier postback do not stay on screen.
        btnAdicionarOtroControl.Visible = False
        ucErroresLN.Visible = False
        ' On the first request the query-string parameters decide the page's context. The blocks
        ' run in order, and later blocks overwrite labels and the idEmpresa field set by earlier
        ' ones.
        If Not IsPostBack Then
            ' lblIdEstudioAmenaza is still empty at this point, so CargarCombos takes the company
            ' from Request("IdEmpresa").
            If (Not IsNothing(Request.Params("IdEmpresa"))) Then
                idEmpresa = Request.Params("IdEmpresa")
                CargarCombos()
                CargarNombreEmpresa(idEmpresa)
            End If


            ' With IdControl the page edits an existing control and only btnAceptar saves. Without
            ' it the page creates one and only btnAgregarControl saves. CargarControl sets
            ' dropdown selections, so the lists must already be bound by the IdEmpresa block.
            If (Not IsNothing(Request.Params("IdControl"))) Then
                Me.lblIdControl.Text = Request("IdControl")
                idControl = Me.lblIdControl.Text
                CargarControl(Request.Params("IdControl"))
                btnAgregarControl.Visible = False
            ElseIf (IsNothing(Request.Params("IdControl"))) Then
                btnAceptar.Visible = False
            End If

            ' The study-threat lookup fills lblIdAmenaza, lblIdEmpresa and lblIdEstudio. The
            ' company therefore comes from that row, not from the query string. The combos are
            ' rebound here because CargarCombos now reads lblIdEmpresa.
            If (Not IsNothing(Request.Params("IdEstudioAmenaza"))) Then
                idEstudioAmenaza = Request("IdEstudioAmenaza")
                Me.lblIdEstudioAmenaza.Text = idEstudioAmenaza
                Me.lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
                ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(idEstudioAmenaza)
                idAmenaza = Me.lblIdAmenaza.Text
                idEmpresa = Me.lblIdEmpresa.Text
                CargarNombreEmpresa(idEmpresa)
                CargarCombos()
            End If

            ' Resolves the row that joins this study threat and scenario, and stores its id in
            ' lblIdEstudioAmenazaEscenario. AgregarControl later reads that label, so
            ' IdEstudioAmenaza is expected in the same query.
            If (Not IsNothing(Request.Params("IdEstudioEscenario"))) Then
                idEstudioAmenaza = Request("IdEstudioAmenaza")
                idEstudioEscenario = Request("IdEstudioEscenario")
                Me.lblIdEstudioEscenario.Text = idEstudioEscenario
                ConsultarIdentificadorEstudioAmenazaEscenario(idEstudioAmenaza, idEstudioEscenario)
                idEstudioAmenazaEscenario = Me.lblIdEstudioAmenazaEscenario.Text
                Me.lblIdAccionTratamiento.Text = Request.Params("idAccionTratamiento")
                Me.lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")
            End If

            ' The PasoCuatroUno value is used as an idEstudioAmenaza to fill the threat, company
            ' and study labels. lblIdEstudioAmenaza is not set here, so unless the earlier block
            ' set it, CargarCombos still takes the company from the request.
            If (Not IsNothing(Request.Params("PasoCuatroUno"))) Then
                pasoCuatroUno = Request.Params("PasoCuatroUno")
                ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(pasoCuatroUno)
                idEstudio = Me.lblIdEstudio.Text
                CargarCombos()
                Me.lblIdAccionTratamiento.Text = Request.Params("idAccionTratamiento")
                Me.lblIdEstudioEscenario.Text = Request.Params("IdEstudioEscenario")
            End If

            ' CargarAccionTratamiento prefills the text boxes and sets lblIdEstudioAmenaza plus
            ' the identifier labels. The later CargarCombos call therefore binds the lists for
            ' that action's company.
            If (Not IsNothing(Request.Params("idAccionTratamiento"))) Then
                idAccionTratamiento = Request.Params("idAccionTratamiento")
                CargarAccionTratamiento(idAccionTratamiento)
                btnAdicionarOtroControl.Enabled = False
                CargarCombos()
                Me.lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")
                Me.lblIdEstudioEscenario.Text = Request.Params("IdEstudioEscenario")
            End If
            'Paso 4.1
            Me.lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")
            ' The idEmpresa field was last assigned by CargarCombos whenever a block bound the
            ' combos. If no block ran, it is still 0, so this label becomes "0".
            Me.lblIdEmpresa.Text = idEmpresa
            Me.lblIdAccionTratamiento.Text = Request.Params("idAccionTratamiento")

            '2. CONTROLES
            If (Not IsNothing(Request("modulo"))) Then
                ' When the page is opened from a module, the menu code, the route id and idEstudio
                ' come from the request, and the code field is hidden. Otherwise a fixed menu code
                ' and route are used.
                Dim MasterPage As EncabezadoAudap = Master
                Dim idPagina As String
                idPagina = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
                MasterPage.CargarMenu("0404", 8, idPagina, Request("idEstudio"), Request("IdEmpresa"))
                MasterPage.RutaPagina(Request("id"), idPagina)
                lblCodigo.Visible = False
                txtCodigo.Visible = False
            Else
                Dim MasterPage As EncabezadoAudap = Master
                Dim idPagina As String
                idPagina = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                MasterPage.CargarMenu("0403", 8, idPagina, Request("idEstudio"), Request("idEmpresa"))
                MasterPage.RutaPagina("0403020204", idPagina)
            End If


            ' Runs only on the first request. The Enabled states it sets are kept by view state
            ' across postbacks. It needs lblIdEmpresa, which was set just above.
            Permisos()

        End If
        ' Runs on every request, after Permisos. When the control is under evaluation, its
        ' disabling of btnAceptar overrides anything Permisos enabled.
        validarControlEvaluacionAuditoria()

        ' Postback path: the fields are restored from the labels. Without a study-threat context,
        ' the control and company ids are re-read from the request instead.
        If (Me.lblIdEstudioAmenaza.Text <> "") Then
            idEstudioAmenaza = Me.lblIdEstudioAmenaza.Text
        Else
            Me.lblIdControl.Text = Request("IdControl")
            Me.lblIdEmpresa.Text = Request("IdEmpresa")
        End If

        ' A label whose parameter is missing from the request becomes empty, because Label.Text
        ' returns an empty string for Nothing. For example, a request with IdEstudioEscenario but
        ' no PasoCuatroUno clears lblPasoCuatroUno at the next block.
        If (Me.lblPasoCuatroUno.Text <> "") Then
            pasoCuatroUno = Me.lblPasoCuatroUno.Text
            Me.lblIdAccionTratamiento.Text = Request.Params("idAccionTratamiento")
            Me.lblIdEstudioEscenario.Text = Request.Params("IdEstudioEscenario")
        End If

        If (Me.lblIdEstudioEscenario.Text <> "") Then
            idEstudioEscenario = Me.lblIdEstudioEscenario.Text
            Me.lblIdAccionTratamiento.Text = Request.Params("idAccionTratamiento")
            Me.lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")

        End If


        ' The company name label is refilled on every request from the restored company id.
        If (Me.lblIdEmpresa.Text <> "") Then
            idEmpresa = Me.lblIdEmpresa.Text
            CargarNombreEmpresa(idEmpresa)
        End If

        If (Me.lblIdEstudio.Text <> "") Then
            idEstudio = Me.lblIdEstudio.Text
        End If
        If (Me.lblIdAccionTratamiento.Text <> "") Then
            idAccionTratamiento = Me.lblIdAccionTratamiento.Text
            Me.lblPasoCuatroUno.Text = Request.Params("PasoCuatroUno")
            Me.lblIdEstudioEscenario.Text = Request.Params("IdEstudioEscenario")

        End If
    End Sub

    ''' <summary>
    ''' Looks up, by the request's idControl, the studies whose evaluations use this control. With
    ''' no rows the warning stays hidden. Otherwise the message lists each idEstudio and saving is
    ''' blocked. For example, rows for studies 3 and 7 give the prefix, then " 3,  7, ", then the
    ''' suffix text, and btnAceptar disabled.
    ''' </summary>
    Public Sub validarControlEvaluacionAuditoria()
        Dim audEscenarioAmenazaControl As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEscenarioAmenazaControl
        Dim ds As DataSet

        ds = audEscenarioAmenazaControl.ControlesqueestanEnEvaluacionynoModificarlosporquedañaEvaluacion(Request("idControl"))

        If ds.Tables(0).Rows.Count = 0 Then
            Me.lblControlExisteevaluado.Visible = False
        Else
            Me.lblControlExisteevaluado.Text = String.Format(GetGlobalResourceObject("idioma", _
                                                     "ControlExisteEvaluado"))
            Dim i As Integer = 0
            For Each dr As DataRow In ds.Tables(0).Rows
                Me.lblControlExisteevaluado.Text &= " " & String.Format(dr("idEstudio")) & ", "
                i = i + 1

            Next
            Me.lblControlExisteevaluado.Text &= String.Format(GetGlobalResourceObject("idioma", _
                                     "ControlExisteEvaluadoAltera"))
            Me.lblControlExisteevaluado.Visible = True
            Me.btnAceptar.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Reads the user's profile for this company from the first returned row, so at least one row
    ''' is expected. Profiles Lider_del_equipo, Gestor_de_empresa, 6 and 17 lose all three save
    ''' buttons. Consultor can always add, but can edit or add another only when "modulo" is
    ''' present. Any other profile keeps the markup defaults.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        ds = daoUsuario.PerfilUsuario(sesion.IdUsuario, Me.lblIdEmpresa.Text, 0)
        Dim idPerfil = ds.Tables(0).Rows(0).Item("idPerfil")

        If (idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse
            idPerfil = 6 OrElse idPerfil = 17) Then
            btnAceptar.Enabled = False
            btnAgregarControl.Enabled = False
            Me.btnAdicionarOtroControl.Enabled = False
        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
            btnAgregarControl.Enabled = True
            Me.btnAdicionarOtroControl.Enabled = Not String.IsNullOrEmpty(Request("modulo"))
        End If
    End Sub

    ''' <summary>
    ''' Shows the name from the first company row returned for the id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim proxy As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio( _
                                  LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa
        empresa = proxy.CargarEmpresa(IdEmpresa)
        Me.lblNombreE.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Fills the threat, company and study labels from the first row, and returns the threat id as
    ''' text. The function has no declared type, so it returns Object. Callers use only the label
    ''' side effects.
    ''' </summary>
    Public Function ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(ByVal IdEstudioAmenaza As Integer)
        Dim proxy As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio( _
                                  LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenaza As DsEstudioAmenaza
        dsEstudioAmenaza = proxy.ConsultarEstudioAmenazaPoridEstudioAmenaza(IdEstudioAmenaza)
        Me.lblIdAmenaza.Text = dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza
        Me.lblIdEmpresa.Text = dsEstudioAmenaza.TblEstudioAmenaza(0).idEmpresa
        Me.lblIdEstudio.Text = dsEstudioAmenaza.TblEstudioAmenaza(0).idEstudio

        Return Me.lblIdAmenaza.Text

    End Function

    ''' <summary>
    ''' The id is kept in lblIdEstudioAmenazaEscenario because AgregarControl saves it from that
    ''' label in the scenario branch.
    ''' </summary>
    Public Function ConsultarIdentificadorEstudioAmenazaEscenario(ByVal IdEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer)
        Dim proxy As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio( _
                                  LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario
        dsEstudioAmenazaEscenario = proxy.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(IdEstudioAmenaza, idEstudioEscenario)
        Me.lblIdEstudioAmenazaEscenario.Text = dsEstudioAmenazaEscenario.TblEstudioAmenazaEscenario(0).idEstudioAmenazaEscenario
        Return Me.lblIdEstudioAmenazaEscenario.Text
    End Function

    ''' <summary>
    ''' Binds the class, effectiveness and type lists. Class and effectiveness depend on the
    ''' company; type does not. As a side effect it assigns the idEmpresa field, from lblIdEmpresa
    ''' when a study threat is known and from the request otherwise. Each call rebinds all three
    ''' lists.
    ''' </summary>
    Private Sub CargarCombos()
        Dim proxy As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.ConfiguracionElementoSGR)
        Dim ds As DsClaseControl
        If (Me.lblIdEstudioAmenaza.Text <> "") Then
            idEmpresa = Me.lblIdEmpresa.Text
        Else
            idEmpresa = Request("IdEmpresa")
        End If
        ds = proxy.ConsultarClaseControl(idEmpresa)
        Dim dsEfectividadControl As DsEfectividadControl = proxy.ConsultarEfectividad(idEmpresa)
        Dim dsTipoControl As DsTipoControl = proxy.ConsultarTipoControl()
        drpClaseControl.DataSource = ds
        drpClaseControl.DataTextField = ds.TblClaseControl.textoColumn.ColumnName
        drpClaseControl.DataValueField = ds.TblClaseControl.idClaseColumn.ColumnName
        drpClaseControl.DataBind()
        ' The empty entry is added after DataBind, because binding replaces the list items.
        WebCambios.adicionaVacioADropDown(drpClaseControl)

        Me.drpEfectividadControl.DataSource = dsEfectividadControl
        Me.drpEfectividadControl.DataTextField = dsEfectividadControl.TblEfectividadControl.textoColumn.ColumnName
        Me.drpEfectividadControl.DataValueField = dsEfectividadControl.TblEfectividadControl.idEfectividadControlColumn.ColumnName
        Me.drpEfectividadControl.DataBind()
        WebCambios.adicionaVacioADropDown(drpEfectividadControl)

        Me.drpTipoControl.DataSource = dsTipoControl
        Me.drpTipoControl.DataTextField = dsTipoControl.TblTipoControl.textoColumn.ColumnName
        Me.drpTipoControl.DataValueField = dsTipoControl.TblTipoControl.idTipoColumn.ColumnName
        Me.drpTipoControl.DataBind()
        WebCambios.adicionaVacioADropDown(drpTipoControl)

    End Sub

    ''' <summary>
    ''' Saves the edited control only when the server validators for description and detail passed.
    ''' </summary>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If Page.IsValid Then
            AgregarControl()
        End If

    End Sub

    ''' <summary>
    ''' Guarda la información del control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AgregarControl()
        ' Shared by the edit and create buttons. It builds a single DsControl row and fills it
        ' from the form and the context labels, then saves it through the service.
        Dim idUsuario As Integer
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        idUsuario = sesion.IdUsuario
        Dim dsControl As New DsControl
        ' One new row is added and then filled through index 0. Every later assignment relies on
        ' that single row.
        dsControl.TblControl.AddTblControlRow(dsControl.TblControl.NewTblControlRow)

        ' Without a study-threat context, the company and control ids are taken again from the
        ' request, so the values saved match the URL.
        If (Me.lblIdEstudioAmenaza.Text <> "") Then
            idEmpresa = Me.lblIdEmpresa.Text
        Else
            Me.lblIdEmpresa.Text = Request("IdEmpresa")
            Me.lblIdControl.Text = Request.Params("IdControl")
        End If

        ' 0 is sent when no control id is known. The id returned by GuardarControl is stored back
        ' in lblIdControl.
        If (Me.lblIdControl.Text <> "") Then
            dsControl.TblControl(0).idControl = Me.lblIdControl.Text
        Else
            dsControl.TblControl(0).idControl = 0
        End If

        dsControl.TblControl(0).idEmpresa = Me.lblIdEmpresa.Text
        dsControl.TblControl(0).idClase = drpClaseControl.SelectedValue
        dsControl.TblControl(0).idEfectividadControl = drpEfectividadControl.SelectedValue
        dsControl.TblControl(0).idTipo = drpTipoControl.SelectedValue
        dsControl.TblControl(0).descripcionControl = txtControl.Text
        dsControl.TblControl(0).detalleControl = txtDetalleControl.Text
        dsControl.TblControl(0).codigo = txtCodigo.Text
        dsControl.TblControl(0).idUsuario = idUsuario

        ' Precedence of contexts is scenario, then treatment action, then step 4.1, then
        ' standalone. For example, a request carrying both IdEstudioEscenario and
        ' idAccionTratamiento takes the scenario branch and saves idAccionTratamiento as 0. Every
        ' unused link id is saved as 0.
        If (Me.lblIdEstudioEscenario.Text <> "") Then
            dsControl.TblControl(0).idAmenaza = Me.lblIdAmenaza.Text
            dsControl.TblControl(0).idEmpresa = Me.lblIdEmpresa.Text
            dsControl.TblControl(0).idEstudio = Me.lblIdEstudio.Text
            dsControl.TblControl(0).idEstudioAmenaza = Me.lblIdEstudioAmenaza.Text
            dsControl.TblControl(0).idEstudioAmenazaEscenario = Me.lblIdEstudioAmenazaEscenario.Text
            dsControl.TblControl(0).idEstudioEscenario = Me.lblIdEstudioEscenario.Text
            dsControl.TblControl(0).idAccionTratamiento = 0

        ElseIf (Me.lblIdAccionTratamiento.Text <> "") Then
            dsControl.TblControl(0).idAccionTratamiento = Me.lblIdAccionTratamiento.Text
            dsControl.TblControl(0).idAmenaza = Me.lblIdAmenaza.Text
            dsControl.TblControl(0).idEmpresa = Me.lblIdEmpresa.Text
            dsControl.TblControl(0).idEstudio = Me.lblIdEstudio.Text
            dsControl.TblControl(0).idEstudioAmenaza = Me.lblIdEstudioAmenaza.Text
            dsControl.TblControl(0).idEstudioEscenario = 0
            dsControl.TblControl(0).idEstudioAmenazaEscenario = 0

        ElseIf (Me.lblPasoCuatroUno.Text <> "") Then
            dsControl.TblControl(0).idAmenaza = Me.lblIdAmenaza.Text
            dsControl.TblControl(0).idEmpresa = Me.lblIdEmpresa.Text
            dsControl.TblControl(0).idEstudio = Me.lblIdEstudio.Text
            ' In step 4.1 the study-threat id comes from lblPasoCuatroUno, matching how Page_Load
            ' used that value.
            dsControl.TblControl(0).idEstudioAmenaza = Me.lblPasoCuatroUno.Text
            dsControl.TblControl(0).idEstudioEscenario = 0
            dsControl.TblControl(0).idEstudioAmenazaEscenario = 0
            dsControl.TblControl(0).idAccionTratamiento = 0
        Else
            dsControl.TblControl(0).idAmenaza = 0
            dsControl.TblControl(0).idEstudio = 0
            dsControl.TblControl(0).idEstudioAmenaza = 0
            dsControl.TblControl(0).idEstudioAmenazaEscenario = 0
            dsControl.TblControl(0).idEstudioEscenario = 0
            dsControl.TblControl(0).idAccionTratamiento = 0

        End If
        Dim proxy As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            WebCambios.LlenarDatosAuditoria(dsControl)
            ' The threat-control link is written only when both idEstudioAmenaza and
            ' idEstudioEscenario are in the request. The id returned by the save is converted to
            ' Integer for the link.
            If (Not IsNothing(Request.Params("idEstudioAmenaza")) And (Not IsNothing(Request.Params("idEstudioEscenario")))) Then
                Me.lblIdControl.Text = proxy.GuardarControl(dsControl)
                GuardarRelacionAmenazaControl(Me.lblIdControl.Text)
            Else
                Me.lblIdControl.Text = proxy.GuardarControl(dsControl)
            End If

            ' After a successful save the edit and add buttons are hidden, so the form cannot be
            ' submitted twice. The only action left is to start another control.
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", _
                                                        "lblExito"))
            lblExito.Visible = True
            btnAdicionarOtroControl.Visible = True
            btnAceptar.Visible = False
            btnAgregarControl.Visible = False
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            'Se llena los errores
            ucErroresLN.llenarErrores(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Reads the study threat from the request again to get its threat id. It then finds the
    ''' threat-control link for that threat and control through a single IDataBase, creating one
    ''' when none exists. Finally it registers the link for the scenario and study threat, and
    ''' updates that study threat's bypass data.
    ''' </summary>
    Sub GuardarRelacionAmenazaControl(ByVal idControl As Integer)
        Dim amenazaControl As New DsAmenazaControl
        Dim cntAmenazaControl As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim DaoAmenazaControl As New Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR.DaoAmenazaControl
        Dim DaoEstudioAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim dsEstudioAmenaza As DsEstudioAmenaza = DaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenaza(Request("idEstudioAmenaza"))
        Dim audEscenarioAmenazaControl As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEscenarioAmenazaControl
        amenazaControl = DaoAmenazaControl.ConsultarAmenazaControlPoridAmenazaAndidControlConDb(dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza, idControl, cntAmenazaControl)
        Dim idamenazaControl As Integer
        ' For example, if control 15 is already linked to threat 4, the existing idAmenazaControl
        ' is reused. Otherwise a row with id 0 is saved, and the id the DAO returns is used.
        If amenazaControl.TblAmenazaControl.Count = 0 Then
            amenazaControl.TblAmenazaControl.AddTblAmenazaControlRow(amenazaControl.TblAmenazaControl.NewTblAmenazaControlRow)
            amenazaControl.TblAmenazaControl(0).idAmenazaControl = 0
            amenazaControl.TblAmenazaControl(0).idAmenaza = dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza
            amenazaControl.TblAmenazaControl(0).idControl = idControl
            idamenazaControl = DaoAmenazaControl.GuardarAmenazaControl(amenazaControl, cntAmenazaControl)

        Else

            idamenazaControl = amenazaControl.TblAmenazaControl(0).idAmenazaControl
        End If
        audEscenarioAmenazaControl.AgregarControlesporEscenarioyAmenaza(Request("idEstudioEscenario"), Request("idEstudioAmenaza"), idamenazaControl)
        audEscenarioAmenazaControl.ActualizarByPassdeTablaEstudioamenazaControlporEscenario(Request("idEstudioAmenaza"))
    End Sub
    ''' <summary>
    ''' Evento que valida la longitud de la descripción del control
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvDescripcionControl_ServerValidate(ByVal source As Object, ByVal args As ServerValidateEventArgs) Handles cvDescripcionControl.ServerValidate
        ' Text longer than the box's MaxLength fails, and the message receives MaxLength as its
        ' first format argument. For example, with MaxLength 500, 501 characters fail and 500
        ' pass. With MaxLength 0, any non-empty text fails.
        Dim longitudTexto As Integer = args.Value.Length
        If longitudTexto > txtControl.MaxLength() Then
            args.IsValid = False
            Me.cvDescripcionControl.Text = String.Format(GetGlobalResourceObject("Idioma", _
                                                           "lblMaximoCaracter"), txtControl.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    ''' <summary>
    ''' Evento que valida la longitud de la descripción del detalle
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    ''' <remarks></remarks>
    Protected Sub cvDetalleControl_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleControl.ServerValidate
        ' Same rule as the description validator, applied to txtDetalleControl and its MaxLength.
        Dim longitudTexto As Integer = args.Value.Length
        If longitudTexto > txtDetalleControl.MaxLength() Then
            args.IsValid = False
            Me.cvDetalleControl.Text = String.Format(GetGlobalResourceObject("Idioma", _
                                                           "lblMaximoCaracter"), txtDetalleControl.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    ''' <summary>
    ''' Carga la información del control
    ''' </summary>
    ''' <param name="IdControl">identificador único del control</param>
    ''' <remarks></remarks>
    Private Sub CargarControl(ByVal IdControl As Integer)
        ' Reads the first row for the id. A null detail or code becomes an empty text box. The
        ' three list selections require the lists to be bound already by CargarCombos.
        Dim proxy As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsControlLogica As DsControl = proxy.ConsultarControles(IdControl)
        txtControl.Text = dsControlLogica.TblControl(0).descripcionControl
        If dsControlLogica.TblControl(0).IsdetalleControlNull Then
            txtDetalleControl.Text = ""
        End If
        If Not dsControlLogica.TblControl(0).IsdetalleControlNull Then
            txtDetalleControl.Text = dsControlLogica.TblControl(0).detalleControl
        End If
        If dsControlLogica.TblControl(0).IscodigoNull Then
            txtCodigo.Text = ""
        End If
        If Not dsControlLogica.TblControl(0).IscodigoNull Then
            txtCodigo.Text = dsControlLogica.TblControl(0).codigo
        End If
        Me.drpClaseControl.SelectedValue = dsControlLogica.TblControl(0).idClase
        Me.drpEfectividadControl.SelectedValue = dsControlLogica.TblControl(0).idEfectividadControl
        Me.drpTipoControl.SelectedValue = dsControlLogica.TblControl(0).idTipo
    End Sub

    ''' <summary>
    ''' Reloads the page for a new control in the same context, choosing step 4.1 first, then the
    ''' study threat, then the company alone. With "modulo" present it also carries modulo=AR, id
    ''' and idEstudio. In the study-threat case without a module, IdEmpresa is left out, and the new
    ''' page takes the company from the threat lookup.
    ''' </summary>
    Protected Sub btnAdicionarOtroControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtroControl.Click
        If (Me.lblPasoCuatroUno.Text <> "") Then
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PasoCuatroUno=" + Me.lblPasoCuatroUno.Text + "&idUsuario=" + Request("idUsuario") + "&modulo=AR&id=" + Request("id") + "&idEstudio=" + Request("idEstudio"))
            Else
                Response.Redirect("EditarControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PasoCuatroUno=" + Me.lblPasoCuatroUno.Text + "&idUsuario=" + Request("idUsuario"))
            End If

        ElseIf (Me.lblIdEstudioAmenaza.Text <> "") Then
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdEstudioEscenario=" + Me.lblIdEstudioEscenario.Text + "&IdEstudioAmenaza=" + Me.lblIdEstudioAmenaza.Text + "&idUsuario=" + Request("idUsuario") + "&modulo=AR&id=" + Request("id") + "&idEstudio=" + Request("idEstudio"))
            Else
                Response.Redirect("EditarControl.aspx?IdEstudioEscenario=" + Me.lblIdEstudioEscenario.Text + "&IdEstudioAmenaza=" + Me.lblIdEstudioAmenaza.Text + "&idUsuario=" + Request("idUsuario"))
            End If

        Else
            If (Not IsNothing(Request("modulo"))) Then
                Response.Redirect("EditarControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&idUsuario=" + Request("idUsuario") + "&modulo=AR&id=" + Request("id") + "&idEstudio=" + Request("idEstudio"))
            Else
                Response.Redirect("EditarControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&idUsuario=" + Request("idUsuario"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefills the description and detail from the treatment action. It then follows the action's
    ''' improvement plan to its idEstudioAmenaza, which it stores in lblIdEstudioAmenaza, and looks
    ''' up that study threat to fill the threat, company and study labels.
    ''' </summary>
    Private Sub CargarAccionTratamiento(ByVal idAccionTratamiento As Integer)
        Dim proxy As ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio( _
                               LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim proxyConfig As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio( _
                                 LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsAccionTratamiento As DsAccionTratamiento
        dsAccionTratamiento = proxy.ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(idAccionTratamiento)
        txtControl.Text = dsAccionTratamiento.TblAccionTratamiento(0).descripcionAccion
        txtDetalleControl.Text = dsAccionTratamiento.TblAccionTratamiento(0).detalleAccion
        Dim idPlanMejoramiento As Integer = dsAccionTratamiento.TblAccionTratamiento(0).idPlanMejoramientoAmenaza
        Dim dsPlanMejoramientoAmenaza As DsPlanMejoramientoAmenaza
        proxy.ConsultarAmenazaEnEjecutarSeguimiento(idPlanMejoramiento)
        dsPlanMejoramientoAmenaza = proxy.ConsultarDatosPlanMejoramientoAmenaza(idPlanMejoramiento)
        Me.lblIdEstudioAmenaza.Text = dsPlanMejoramientoAmenaza.TblPlanMejoramientoAmenaza(0).idEstudioAmenaza
        ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(Me.lblIdEstudioAmenaza.Text)

    End Sub

    ''' <summary>
    ''' Create path, also used for step 4.1. It saves only when the validators passed, like
    ''' btnAceptar_Click.
    ''' </summary>
    Protected Sub btnAgregarControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarControl.Click
        If Page.IsValid Then
            AgregarControl() 'Para paso 4.1
        End If
    End Sub

End Class
