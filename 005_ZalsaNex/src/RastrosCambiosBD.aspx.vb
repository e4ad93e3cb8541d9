Imports Alvozo.Sesiones
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data
''' <summary>
''' Page that lists a company's studies in a paged grid, shows the company name, and sends the user
''' to a detail page when a study row's command is fired.
''' </summary>
Public Class RastrosCambiosBD
    Inherits BasePage

    ''' <summary>
    ''' Set again on every request from the hidden label lblIdEmpresa, because page-level fields are
    ''' lost between postbacks.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
    ''' <summary>
    ''' Restored from lblOpcion on each request in the same way as idEmpresa.
    ''' </summary>
    Dim opcion As Integer

#Region "Evento Page_Load"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            ' The grid and company name load only when an IdEmpresa query value is present; CInt
            ' throws if that value is not numeric.
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosEstudios(CInt(Request("IdEmpresa")))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
            End If

            ' Keeping the company id in a label lets later postbacks, such as paging and row
            ' commands, recover it through view state.
            lblIdEmpresa.Text = Request("IdEmpresa")

            If Not IsNothing(Request("opcion")) Then
                ' When the query has no opcion, it stays 0, so lblOpcion shows "0".
                opcion = Request("opcion")
            End If
            lblOpcion.Text = opcion
            'Carga el menu
            With (Master)
                ' The same query string is passed to the master page's menu and breadcrumb so
                ' their links carry the company and user.
                Dim Parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                .CargarMenu("0403", 8, Parametros, 0, lblIdEmpresa.Text)
                .RutaPagina("0403020302", Parametros)
            End With

            Permisos()
        End If

        ' Runs on every request, including postbacks, and before the grid event handlers that read
        ' idEmpresa to query or redirect.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblOpcion.Text <> "" Then
            opcion = CInt(lblOpcion.Text)
        End If
    End Sub
#End Region
#Region "Desarrollo de Metodos y Funciones"
    Private Sub Permisos()
        'verifica el perfil del usuario para editar estado
        Dim userDatos As New DaoUsuario
        Dim dsDatos As DataSet
        ' Looks up the profile of the session user for this company; the next line reads only the
        ' first row, so at least one row is expected.
        dsDatos = userDatos.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)


        Dim idPerfil As Object = dsDatos.Tables(0).Rows(0)("idPerfil")
        ' permiso para agregar nuevo estudio
        Dim permisoEdicion As Boolean = If(idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17, True, False)

    End Sub
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        ' Only the first company row's name is shown on the page.
        Dim servicioConfigEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = servicioConfigEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Sub
#End Region

#Region "Llena tablas y grilla"

    Private Sub LlenarDatosEstudios(ByVal idEmpresa As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsEstudio As DsEstudio = servicio.ConsultarEstudios(idEmpresa)
        ' The grid is shown only when the query returns rows; otherwise it is hidden and a label
        ' shows the localized "lblNoExiste" text.
        If dsEstudio.Tables(0).Rows.Count > 0 Then
            gvListaEstudios.DataSource = dsEstudio
            gvListaEstudios.DataBind()
            gvListaEstudios.Visible = True
            lblNoEstudio.Visible = False
        Else
            gvListaEstudios.Visible = False
            lblNoEstudio.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEstudio.Visible = True
        End If

    End Sub
#End Region

#Region "Evento gvListaEstudios"
    Protected Sub gvListaEstudios_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaEstudios.RowCommand
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim contador As Integer
        Try

            ' Only the CONSULTAR command is handled; its argument is the study id, sent on with
            ' the company and user ids to RastrosCambiosEGR.aspx.
            If e.CommandName = "CONSULTAR" Then
                contador = CInt(e.CommandArgument)
                Response.Redirect("RastrosCambiosEGR.aspx?IdEstudio=" & contador & "&IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
            End If

        Catch ex As ExceptionLogicaNegocio

        End Try
    End Sub
#End Region

#Region "Evento gvListaEstudios_PageIndexChanging "
    ''' <summary>
    ''' Evento que indica que cambio de pagina
    ''' </summary>
    Protected Sub gvListaEstudios_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles gvListaEstudios.PageIndexChanging
        ' The studies are queried again because the grid keeps no data source between postbacks;
        ' the new index is set before DataBind so that page renders (clicking page 3 gives
        ' NewPageIndex 2).
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = servicio.ConsultarEstudios(idEmpresa)
        gvListaEstudios.PageIndex = e.NewPageIndex
        gvListaEstudios.DataSource = dsEstudio
        gvListaEstudios.DataBind()
    End Sub
#End Region

End Class
