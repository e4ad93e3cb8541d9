Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Public Class DocumentarOcurrenciaEscenarioArea
    Inherits BasePage

    Private idEstudioEscenario, idEstudioArea, idEscenarioArea As Integer

#Region "Eventos"

    ''' <summary>
    ''' Evento del ciclo de vida de la página, se dispara cada que se carga el lado del servidor,
    ''' así como las postbacks del lado del cliente
    ''' </summary>
    ''' <param name="sender">Contiene una referencia a la página o control que lanzó el evento</param>
    ''' <param name="e">Contiene la información de los argumentos del evento</param>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/Marzo/2014 - Lunes - 11:22 A.M.
    ''' </remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        InicializarVariables()
    End Sub

#End Region


#Region "Métodos"

    ''' <summary>
    ''' Esta función se utiliza para inicializar variables que estén relacionadas con
    ''' la carga de esta página.
    ''' </summary>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 11: 41 A.M.
    ''' </remarks>
    Private Sub InicializarVariables()
        If Not IsPostBack Then
            If Not IsNothing(Request.Item("IdEstudioEscenario")) Then
                idEstudioEscenario = Request.Item("IdEstudioEscenario")
                CargarDatosEscenario(idEstudioEscenario)
            End If

            If Not IsNothing(Request.Item("IdEstudioArea")) Then
                idEstudioArea = Request.Item("IdEstudioArea")
                CargarDatosArea(idEstudioArea)
            End If

            'Obtener el id
            idEscenarioArea = CargarDocumentacionOcurrencia(idEstudioEscenario, idEstudioArea)
            lblIdEscenarioArea.Text = idEscenarioArea
            lblIdEstudioEscenario.Text = Request.Item("IdEstudioEscenario")
            lblIdEstudioArea.Text = Request.Item("IdEstudioArea")
            lblIdEmpresa.Text = Request.Item("idEmpresa")
            lblIdEstudio.Text = Request.Item("idEstudio")

            'Parametros del menu
            Dim ms As EncabezadoAudap = Master
            Dim listaParamMenu As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request.Item("idUsuario") + "&idEstudio=" + lblIdEstudio.Text
            ms.CargarMenu("0404", 8, listaParamMenu, lblIdEstudio.Text, lblIdEmpresa.Text)

            'Ruta de la pagina
            Dim rpl = "04040401"
            ms.RutaPagina(rpl, listaParamMenu)

            Permisos()
        End If

        If lblIdEstudioEscenario.Text <> "" Then
            idEstudioEscenario = lblIdEstudioEscenario.Text
        End If

        If lblIdEstudioArea.Text <> "" Then
            idEstudioArea = lblIdEstudioArea.Text
        End If

        If lblIdEscenarioArea.Text <> "" Then
            idEscenarioArea = lblIdEscenarioArea.Text
        End If

        lblPreguntaOcurencia.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPreguntaEA"), lblIdArea.Text, lblIdEscenario.Text)

    End Sub


    ''' <summary>
    ''' Metodo para validar los permisos de los botones
    ''' </summary>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 09/Mayo/2014 - Miércoles - 18:04
    ''' </remarks>
    Private Sub Permisos()

        '**************Estados*********************
        Dim daoC5 As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas()
        Dim daoUser As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsC5 As DataSet = daoC5.ConsultarEstadoEtapa(Request("idEstudio"))

        If dsC5.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If

        '********Estados lider, admin. del sitema *****
        daoUser = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsDaoUser As DataSet = daoUser.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim idPerfil As Object = dsDaoUser.Tables(0).Rows(0).Item("idPerfil")

        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If

    End Sub



    ''' <summary>
    ''' Este método se utiliza para cargar los datos del Escenario
    ''' mediante el idEstudioEscenario
    ''' </summary>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 11: 40 A.M.
    ''' </remarks>
    Private Sub CargarDatosEscenario(ByVal idEstudioEscenario As Integer)
        Dim cajonEscenario As DsEstudioEscenario
        Dim fachadaEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        cajonEscenario = fachadaEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)

        lblIdEscenario.Text = cajonEscenario.TblEstudioEscenario.Item(0).idEscenario
        lblEscenario.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblEscenario")) & " " & lblIdEscenario.Text & ":"
        lblNombreEscenario.Text = cajonEscenario.TblEstudioEscenario.Item(0).descripcionEscenario
        lblIdEstudio.Text = cajonEscenario.TblEstudioEscenario.Item(0).idEstudio
        ObtenerIdEmpresa(lblIdEstudio.Text)
    End Sub

    ''' <summary>
    ''' Este método se utiliza para cargar los datos del Área
    ''' mediante el idEstudioarea
    ''' </summary>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 11: 40 A.M.
    ''' </remarks>
    Private Sub CargarDatosArea(ByVal idEstudioArea As Integer)
        Dim cajonArea As DsEstudioArea
        Dim fachadaEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        cajonArea = fachadaEtapaTres.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)

        lblIdArea.Text = cajonArea.TblEstudioArea.Item(0).idArea
        lblArea.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblArea")) & " " & lblIdArea.Text & ":"
        lblDescripcionArea.Text = cajonArea.TblEstudioArea.Item(0).nombreArea
    End Sub

    ''' <summary>
    ''' Este método se utiliza para cargar la documentación
    ''' de la ocurrencia
    ''' </summary>
    ''' <param name="idEstudioEscenario">Clave del estudio escenario</param>
    ''' <param name="idEstudioArea">Clave del estudio Area</param>
    ''' <returns>Retorna el id de escenario Area</returns>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 14:13 P.M
    ''' </remarks>
    Private Function CargarDocumentacionOcurrencia(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As Integer
        Dim cajon As DsEscenarioArea
        Dim fachadaEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        cajon = fachadaEtapaTres.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(idEstudioEscenario, idEstudioArea)

        If cajon.TblEscenarioArea.Count <> 0 Then
            lblIdEscenarioArea.Text = cajon.TblEscenarioArea.Item(0).idEscenarioArea

            If Not cajon.TblEscenarioArea.Item(0).IsocurrenciaNull Then
                txtOcurrencia.Text = cajon.TblEscenarioArea.Item(0).ocurrencia
            End If

            Return lblIdEscenarioArea.Text
        End If

        'Si el escenario no tiene documentado la ocurrencia
        Return 0

    End Function


    ''' <summary>
    ''' Evento que se dispara cuando el usuario
    ''' da clic en el botón de aceptar y se ha
    ''' validado la fecha del control CompararFecha
    ''' </summary>
    ''' <param name="sender">Contiene una referencia al control que provocó el evento.</param>
    ''' <param name="e">Contiene los argumentos del evento.</param>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 14:49 P.M
    ''' </remarks>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Not Page.IsValid Then
            Return 'Si la información no es valida ya no hace nada mas.
        End If

        'Si la informacion es válida entonces continua con la logica.
        Dim cajon As New DsEscenarioArea
        cajon.TblEscenarioArea.AddTblEscenarioAreaRow(cajon.TblEscenarioArea.NewTblEscenarioAreaRow)
        cajon.TblEscenarioArea.Item(0).idEscenarioArea = lblIdEscenarioArea.Text
        cajon.TblEscenarioArea.Item(0).idEstudioEscenario = lblIdEstudioEscenario.Text
        cajon.TblEscenarioArea.Item(0).idEstudioArea = lblIdEstudioArea.Text
        cajon.TblEscenarioArea.Item(0).ocurrencia = txtOcurrencia.Text

        Dim fachadaEtapaTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        Try
            fachadaEtapaTres.GuardarOcurrenciaEscenarioArea(cajon)
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAgregar.Visible = False
            btnModificar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
            btnAgregar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Obtener el idEmpresa mediante el idEstudio 
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub ObtenerIdEmpresa(ByVal idEstudio As Integer)
        Dim cajon As DsEstudio
        Dim fachadaEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        cajon = fachadaEtapaUno.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = cajon.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = cajon.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = cajon.TblEstudio(0).nombreEstudio
    End Sub

    ''' <summary>
    ''' Evento que se dispara cuando el usuario
    ''' da clic en el botón Modificar
    ''' </summary>
    ''' <param name="sender">Contiene una referencia al control que provocó el evento.</param>
    ''' <param name="e">Contiene los argumentos del evento.</param>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 15:50 P.M
    ''' </remarks>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click
        Response.Redirect("DocumentarOcurrenciaEscenarioArea.aspx?IdEstudioEscenario=" & idEstudioEscenario & "&IdEstudioArea=" & idEstudioArea & "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub


    ''' <summary>
    ''' Evento del validador personalizado que se utiliza para validar los caracteres
    ''' máximos en los campos que vienen en formato multilineatext,
    ''' </summary>
    ''' <param name="source">Referencia al control que disparó el evento.</param>
    ''' <param name="args">Objeto que contiene los eventos de este control.</param>
    ''' <remarks>
    ''' Archivo = DocumentarOcurrenciaEscenarioArea.aspx.vb
    ''' Creado = 05/marzo/2014 - Miércoles - 15:50 P.M
    ''' </remarks>
    Protected Sub cvOcurrencia_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvOcurrencia.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtOcurrencia.MaxLength)
        cvOcurrencia.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtOcurrencia.MaxLength)
    End Sub

#End Region

End Class
