Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
''' <summary>
''' Clase Parcial ListarRelacionesEscenarioObjetivo
''' </summary>
Partial Public Class ListarRelacionesEscenarioObjetivoControl
    Inherits BasePage

    ''' <summary>
    ''' These fields start at zero on every request; Page_Load copies them back from the hidden
    ''' labels so that the grid and button handlers can build redirect URLs with them.
    ''' </summary>
    Dim idTipoEscenario As Integer
    Dim idEmpresa As Integer
    Dim idEstudio As Integer
#Region "Eventos"
    ''' <summary>
    ''' Evento Page_Load
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request and is shown only by the catch block in
        ' RowCommand when a business exception is raised.
        ucErroresLN.Visible = False

        If IsPostBack = False Then

            ' Loading the grid also returns the scenario's type, which is stored in
            ' lblIdTipoEscenario so it survives postbacks.
            If IsNothing(Request("IdEscenario")) = False Then
                LlenarDatosEscenarioObjetivo(Request("IdEscenario"))
                lblIdTipoEscenario.Text = ObtenerDatosEscenario(Request("IdEscenario"))
            End If

            If IsNothing(Request("IdEmpresa")) = False Then
                ' The query-string text is converted to Integer implicitly, so a non-numeric
                ' IdEmpresa throws here.
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
            End If
            ' The label keeps the company id across postbacks; when IdEmpresa is absent it holds
            ' 0.
            lblIdEmpresa.Text = idEmpresa
            If IsNothing(Request.Params("IdEstudio")) = False Then
                idEstudio = Request.Params("IdEstudio")

                ' This runs after the scenario lookup and overwrites lblIdTipoEscenario with the
                ' study's idTipoEstudio, so when both IdEscenario and IdEstudio are given, the
                ' study's type decides which header is shown.
                ObtenerTipoEscenarioPorIdEstudio(Request("IdEstudio"))
            End If
            ' This stores the raw request value, which is empty when IdEstudio is absent, so the
            ' restore step further down skips it.
            lblIdEstudio.Text = Request("IdEstudio")

            ' Menu cuando proviene de Menu para el entorno SGR
            If IsNothing(Request("modulo")) = False Then
                Dim cabeneraAudap As EncabezadoAudap
                cabeneraAudap = CType(Me.Master, EncabezadoAudap)
                ' In the SGR branch, idEstudio is added to the menu parameters and the menu uses
                ' code "0404".
                Dim param As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
                cabeneraAudap.CargarMenu("0404", 8, param, Request("idEstudio"), Request("idEmpresa"))
                cabeneraAudap.RutaPagina("0404010102", param)
            Else ' Menu cuando proviene de Menu para CSF
                Dim cabeneraAudap As EncabezadoAudap
                cabeneraAudap = CType(Me.Master, EncabezadoAudap)
                ' In the CSF branch, the company comes from the label, no study is passed and the
                ' menu uses code "0403".
                Dim param As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
                cabeneraAudap.CargarMenu("0403", 8, param, Request("idEstudio"), Request("idEmpresa"))
                cabeneraAudap.RutaPagina("0403020201", param)
            End If

        End If


        ' This runs on every request, including postbacks, and restores the type from the label
        ' because the field itself was reset to zero.
        If lblIdTipoEscenario.Text <> "" Then
            idTipoEscenario = lblIdTipoEscenario.Text
        End If

        If lblIdTipoEscenario.Text <> "" Then
            idTipoEscenario = lblIdTipoEscenario.Text
        End If

        ' This chooses one header label by type. For example, "2" in lblIdTipoEscenario shows
        ' lblRelEscTIObjCtrl, and any value other than 1, 2 or 3, including 0 when no type was
        ' found, shows the generic lblRelEscObjCtrl.
        If idTipoEscenario = 1 Then
            lblRelEscAplicacionObjCtrl.Visible = True

        ElseIf idTipoEscenario = 2 Then
            lblRelEscTIObjCtrl.Visible = True

        ElseIf idTipoEscenario = 3 Then
            lblRelEscITObjCtrl.Visible = True

        Else
            lblRelEscObjCtrl.Visible = True
        End If

        ' These restores happen before any control event fires, which lets RowCommand and
        ' btnEstablecerRelacion_Click use idEmpresa and idEstudio.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Metodo para mostrar la vista de datos del Escenario 
    ''' que se selecciono previamente y el estado del grid view con 
    ''' su relación. 
    ''' </summary>

    Private Sub LlenarDatosEscenarioObjetivo(ByVal idEscenario As Integer)

        Dim oConfiguracion As IConfiguracionElementoSGR
        oConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim dsObjetivoC As Com.Alvozo.LogicaNegocio.DsEscenarioObjetivo

        ' The result's first table holds the relations bound to the grid; when it is empty, the
        ' grid is hidden and the localized "lblNoExiste" message is shown instead.
        dsObjetivoC = oConfiguracion.ConsultarRelacionEscenarioObjetivo(idEscenario)

        If dsObjetivoC.Tables(0).Rows.Count <= 0 Then

            gvListaRelEscenarioObjetivo.Visible = False
            lblNoRelacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoRelacion.Visible = True
        Else
            gvListaRelEscenarioObjetivo.DataSource = dsObjetivoC
            gvListaRelEscenarioObjetivo.DataBind()
            gvListaRelEscenarioObjetivo.Visible = True
            lblNoRelacion.Visible = False
        End If

        ' This call only refreshes the description label; the type it returns is ignored here.
        ObtenerDatosEscenario(idEscenario)

    End Sub

    Private Function ObtenerDatosEscenario(ByVal IdEscenario As Integer) As Integer

        Dim ocel As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR

        Dim dsGE As Com.Alvozo.LogicaNegocio.DsEscenario

        ocel = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR)

        dsGE = ocel.CargarEscenario(IdEscenario)
        ' Only row 0 is read, so the code expects the scenario to exist; an empty table makes this
        ' indexing throw.
        lblDescripcionEscenario.Text = ":  " + dsGE.TblEscenario(0).descripcionEscenario
        Return dsGE.TblEscenario(0).idTipoEscenario

    End Function

    ''' <summary>
    ''' Metodo para eliminar la relación del Escenario con el objetivo de
    ''' control que se selecciono
    ''' </summary>
    Protected Sub gvListaRelEscenarioObjetivo_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRelEscenarioObjetivo.RowCommand
        ' IdEscenario is read from the query string again because a postback keeps the page's
        ' original URL.
        Dim idEscenario As Integer = Request("IdEscenario")
        Dim idRelEscObjetivo As Integer
        Dim ocel As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        Try
            If e.CommandName = "ELIMINAR" Then
                ' CommandArgument carries the id of the relation row being deleted, converted here
                ' to Integer.
                idRelEscObjetivo = e.CommandArgument
                ocel = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR)
                ocel.EliminarRelacionEscenarioObjetivo(idRelEscObjetivo)
                If IsNothing(Request("modulo")) = False Then
                    ' Redirecting back to this page, rather than rebinding, makes the grid reload
                    ' through the first-load path in Page_Load with the same parameters and the
                    ' module flag.
                    Response.Redirect("ListarRelacionesEscenarioObjetivoControl.aspx?IdEmpresa=" & idEmpresa & "&IdEscenario=" & idEscenario & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
                Else
                    ' Without a module flag, IdEstudio and modulo are left out of the URL,
                    ' matching the CSF menu path.
                    Response.Redirect("ListarRelacionesEscenarioObjetivoControl.aspx?IdEmpresa=" & idEmpresa & "&IdEscenario=" & idEscenario & "&idUsuario=" & Request("idUsuario"))
                End If
            End If

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ' Only business-layer exceptions are caught and shown; any other exception propagates
            ' from the handler.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Metodo para realizar el paginado del Grid View 
    ''' </summary>
    Protected Sub gvListaRelEscenarioObjetivo_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaRelEscenarioObjetivo.PageIndexChanging

        ' The grid's data is not kept across postbacks, so each page change queries the relations
        ' again.
        Dim idEscenario As Integer = Request("IdEscenario")

        Dim ocel As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = Nothing
        Dim dsObjetivoC As Com.Alvozo.LogicaNegocio.DsEscenarioObjetivo

        ocel = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR)
        dsObjetivoC = ocel.ConsultarRelacionEscenarioObjetivo(idEscenario)

        'Llenar el grid
        gvListaRelEscenarioObjetivo.PageIndex = e.NewPageIndex
        ' PageIndex is set before DataBind, so the bind renders the requested page.
        gvListaRelEscenarioObjetivo.DataSource = dsObjetivoC
        gvListaRelEscenarioObjetivo.DataBind()

    End Sub
    ''' <summary>
    ''' Metodo click de navegación a la ventana de Establecer relación 
    ''' Escenario objetivo de control
    ''' </summary>
    Protected Sub btnEstablecerRelacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEstablecerRelacion.Click

        Dim idEscenario As Integer = Request("IdEscenario")
        If IsNothing(Request("modulo")) = False Then
            ' This forwards the same context to the page that creates relations, with the module
            ' variant keeping IdEstudio and modulo.
            Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEmpresa=" & idEmpresa & "&IdEscenario=" & idEscenario & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario") & "&modulo=" & Request("modulo"))
        Else
            Response.Redirect("EstablecerRelEscenarioObjetivo.aspx?IdEmpresa=" & idEmpresa & "&IdEscenario=" & idEscenario & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub
    ''' <summary>
    ''' Metodo para obtener el nombre de una empresa dependiendo
    ''' el id de empresa que se le pase como parametro
    ''' </summary>
    ''' <param name="idEmpresa">Ingresar el id de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim oconfEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        Dim dsempresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        oconfEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        dsempresa = oconfEmpresa.CargarEmpresa(idEmpresa)
        ' Only the first returned company row is used for the displayed name.
        lblNombreEmpresa.Text = dsempresa.TblEmpresa(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Metodo para obtener el tipo de escenario dependiendo el tipo
    ''' de estudio seleccionado
    ''' </summary>
    Private Sub ObtenerTipoEscenarioPorIdEstudio(ByVal idEstudio As Integer)
        Dim osge As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio

        osge = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = osge.CargarEstudio(idEstudio)
        ' The study type is stored as the scenario type, and Page_Load uses it to choose the
        ' header label.
        lblIdTipoEscenario.Text = dsEstudio.TblEstudio(0).idTipoEstudio

    End Sub
End Class
