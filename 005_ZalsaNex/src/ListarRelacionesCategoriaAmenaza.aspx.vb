Imports System
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Partial Public Class ListarRelacionesCategoriaAmenaza
    Inherits BasePage

#Region "Metodos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '1. Inicializar componentes
        ucErroresLN.Visible = False

        '2. Validar si es la primer vez que se carga la pagina
        If (Not IsPostBack) Then
            '3. En caso de que sea la primera vez cargar los siguientes elementos

            '  a. Llenar la informacion de la categoria de la amenaza
            If (Not IsNothing(Request("IdCategoria"))) Then
                LlenarDatosCategoriaAmenaza(Request("IdCategoria"))
                CargarNombreCategoria(Request("IdCategoria"))
            End If

            'b. Validar si el usuario va a mostrar las pantallas de Estudio Detallado o Categorías
            Dim MasterAudap = DirectCast(Me.Master, EncabezadoAudap)
            Dim pars As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            If (String.IsNullOrEmpty(Request("mod"))) Then
                'Mostrar el menú Configuración
                MasterAudap.CargarMenu("0403", 8, pars, 0, Request("idEmpresa"))
                MasterAudap.RutaPagina("0403020202", pars)
            Else
                MasterAudap.CargarMenu(IIf(Request("mod") = "ar", "0404", ""), 6, pars, Request("idEstudio"), Request("idEmpresa"))
                MasterAudap.RutaPagina(IIf(Request("mod") = "ar", "04040301", ""), pars)
                gvListaRelCategoriaAmenaza.Columns(3).Visible = False
            End If

            '4. Si el usuario tiene perfil de Administrador entonces 
            '   No puede modificar o borrar información del estudio
            Permisos()          'modificado el 26 de agosto de 2013
        End If
    End Sub

    Private Sub Permisos()
        Dim usuario As DaoUsuario = New DaoUsuario
        Dim dsPerUs As DataSet
        dsPerUs = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("IdEmpresa"), 0)

        Dim perfilU As Object = dsPerUs.Tables(0).Rows(0).Item("idPerfil")

        If (perfilU = Sesion.perfilEnum.Lider_del_equipo OrElse perfilU = Sesion.perfilEnum.Gestor_de_empresa OrElse perfilU = 6 OrElse perfilU = 17) Then '  Captura de encabezado de Estudio
            btnEstablecerRelacion.Enabled = False
            gvListaRelCategoriaAmenaza.Columns(3).Visible = False ' ocultar el botón de borrar
        ElseIf (perfilU = Sesion.perfilEnum.Consultor) Then '  Administración del Estudio EE
            'Administrador 
            'debe estar grisado el botón de cambiar amenaza

            btnEstablecerRelacion.Enabled = CBool(Not String.IsNullOrEmpty(Request("mod")))
            gvListaRelCategoriaAmenaza.Columns(3).Visible = False ' ocultar el botón de borrar

        End If
    End Sub

    Private Sub LlenarDatosCategoriaAmenaza(ByVal idCategoria As Integer)

        'Instanciar el servicio
        Dim ConfiguracionElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        ConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        'Realizar la consulta
        Dim dsRiesgoAmenaza As DsRiesgoAmenaza

        dsRiesgoAmenaza = ConfiguracionElementoSGR.ConsultarRelacionCategoriaAmenaza(idCategoria)

        If (dsRiesgoAmenaza.Tables(0).Rows.Count > 0) Then


            'Llenamos los datos en el grid
            gvListaRelCategoriaAmenaza.DataSource = dsRiesgoAmenaza
            gvListaRelCategoriaAmenaza.DataBind()
            gvListaRelCategoriaAmenaza.Visible = True
            lblNoRelacion.Visible = False

        Else : gvListaRelCategoriaAmenaza.Visible = False
            'Cuando no hay información sobre los riesgos de categoria
            lblNoRelacion.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoRelacion.Visible = True

        End If

    End Sub

    Private Sub CargarNombreCategoria(ByVal IdCategoria As Integer)
        Dim ConfiguracionElementoSGR As IConfiguracionElementoSGR
        Dim NombreCategoria As DsCategoriaRiesgo

        'Crear instancia del la clase que contiene los servicios
        ConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        'Cargamos la categoria
        NombreCategoria = ConfiguracionElementoSGR.CargarCategoria(IdCategoria)

        'Asignar los campos a el formulario
        lblDescripcionRiesgo.Text = ":  " & NombreCategoria.TblCategoriaRiesgo(0).descripcionCategoria

        CargarNombreEmpresa(NombreCategoria.TblCategoriaRiesgo(0).idEmpresa)

    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)


        Dim configEmpresa As IConfiguracionEmpresa
        Dim empresa As Com.Alvozo.LogicaNegocio.DsEmpresa

        'Instanciando el objeto servicio
        configEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        'Obtener la información
        empresa = configEmpresa.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub gvListaRelCategoriaAmenaza_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRelCategoriaAmenaza.RowCommand
        Dim idCategoria As Integer = 0
        idCategoria = Request("IdCategoria")

        Try
            If (e.CommandName = "ELIMINAR") Then

                'Obtener el id de la relación que desea eliminar
                Dim idRelacion As Integer
                idRelacion = e.CommandArgument

                'Eliminar la relación categoria amenaza del sistema
                Dim ConfiguracionElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
                ConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                ConfiguracionElementoSGR.EliminarRelacionCategoriaAmenaza(idRelacion)


                'Regresar a la pantalla de listado de amenazas con su estándar
                If (String.IsNullOrEmpty(Request("mod"))) Then
                    Response.Redirect("ListarRelacionesCategoriaAmenaza.aspx?IdCategoria=" & CStr(idCategoria) & "&IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
                Else
                    Response.Redirect("ListarRelacionesCategoriaAmenaza.aspx?IdCategoria=" & CStr(idCategoria) & "&IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
                End If

            End If

        Catch ex1 As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex1)
        End Try

    End Sub

    Protected Sub gvListaRelCategoriaAmenaza_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaRelCategoriaAmenaza.PageIndexChanging
        '1. Obtener Id de la categoria
        Dim idCategoria As Integer
        idCategoria = Request("IdCategoria")

        '2. Crear Instancia de servicio
        Dim ConfiguracionElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR

        '3. Consultar los riesgos que pertenecen a esta categoria
        Dim dsRiesgoAmenaza As DsRiesgoAmenaza
        ConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        dsRiesgoAmenaza = ConfiguracionElementoSGR.ConsultarRelacionCategoriaAmenaza(idCategoria)

        '4. Bindearlos y Mostrarlos
        gvListaRelCategoriaAmenaza.PageIndex = e.NewPageIndex
        gvListaRelCategoriaAmenaza.DataSource = dsRiesgoAmenaza
        gvListaRelCategoriaAmenaza.DataBind()

        'Permisos de usuario
        Permisos()
    End Sub

    Protected Sub btnEstablecerRelacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEstablecerRelacion.Click

        Dim idCategoria As Integer = 0

        idCategoria = Request("IdCategoria")

        If (String.IsNullOrEmpty(Request("mod"))) Then
            Response.Redirect("EstablecerRelCategoriaAmenaza.aspx?IdCategoria=" & CStr(idCategoria) & "&IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        Else
            Response.Redirect("EstablecerRelCategoriaAmenaza.aspx?IdCategoria=" & CStr(idCategoria) & "&IdEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&mod=ar")
        End If

    End Sub

#End Region

End Class
