Imports Com.Alvozo.Comunes.WebAlvozo
Imports Com.Alvozo.Comunes.WebAlvozo.Encapsular
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Creates or edits one segment that belongs to an agent. On first load the query-string ids are
''' copied into labels, and the company name, agent name and segment fields are filled from
''' service-locator calls. The header menu is chosen by whether "mod" is present, and Permisos
''' disables the buttons by the user's profile. Because the labels carry the ids across postbacks,
''' Page_Load re-reads them into the fields on every request. On accept, a validated one-row
''' DsSegmento is saved. After a save, the add-another button redirects back to this page without
''' IdSegmento, which opens a blank form for the same agent.
''' </summary>
Public Class EditarSegmento : Inherits BasePage

    Private idEmpresa As Integer
    Private idAgente As Integer
    Private idSegmento As Integer
    Private idEstudioAmenaza As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These are reset on every request, and only a successful save shows them again, so both
        ' disappear on the next postback.
        btnAdicionarOtroSegmento.Visible = False
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request.Params("IdEmpresa")) Then
                CargarNombreEmpresa(CType(Request("IdEmpresa"), Integer))
            End If
            If Not IsNothing(Request.Params("IdAgente")) Then
                lblIdAgente.Text = Request("IdAgente")
                CargarAgente(CType(Request("IdAgente"), Integer))
            End If
            ' CargarSegmento fills the text boxes, and CargarAgenteGenerador then overwrites
            ' lblNombreAgente and lblIdAgente with the segment's own agent. When both IdAgente and
            ' IdSegmento are given, the segment's agent wins and its name loses the ": " prefix.
            If Not IsNothing(Request.Params("IdSegmento")) Then
                CargarSegmento(CType(Request("IdSegmento"), Integer))
                CargarAgenteGenerador(CType(Request("IdSegmento"), Integer))
            End If
            If Not IsNothing(Request.Params("IdEstudioAmenaza")) Then
                idEstudioAmenaza = CType(Request("IdEstudioAmenaza"), Integer)
            End If

            ' A missing parameter leaves the label empty, and the checks below treat an empty
            ' label as absent.
            lblIdEmpresa.Text = Request.Params("IdEmpresa")
            lblIdSegmento.Text = Request("IdSegmento")
            lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")

            Dim encabezadoAudap As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' Without "mod" the page uses the configuration menu with study 0 and hides the study
            ' labels. With "mod" it shows the study name and uses the study menu.
            If String.IsNullOrEmpty(Request("mod")) Then
                lblNombreEstudio.Visible = False
                lblEstudio.Visible = False
                encabezadoAudap.CargarMenu("0403", 8, ruta, 0, CInt(lblIdEmpresa.Text))
                encabezadoAudap.RutaPagina("0403020207", ruta)
            Else
                obtenerNombreEstudio(CType(Request("idEstudio"), Integer))
                encabezadoAudap.CargarMenu("0404", 6, ruta, CType(Request("idEstudio"), Integer), CInt(lblIdEmpresa.Text))
                encabezadoAudap.RutaPagina("04040305", ruta)
            End If
            Permisos()
        End If

        ' This runs on postbacks too, since the fields start at zero on each request and only the
        ' labels keep the ids.
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If Not lblIdSegmento.Text = "" Then
            idSegmento = CInt(lblIdSegmento.Text)
        End If
        If Not lblIdEstudioAmenaza.Text = "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If

        If Not lblIdAgente.Text = "" Then
            idAgente = CInt(lblIdAgente.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reads idPerfil from the first row for the session user and company, so at least one row is
    ''' required. Team leader, company manager, 6 and 17 lose both buttons. A consultant keeps them
    ''' only when "mod" is present, and any other profile keeps the markup defaults.
    ''' </summary>
    Private Sub Permisos()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim valorPerfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        If ((valorPerfil = Sesion.perfilEnum.Lider_del_equipo) OrElse (valorPerfil = Sesion.perfilEnum.Gestor_de_empresa) OrElse (valorPerfil = 6) OrElse (valorPerfil = 17)) Then
            btnAceptar.Enabled = False
            btnAdicionarOtroSegmento.Enabled = False
        Else
            If valorPerfil = Sesion.perfilEnum.Consultor Then
                btnAceptar.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                btnAdicionarOtroSegmento.Enabled = Not String.IsNullOrEmpty(Request("mod"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the name from the first returned row.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim infEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = infEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Sub


    Protected Sub obtenerNombreEstudio(ByVal idEstudio As Integer)
        lblNombreEstudio.Visible = True
        lblEstudio.Visible = True
        Dim infEstudio As DsEstudio
        Dim elementoSistemaGestionRiegos As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        infEstudio = elementoSistemaGestionRiegos.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = infEstudio.TblEstudio.Item(0).nombreEstudio
    End Sub

    ''' <summary>
    ''' Método que permite cargar el nombre del agente generador 
    ''' </summary>
    Private Function CargarAgenteGenerador(ByVal IdSegmento As Integer) As Object
        ' Also sets lblIdAgente, which AgregarSegmento later reads as the segment's idAgente.
        Dim infAgenteNombre As DsAgenteGenerador
        Dim configElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        infAgenteNombre = configElementoSGR.CargarNombreAgentePorIdSegmento(IdSegmento)
        lblNombreAgente.Text = infAgenteNombre.TblAgenteGenerador.Item(0).nombreAgente
        lblIdAgente.Text = CStr(infAgenteNombre.TblAgenteGenerador.Item(0).idAgente)
        Return lblIdAgente.Text
    End Function

    ''' <summary>
    ''' Método que permite cargar el nombre del Agente Generador
    ''' </summary>
    Private Sub CargarAgente(ByVal IdAgente As Integer)
        Dim infAgente As DsAgenteGenerador
        Dim configElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        infAgente = configElementoSGR.CargarAgente(IdAgente)
        ' The ": " prefix makes the label read as a suffix after its caption.
        lblNombreAgente.Text = ":  " + infAgente.TblAgenteGenerador.Item(0).nombreAgente
    End Sub

    ''' <summary>
    ''' Permite cargar el segmento
    ''' </summary>
    Private Sub CargarSegmento(ByVal IdSegmento As Integer)
        Dim configElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim infSegmento As DsSegmento = configElementoSGR.CargarSegmento(IdSegmento)

        txtSegmento.Text = infSegmento.TblSegmento.Item(0).nombreSegmento
        ' A null description becomes an empty box. The two checks are complementary, so exactly
        ' one of them runs.
        If (infSegmento.TblSegmento.Item(0).IsdescripcionSegmentoNull()) Then
            txtDescripcionSegmento.Text = ""
        End If
        If Not (infSegmento.TblSegmento.Item(0).IsdescripcionSegmentoNull()) Then
            txtDescripcionSegmento.Text = infSegmento.TblSegmento.Item(0).descripcionSegmento
        End If

    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' IsValid is false if either length validator rejected its input, and then nothing is
        ' saved.
        If Me.Page.IsValid Then
            AgregarSegmento()
        End If
    End Sub

    Private Sub AgregarSegmento()
        Dim configElementoSGR As IConfiguracionElementoSGR
        Dim infSegmento As New DsSegmento

        ' Builds a single new row. The service receives it as the only segment.
        infSegmento.TblSegmento.AddTblSegmentoRow(infSegmento.TblSegmento.NewTblSegmentoRow)
        lblIdEmpresa.Text = Request("IdEmpresa")
        ' The id comes from the query string, not the label. A page opened without IdSegmento (for
        ' example after "add another") sends idSegmento 0.
        lblIdSegmento.Text = Request.Params("IdSegmento")
        If Not lblIdSegmento.Text = "" Then
            infSegmento.TblSegmento(0).idSegmento = CInt(lblIdSegmento.Text)
        Else
            infSegmento.TblSegmento(0).idSegmento = 0
        End If
        ' lblIdAgente must hold a number here. It was set on first load from IdAgente or from the
        ' segment's agent.
        infSegmento.TblSegmento(0).idAgente = CInt(lblIdAgente.Text)
        infSegmento.TblSegmento(0).nombreSegmento = txtSegmento.Text
        infSegmento.TblSegmento(0).descripcionSegmento = txtDescripcionSegmento.Text


        configElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            configElementoSGR.GuardarSegmento(infSegmento)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            ' Hiding accept after success stops the same form from being saved again. Add-another
            ' becomes the way forward.
            btnAceptar.Visible = False
            btnAdicionarOtroSegmento.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub cvDetalleSegmento_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleSegmento.ServerValidate
        Dim longitudNombre As Integer
        longitudNombre = args.Value.Length
        ' With a MaxLength of 500, a 500-character value passes and 501 fails. The message text is
        ' only set on failure.
        If (longitudNombre > txtDescripcionSegmento.MaxLength) Then
            args.IsValid = False
            cvDetalleSegmento.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDescripcionSegmento.MaxLength)
        Else
            args.IsValid = True
        End If
    End Sub

    Protected Sub btnAdicionarOtroSegmento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroSegmento.Click
        ' idEmpresa was filled from the label in Page_Load during this same postback.
        idAgente = CInt(lblIdAgente.Text)
        Dim modSegmento As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            modSegmento = "&mod=" & Request("mod")
        End If
        ' An empty or "0" study-threat id falls through to the second URL, which leaves that
        ' parameter out.
        If (Not lblIdEstudioAmenaza.Text = "" AndAlso Not lblIdEstudioAmenaza.Text = "0") Then
            ' Response.Redirect ends the response here, so the redirect below only runs when this
            ' branch is skipped. Neither URL carries IdSegmento, so the new page starts a fresh
            ' segment.
            Response.Redirect("EditarSegmento.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&IdEstudioAmenaza=" & lblIdEstudioAmenaza.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modSegmento)
        End If

        Response.Redirect("EditarSegmento.aspx?IdAgente=" & idAgente & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & modSegmento)
    End Sub

    Protected Sub cvSegmento_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvSegmento.ServerValidate
        ' The message is always set, but it only appears when IsValid is false.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtSegmento.MaxLength)
        cvSegmento.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtSegmento.MaxLength)
    End Sub

End Class
