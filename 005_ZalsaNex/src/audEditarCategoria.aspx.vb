Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls
Imports System.Linq
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.Core
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
''' <summary>
''' Creates or edits a risk category for a company, choosing internal or external planning menus
''' from the moduloplaneacion query value (1 means internal, anything else external). On the first
''' request Page_Load reads IdCategoria, IdEmpresa and IdEstudio from the query string, fills the
''' form and keeps those ids in hidden labels. On every request it copies the labels back into the
''' fields, so the click handlers can use them. The permission checks then disable saving for some
''' profiles or for a finished planning study. Saving builds a one-row category dataset from the
''' labels and controls, sends it to the configuration service and redirects to the category list.
''' </summary>
Public Class audEditarCategoria
    Inherits BasePage


#Region "Atributos"

    ''' <summary>
    ''' These fields start empty on every request; Page_Load refills them from the labels, so any
    ''' handler using them depends on Page_Load having run first.
    ''' </summary>
    Dim idEmpresa As Integer
    Private idCategoria As Integer
    Private idEstudio As Integer

#End Region

#Region "Metodos Page"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        'Se cargan los menús dependiendo de la URL.
        If Request.Item("moduloplaneacion") = 1 Then
            Dim master As EncabezadoAudap
            Dim url As String

            master = Me.Master
            ' The menu URL carries the company, fiscal period and user forward with
            ' moduloplaneacion fixed to 1, while the other branch uses 2, so menu links keep the
            ' same mode.
            url = String.Concat("?idEmpresa=", Request.Item("IdEmpresa"), "&moduloplaneacion=1&PeriodoFiscal=", Request.Item("PeriodoFiscal"), "&idUsuario=", Request.Item("idUsuario"))

            master.CargarMenuPlaneacionAnualInternas("040202", 8, url, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            master.RutaPagina("0402020103", url)
        Else

            Dim master As EncabezadoAudap
            Dim url As String

            master = Me.Master
            url = String.Concat("?idEmpresa=", Request.Item("IdEmpresa"), "&moduloplaneacion=2&PeriodoFiscal=", Request.Item("PeriodoFiscal"), "&idUsuario=", Request.Item("idUsuario"))

            master.CargarMenuPlaneacionAnualExternas("040201", 8, url, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            master.RutaPagina("0402010103", url)
        End If
        If IsPostBack = False Then
            ' An IdCategoria in the query means an existing category is being edited; without it
            ' the form starts blank and the save sends id 0.
            If IsNothing(Request.Params("IdCategoria")) = False Then
                idCategoria = CInt(Request.Params("IdCategoria"))
                ' The category is loaded before CargarComboModRiesgo runs, because that method
                ' reads lblIdModRiesgo, which CargarCategoria sets, to preselect the modality.
                Me.CargarCategoria(idCategoria)
            End If

            If IsNothing(Request.Item("IdEmpresa")) = False Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
                Me.CargarNombreEmpresa(CInt(Request.Item("IdEmpresa")))
                Me.CargarComboModRiesgo(idEmpresa)
            End If

            ' When a study is given, its company replaces the one from IdEmpresa: the name and the
            ' modality combo are loaded a second time for that company.
            If IsNothing(Request.Params("IdEstudio")) = False Then
                idEstudio = CInt(Request.Params("IdEstudio"))
                lblIdEmpresa.Text = Me.obtenerDatosEmpresa(idEstudio)
                Me.CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                Me.CargarComboModRiesgo(CInt(lblIdEmpresa.Text))
            End If

            ' The labels hold the ids across postbacks, where query-derived values must survive
            ' button clicks.
            lblIdCategoria.Text = Request.Params("IdCategoria")
            lblIdEstudio.Text = Request.Item("IdEstudio")

            ' Without a study, lblIdEmpresa has not been set by obtenerDatosEmpresa, so it takes
            ' the query value instead.
            If lblIdEstudio.Text = "" Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
            End If

        End If
        ' This runs on postbacks too, restoring the fields that the click handlers and redirects
        ' read.
        If lblIdCategoria.Text <> "" Then
            idCategoria = CInt(lblIdCategoria.Text)
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If
        If Request.Item("moduloplaneacion") = 1 Then
            ValidarPermisosSoloLecturaInternas()
        Else
            ValidarPermisosSoloLecturaExternas()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the user's profile for the company and the internal planning state for the fiscal
    ''' period. If there is no profile row, Response.Redirect ends the request, so the later Rows(0)
    ''' reads are not reached.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaInternas()
        Dim daoUsu As New DaoUsuario()
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim consUsu As DataSet = daoUsu.PerfilUsuario(datosSesion.IdUsuario, Request.Item("idEmpresa"), 0)
        Dim manager As New audDaoEstadosPlaneacion()
        Dim ds As DataSet = manager.ConsultarEstadoDeplanInterno(CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")))
        If consUsu.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        'Se toma el perfil del usuario actual y se bloquean las opciones según el perfil.
        If consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            Me.btnAgregarCategoria.Enabled = False
        End If
        'Se verifica el estado del estudio de planeación, si se encuentra finalizado, se bloquean las opciones de agregar, modificar y eliminar.
        If ds.Tables(0).Rows.Count > 0 AndAlso (ds.Tables(0).Rows(0)("terminado") = 1 Or ds.Tables(0).Rows(0)("terminado") = True) Then
            Me.btnAgregarCategoria.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same checks as the internal version, but against the external planning state, and terminado
    ''' is compared only with 1.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaExternas()
        Dim daoUsu As New DaoUsuario()
        Dim datosSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim consUsu As DataSet = daoUsu.PerfilUsuario(datosSesion.IdUsuario, Request.Item("idEmpresa"), 0)

        Dim manager As New audDaoEstadosPlaneacion()
        Dim ds As DataSet = manager.ConsultarEstadoDeplanExternas(CInt(Request.Item("periodoFiscal")), CInt(Request.Item("idEmpresa")))

        If consUsu.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        'Se toma el perfil del usuario actual y se bloquean las opciones según el perfil.
        If consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or consUsu.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            Me.btnAgregarCategoria.Enabled = False
        End If

        'Se verifica el estado del estudio de planeación, si se encuentra finalizado, se bloquean las opciones de agregar, modificar y eliminar.
        If ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("terminado") = 1 Then
            Me.btnAgregarCategoria.Enabled = False
        End If
    End Sub

#End Region

#Region "Operaciones Asincronas"


    ''' <summary>
    ''' Loads the study and takes the company id from its first row. It also writes that id into
    ''' lblIdEmpresa and returns the label text, so callers get a string wrapped as Object.
    ''' </summary>
    Private Function obtenerDatosEmpresa(ByVal idEstudio As Integer) As Object
        Dim sist As ISistemaGestionRiesgosEtapaUno

        sist = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sist.CargarEstudio(idEstudio)

        lblIdEmpresa.Text = dsEstudio.TblEstudio(0).idEmpresa

        Return lblIdEmpresa.Text
    End Function

    ''' <summary>
    ''' Fills the text boxes from the first row of the loaded category, writing the code only when
    ''' it is not null. The modality id and the two provision values are copied into labels, so
    ''' AgregarCategoria can write them back unchanged.
    ''' </summary>
    Private Function CargarCategoria(ByVal IdCategoria As Integer) As Integer
        Dim ds As DsCategoriaRiesgo

        Dim configElem As IConfiguracionElementoSGR
        configElem = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ds = configElem.CargarCategoria(IdCategoria)

        Me.txtDescripcionCategoria.Text = ds.TblCategoriaRiesgo(0).descripcionCategoria
        Me.txtDetalleCategoria.Text = ds.TblCategoriaRiesgo(0).detalleCategoria
        If ds.TblCategoriaRiesgo(0).IscodigoNull = False Then Me.txtCodigo.Text = ds.TblCategoriaRiesgo(0).codigo

        Try
            ' A modality id of 0 leaves lblIdModRiesgo empty, so the combo keeps its default
            ' selection. Any exception in this block is swallowed, leaving the rest of these
            ' labels unset while loading continues.
            If ds.TblCategoriaRiesgo(0).idModRiesgo <> 0 Then
                Me.lblIdModRiesgo.Text = CStr(ds.TblCategoriaRiesgo(0).idModRiesgo)
            End If

            If ds.TblCategoriaRiesgo(0).IsprovisionNull = False Then
                lblProvision.Text = CStr(ds.TblCategoriaRiesgo(0).provision)
            End If
            If ds.TblCategoriaRiesgo(0).IssaldoProvisionNull = False Then
                lblSaldoProvision.Text = CStr(ds.TblCategoriaRiesgo(0).saldoProvision)
            End If
        Catch ex As Exception
            'OCURRIO ERROR
        End Try

        Return ds.TblCategoriaRiesgo(0).idModRiesgo
    End Function

    Protected Sub btnAgregarCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCategoria.Click
        ' Page.IsValid includes cvDetalleCategoria, so an over-long detail prevents the save.
        If (Me.Page.IsValid = True) Then
            Me.AgregarCategoria()
        End If
    End Sub


    ''' <summary>
    ''' Builds a single new row instead of editing a loaded one. Every column the service needs is
    ''' therefore set here from the labels and controls, and the method returns the saved id, or 0
    ''' after a business error.
    ''' </summary>
    Private Function AgregarCategoria() As Integer
        Dim idUsuario As Integer
        Dim ds As DsCategoriaRiesgo
        Dim datosSesion As Sesion
        Dim configElem As IConfiguracionElementoSGR

        datosSesion = Session(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        ds = New DsCategoriaRiesgo()
        ds.TblCategoriaRiesgo.AddTblCategoriaRiesgoRow(ds.TblCategoriaRiesgo.NewTblCategoriaRiesgoRow())

        ' An empty lblIdCategoria leaves idCategoriaRiesgo at 0, which distinguishes a new
        ' category from an edit.
        If lblIdCategoria.Text <> "" Then
            ds.TblCategoriaRiesgo(0).idCategoriaRiesgo = CInt(lblIdCategoria.Text)
            If lblIdModRiesgo.Text.Trim() <> "" Then
                ds.TblCategoriaRiesgo(0).idModRiesgo = CInt(lblIdModRiesgo.Text)
            End If
        Else
            ds.TblCategoriaRiesgo(0).idCategoriaRiesgo = 0
        End If
        ' A visible combo overrides the modality taken from the label. For example, label 5 with
        ' "7" selected saves 7. A selected item with a blank value saves 0.
        If drpModRiesgo.Visible Then
            If drpModRiesgo.SelectedIndex > -1 Then
                If drpModRiesgo.SelectedValue.Trim() <> "" Then
                    ds.TblCategoriaRiesgo(0).idModRiesgo = CInt(drpModRiesgo.SelectedValue)
                Else
                    ds.TblCategoriaRiesgo(0).idModRiesgo = 0
                End If
            End If
        End If
        ' CInt throws if lblIdEmpresa is empty, which happens when neither IdEmpresa nor IdEstudio
        ' was in the original query.
        ds.TblCategoriaRiesgo(0).idEmpresa = CInt(lblIdEmpresa.Text)
        ds.TblCategoriaRiesgo(0).descripcionCategoria = Me.txtDescripcionCategoria.Text
        ds.TblCategoriaRiesgo(0).detalleCategoria = Me.txtDetalleCategoria.Text
        ds.TblCategoriaRiesgo(0).codigo = Me.txtCodigo.Text
        ' Provision and its balance are only carried over from what CargarCategoria loaded; an
        ' empty label saves 0, as for a new category.
        If lblProvision.Text.Trim() <> "" Then
            ds.TblCategoriaRiesgo(0).provision = CDec(lblProvision.Text)
        Else
            ds.TblCategoriaRiesgo(0).provision = 0
        End If

        If lblSaldoProvision.Text.Trim() <> "" Then
            ds.TblCategoriaRiesgo(0).saldoProvision = CDec(lblSaldoProvision.Text)
        Else
            ds.TblCategoriaRiesgo(0).saldoProvision = 0
        End If

        ds.TblCategoriaRiesgo(0).idUsuario = idUsuario


        configElem = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Try
            ' Audit fields are filled on the dataset before it is handed to the service.
            WebCambios.LlenarDatosAuditoria(ds)

            idCategoria = configElem.GuardarCategoria(ds)

            ' The list page receives the same company, study, mode, period and user context. The
            ' redirect ends the request, and the ThreadAbortException it raises is not caught by
            ' the ExceptionLogicaNegocio handler below.
            Response.Redirect("audListarCategorias.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&moduloplaneacion=" & Request.Item("moduloplaneacion") & "&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario"))
            Me.lblExito.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblExito")))
            Me.lblExito.Visible = True
            Me.btnAgregarCategoria.Visible = False
            Me.btnAdicionarOtraCategoria.Visible = True
            Me.btnCancelar.Visible = False
            Return idCategoria

        Catch eln As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(eln)
            Me.btnAgregarCategoria.Visible = True
            Me.btnAdicionarOtraCategoria.Visible = False
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Shows the name from the first company row returned for the id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim ds As DsEmpresa

        Dim configElem As IConfiguracionEmpresa
        configElem = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ds = configElem.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub

#End Region

#Region "Eventos Controles"

    Protected Sub btnAdicionarOtraCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtraCategoria.Click
        ' Reopens this page without IdCategoria, so the form comes up blank for a new category
        ' while keeping the company, study and planning context.
        Response.Redirect("audEditarCategoria.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&moduloplaneacion=" & Request.Item("moduloplaneacion") & "&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Returns to whatever URL is kept in the session under paginaVolver.
        Response.Redirect(CStr(Session("paginaVolver")))
    End Sub

    ''' <summary>
    ''' Server-side length check on the detail text against the text box's MaxLength. For example,
    ''' with MaxLength 500, a 501-character value fails and the message is formatted with 500.
    ''' </summary>
    Protected Sub cvDetalleCategoria_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleCategoria.ServerValidate
        Dim i As Integer = args.Value.Length

        'Si es mayor al Maximo Solicitado, IsValid=False, da Error
        'Si es menor al Maximo Solicitado, IsValid=True
        If i > Me.txtDetalleCategoria.MaxLength Then
            args.IsValid = False
            Me.cvDetalleCategoria.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), Me.txtDetalleCategoria.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    ''' <summary>
    ''' Binds the company's modalities with the name as text and idModRiesgo as value. It then
    ''' preselects the id stored in lblIdModRiesgo, which must be among the bound values for the
    ''' selection to succeed.
    ''' </summary>
    Private Sub CargarComboModRiesgo(ByVal idEmpresa As Integer)

        Dim srvConfigProc As IConfiguracionElementoSGR
        srvConfigProc = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim ds As DsModRiesgo
        ds = srvConfigProc.ConsultarModRiesgos(idEmpresa)

        Me.drpModRiesgo.DataSource = ds
        Me.drpModRiesgo.DataTextField = ds.TblModRiesgo.nombreModalidadColumn.ColumnName
        Me.drpModRiesgo.DataValueField = ds.TblModRiesgo.idModRiesgoColumn.ColumnName

        Me.drpModRiesgo.DataBind()
        If lblIdModRiesgo.Text <> "" Then Me.drpModRiesgo.SelectedValue = lblIdModRiesgo.Text
    End Sub


#End Region
End Class
