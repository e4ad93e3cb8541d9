Imports System.Web.UI.WebControls
Imports System
Imports System.Data
Imports System.Web

Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Seguridad
Imports Com.Alvozo.LogicaNegocio.Administracion.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes
''' <summary>
''' Clase de panel para editar agente generador 
''' </summary>
''' <remarks></remarks>
Partial Public Class EditarAgenteGenerador
    Inherits BasePage

    ''' <summary>
    ''' Company id for the current request. It is rebuilt from lblIdEmpresa at the end of every
    ''' load, so postbacks get it from the label's state and not from this field.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Agent id, rebuilt from lblIdAgente on each load; it stays zero while the form is creating a
    ''' new agent.
    ''' </summary>
    Private idAgente As Integer

    ''' <summary>
    ''' Threat-study id, set from the query string on the first load and again from
    ''' lblIdEstudioAmenaza on every load, then carried into the redirect URLs.
    ''' </summary>
    Private idEstudioAmenaza As Integer
    Private idActivo As Integer
    ''' <summary>
    ''' Runs on every request and first hides the follow-up buttons and the business-error control.
    ''' They reappear only after a successful save or when an existing agent is loaded. Only the
    ''' first request reads the query string into labels, loads names, builds the menu and applies
    ''' permissions; later postbacks rely on the labels keeping their values.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        btnAdicionarOtroAgente.Visible = False
        btnSegmentos.Visible = False
        ucErroresLN.Visible = False
        idActivo = Request.Params("IdActivo")
        If Not Me.IsPostBack Then
            lblIdEmpresa.Text = Request("idEmpresa")

            If Not IsNothing(Request.Params("IdEmpresa")) Then
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request.Params("IdAgente")) Then
                lblIdAgente.Text = Request("IdAgente")
                ' With IdAgente present the form edits that agent and CargarAgente also shows the
                ' segments button; without it the form stays blank for a new agent.
                CargarAgente(CInt(Request("IdAgente")))
            End If
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = CInt(Request("IdEstudioAmenaza"))

            End If


            'Se cargan accesos directos
            Dim masterPage As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' Shared query string for the master page's menu and breadcrumb. For example,
            ' idEmpresa 3, idEstudio 7 and idUsuario 2 give
            ' "?idEmpresa=3&idEstudio=7&idUsuario=2".
            Dim sAccesosDirectos As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            'Si el estudio es de operacion
            If (String.IsNullOrEmpty(Request("mod"))) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                masterPage.CargarMenu("0403", 8, sAccesosDirectos, 0, CInt(Request("idEmpresa")))
                masterPage.RutaPagina("0403020207", sAccesosDirectos)
            Else 'Si el estudio es de gestion de riesgos
                obtenerNombreEstudio(CInt(Request("idEstudio")))
                masterPage.CargarMenu("0404", 6, sAccesosDirectos, CInt(Request("idEstudio")), CInt(lblIdEmpresa.Text))
                masterPage.RutaPagina("04040305", sAccesosDirectos)
            End If
            'Se validan los permisos
            Permisos()
        End If

        ' This runs on postbacks too, where the private fields start again at zero. An empty label
        ' leaves its field at zero.
        lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
        If Not lblIdAgente.Text = "" Then
            idAgente = CInt(lblIdAgente.Text)
        End If
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If Not lblIdEstudioAmenaza.Text = "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reads the session user's profile for this company from the first row of the first table, so
    ''' at least one row must come back. Team leader, company manager and profiles 6 and 17 cannot
    ''' save or add, but can still open segments. A consultant can save or add only when "mod" is
    ''' present. Other profiles keep the buttons' markup settings.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim dsPerfilUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim idPerfil = dsPerfilUsuario.Tables(0).Rows(0)("idPerfil")
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse
         idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse
         idPerfil = 6 OrElse
         idPerfil = 17 Then
            btnAceptar.Enabled = False
            btnAdicionarOtroAgente.Enabled = False
            btnSegmentos.Enabled = True
        Else
            If idPerfil = Sesion.perfilEnum.Consultor Then
                btnAceptar.Enabled = (Not String.IsNullOrEmpty(Request("mod")))
                btnAdicionarOtroAgente.Enabled = (Not String.IsNullOrEmpty(Request("mod")))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Metodo para cargar el nombre de la empresa que corresponda a el numero de idEmpresa enviado en referencia
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        ' The company name comes from the first row returned, so an id with no matching row fails
        ' on index 0.
        Dim iConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim TblEmpresa As DsEmpresa = iConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreE.Text = TblEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Metodo para obtener el nombre de un estudio dependiendo si es un estudio de operacion o un estudio de Gestion de riesgos
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' The risk-management layout shows the study labels and hides the code field;
        ' AgregarAgente still sends whatever txtCodigo holds.
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        lblCodigo.Visible = False
        txtCodigo.Visible = False

        Dim iSGREst As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = iSGREst.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
    End Sub
    ''' <summary>
    ''' Fills the form from the first row returned for the agent. The type radio list is selected by
    ''' the row's interno value, and a null description or code becomes an empty text box. It also
    ''' shows the segments button, because the agent already exists.
    ''' </summary>
    Private Sub CargarAgente(ByVal IdAgente As Integer)
        btnSegmentos.Visible = True

        Dim iConfigElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim tblAgente As DsAgenteGenerador = iConfigElementoSGR.CargarAgente(IdAgente)
        txtAgente.Text = tblAgente.TblAgenteGenerador(0).nombreAgente
        rbtnTipoAgente.SelectedValue = tblAgente.TblAgenteGenerador(0).interno
        If tblAgente.TblAgenteGenerador(0).IsdescripcionAgenteNull Then
            txtDescripcionAgente.Text = ""
        End If
        If Not tblAgente.TblAgenteGenerador(0).IsdescripcionAgenteNull Then
            txtDescripcionAgente.Text = tblAgente.TblAgenteGenerador(0).descripcionAgente
        End If
        If tblAgente.TblAgenteGenerador(0).IscodigoNull Then
            txtCodigo.Text = ""
        End If
        If Not tblAgente.TblAgenteGenerador(0).IscodigoNull Then
            txtCodigo.Text = tblAgente.TblAgenteGenerador(0).codigo
        End If
    End Sub


    ''' <summary>
    ''' Metodo para agregar agente al guardar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The save runs only when every validator on the page passes, including the three
        ' server-side length checks below.
        If Me.Page.IsValid Then
            AgregarAgente()
        End If
    End Sub

    ''' <summary>
    ''' Metodo para guardar el agente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AgregarAgente()
        ' Builds a one-row dataset holding the form values that is handed to the service's save
        ' call.
        Dim dsAgente As New DsAgenteGenerador

        dsAgente.TblAgenteGenerador.AddTblAgenteGeneradorRow(dsAgente.TblAgenteGenerador.NewTblAgenteGeneradorRow())
        lblIdEmpresa.Text = Request("IdEmpresa")
        ' The ids are re-read from the request, not from the labels. When IdAgente is absent, the
        ' row carries idAgente 0.
        lblIdAgente.Text = Request.Params("IdAgente")
        If Not lblIdAgente.Text = "" Then
            dsAgente.TblAgenteGenerador(0).idAgente = CInt(lblIdAgente.Text)
        Else
            dsAgente.TblAgenteGenerador(0).idAgente = 0
        End If

        dsAgente.TblAgenteGenerador(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dsAgente.TblAgenteGenerador(0).nombreAgente = txtAgente.Text
        dsAgente.TblAgenteGenerador(0).descripcionAgente = txtDescripcionAgente.Text
        ' CBool needs the radio list's values to convert to Boolean, for example "True" or
        ' "False".
        dsAgente.TblAgenteGenerador(0).interno = CBool(rbtnTipoAgente.SelectedValue)
        dsAgente.TblAgenteGenerador(0).codigo = txtCodigo.Text

        Dim iConfigElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            ' Audit data is filled in before the call. The id returned by the service becomes the
            ' label and field value. On success the save button is hidden, so one view saves once,
            ' and the buttons for adding another agent and for segments appear.
            WebCambios.LlenarDatosAuditoria(dsAgente)
            lblIdAgente.Text = iConfigElementoSGR.GuardarAgente(dsAgente)
            idAgente = CInt(lblIdAgente.Text)

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAceptar.Visible = False

            btnAdicionarOtroAgente.Visible = True
            btnSegmentos.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    Protected Sub cvDetalleAgente_ServerValidate(source As Object, args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleAgente.ServerValidate
        ' Each length validator compares the entered length with its text box's MaxLength through
        ' WebCambios. It also sets its message from the "lblMaximoCaracter" resource, with the
        ' limit filled in.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionAgente.MaxLength)
        cvDetalleAgente.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionAgente.MaxLength)
    End Sub
    Protected Sub cvAgente_ServerValidate(source As Object, args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvAgente.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtAgente.MaxLength)
        cvAgente.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtAgente.MaxLength)
    End Sub

    Protected Sub cvCodigo_ServerValidate(source As Object, args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

    ''' <summary>
    ''' Reloads this page without IdAgente so the form opens empty for another new agent. Company,
    ''' threat study, study, user and "mod" are kept.
    ''' </summary>
    Protected Sub btnAdicionarOtroAgente_Click(sender As Object, e As EventArgs) Handles btnAdicionarOtroAgente.Click
        Dim [mod] As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            [mod] = "&mod=" & Request("mod")
        End If

        Response.Redirect("EditarAgenteGenerador.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & idEstudioAmenaza & "&idEstudio=" & Request("idEstudio") & _
                                                    "&idUsuario=" & Request("idUsuario") & [mod])
    End Sub

    Protected Sub btnSegmentos_Click(sender As Object, e As EventArgs) Handles btnSegmentos.Click
        Dim Modificacion As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            Modificacion = "&mod=" & Request("mod")
        End If

        ' A threat-study id other than empty or "0" adds IdEstudioAmenaza to the segments URL.
        ' Response.Redirect with one argument ends the response, so the second redirect is reached
        ' only for operation studies.
        If lblIdEstudioAmenaza.Text <> "" AndAlso lblIdEstudioAmenaza.Text <> "0" Then 'si el estudio es diferente al de Operación
            Response.Redirect("ListarSegmentos.aspx?IdAgente=" & lblIdAgente.Text & "&IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudioAmenaza=" & idEstudioAmenaza & _
                              "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & Modificacion)
        End If
        'Estudio de Operación
        Response.Redirect("ListarSegmentos.aspx?IdAgente=" & lblIdAgente.Text & "&IdEmpresa=" & lblIdEmpresa.Text & _
                          "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & Modificacion)

    End Sub

End Class
