Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.Seguridad

''' <summary>
''' Lists a company's control objectives (company id from the query string) and lets the user search
''' them by code or by description, page through them, and move on to edit, delete, report or
''' bulk-load pages. On the first request, Page_Load binds the grid, shows the company name, copies
''' the query ids into labels, builds the master-page menu and applies Permisos. Every later handler
''' reads the company id from the idEmpresa field, which Page_Load restores from lblIdEmpresa on
''' each request. Permisos only touches the grid rows that currently exist, so it is called again
''' after every rebind. Redirects pass idEstudio, idUsuario and an optional mod value on to the next
''' page.
''' </summary>
Public Class ListarObjetivoControl
    Inherits BasePage


    ''' <summary>
    ''' Plain fields are lost between requests, so this value is rebuilt from lblIdEmpresa in every
    ''' Page_Load; for example, a label text of "15" becomes 15 through implicit conversion.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudioEscenario As Integer
    ''' <summary>
    ''' The error control and btnCargarDatos are hidden on every request, postbacks included.
    ''' Everything inside the IsPostBack check runs once, and its label values stay with the page
    ''' for the postback handlers.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        btnCargarDatos.Visible = False
        If Not IsPostBack Then
            ' IdEmpresa is passed as a string and converted implicitly to Integer, so a
            ' non-numeric value throws before anything is bound.
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosObjControl(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
            End If
            lblIdEmpresa.Text = Request("IdEmpresa")

            If Not IsNothing(Request("IdEstudioEscenario")) Then
                idEstudioEscenario = Request("IdEstudioEscenario")
            End If
            Me.lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")

            Dim masterEmpresa As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)

            ' With IdEmpresa=5, idEstudio=2 and idUsuario=9 this gives
            ' "?idEmpresa=5&idEstudio=2&idUsuario=9"; a missing value concatenates as an empty
            ' string.
            Dim rawUrl = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            ' Without mod the menu is built with a study value of 0. With mod it uses the
            ' idEstudio from the query string and also hides the report button.
            If String.IsNullOrEmpty(Request("mod")) Then
                masterEmpresa.CargarMenu("0403", 8, rawUrl, 0, Request("idEmpresa"))
                masterEmpresa.RutaPagina("0403020205", rawUrl)
            Else
                masterEmpresa.CargarMenu("0404", 6, rawUrl, Request("idEstudio"), lblIdEmpresa.Text)
                masterEmpresa.RutaPagina("04040405", rawUrl)
                btnReporte.Visible = False
            End If
            Permisos()
        End If
        ' This runs on postbacks too, so the click and grid handlers below see the company id that
        ' was stored on the first load.
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
    End Sub
    ''' <summary>
    ''' Reads the first row of the current user's profile for this company, so an empty result
    ''' throws at Rows(0). The listed profiles, including the raw values 6 and 17, lose add and
    ''' bulk-load and have delete links hidden. Consultor hides delete and only allows add when mod
    ''' is present, while any other profile leaves the controls as they are.
    ''' </summary>
    Private Sub Permisos()
        Dim ObjDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        ds = ObjDaoUsuario.PerfilUsuario(usuario.IdUsuario, lblIdEmpresa.Text, 0)
        Dim valPerfil = ds.Tables(0).Rows(0)("idPerfil")
        If valPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse valPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse valPerfil = 6 OrElse valPerfil = 17 Then
            Me.btnAgregarObjControl.Enabled = False
            Me.btnCargarDatos.Enabled = False
            ' Only rows bound at this moment are changed, which is why search, paging and
            ' Page_Load call this after binding.
            For Each row As GridViewRow In Me.gvListaObjetivoControl.Rows
                Dim btnEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                btnEliminar.Visible = False
            Next
        ElseIf valPerfil = Sesion.perfilEnum.Consultor Then
            ' For example, mod=1 enables the add button, while a missing or empty mod disables it.
            Me.btnAgregarObjControl.Enabled = If(String.IsNullOrEmpty(Request("mod")), False, True)
            For Each row As GridViewRow In Me.gvListaObjetivoControl.Rows
                Dim btnEliminar As LinkButton = DirectCast(row.FindControl("lnkEliminar"), LinkButton)
                btnEliminar.Visible = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows the first row of TblEmpresa, so a company id with no matching row throws here.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim logicaNegocio As IConfiguracionEmpresa = _
            DirectCast(LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.ConfiguracionEmpresa), _
            IConfiguracionEmpresa)
        Dim ds As DsEmpresa



        ds = logicaNegocio.CargarEmpresa(IdEmpresa)

        Me.lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub
    ''' <summary>
    ''' Binds every objective of the company, or hides the grid and shows the localized
    ''' "lblNoExiste" message when there are none.
    ''' </summary>
    Private Sub LlenarDatosObjControl(ByVal idEmpresa As Integer)
        Dim ObjetivoControlNegocio As IConfiguracionElementoSGR
        ObjetivoControlNegocio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), _
                                          IConfiguracionElementoSGR)

        'Se obtienen todos los objetivos de control relacionados con la empresa 
        Dim dsObjetivoControl = ObjetivoControlNegocio.ConsultarObjetivosControlPorEmpresa(idEmpresa)

        'Si es que existen resultados se muestran, de lo contrario se notifica al sitio que no hay objetivos de control en la BD para la empresa en cuestión
        If dsObjetivoControl.Tables(0).Rows.Count > 0 Then
            gvListaObjetivoControl.DataSource = dsObjetivoControl
            gvListaObjetivoControl.DataBind()
            gvListaObjetivoControl.Visible = True
            lblNoObjControl.Visible = False
        Else
            gvListaObjetivoControl.Visible = False
            lblNoObjControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoObjControl.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Runs the search chosen in rblCriterio. If neither criterion is selected, nothing is rebound
    ''' and only Permisos runs.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Dim ObjetivoControlNegocio As IConfiguracionElementoSGR
        ObjetivoControlNegocio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), _
                                          IConfiguracionElementoSGR)


        'Se realiza la petición con base en el criterio elegido por el usuario
        Dim _resultados As DsObjetivoControl

        'Se realiza la petición correspondiente, dependiendo del criterio elegido


        If Me.rblCriterio.SelectedValue = "codigo" Then
            Dim intValue As Integer
            Dim isNumeric As Boolean

            'Se verifica si el valor ingresado por el usuario puede ser convertido a Integer
            isNumeric = Integer.TryParse(txtCriterio.Text, intValue)

            If isNumeric Then
                'Si puede ser covertido se solicia la BD buscar por id 
                intValue = txtCriterio.Text
                _resultados = ObjetivoControlNegocio.BuscarObjetivoControlPorIdentificador(intValue)

                If _resultados.Tables(0).Rows.Count > 0 AndAlso _resultados.Tables(0).Rows(0)("idEmpresa").Equals(idEmpresa) Then
                    gvListaObjetivoControl.DataSource = _resultados
                    gvListaObjetivoControl.DataBind()
                    gvListaObjetivoControl.Visible = True
                    lblNoObjControl.Visible = False
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaObjetivoControl.Visible = False
                    lblCodigoNoValido.Visible = False
                    lblNoObjControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    lblNoObjControl.Visible = True
                End If
            Else
                ' Text such as "abc" fails TryParse, so the invalid-code message is shown and the
                ' grid hidden without querying.
                lblCodigoNoValido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                lblCodigoNoValido.Visible = True
                gvListaObjetivoControl.Visible = False
            End If
        ElseIf Me.rblCriterio.SelectedValue = "nombre" Then
            'En el caso de buscar por nombre, se solicita a la BD buscar por descripción
            Dim descripcion As String
            descripcion = txtCriterio.Text
            ' The description search is limited to the current company by the idEmpresa argument.
            _resultados = ObjetivoControlNegocio.BuscarObjetivoControlPorDescripcion(idEmpresa, descripcion)


            If _resultados.Tables(0).Rows.Count > 0 Then
                gvListaObjetivoControl.DataSource = _resultados
                gvListaObjetivoControl.DataBind()
                gvListaObjetivoControl.Visible = True
                lblNoObjControl.Visible = False
                lblCodigoNoValido.Visible = False
            Else
                gvListaObjetivoControl.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoObjControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
                lblNoObjControl.Visible = True
            End If

        End If
        ' Binding recreates the rows and their delete links, so permissions are applied again.
        Permisos()
    End Sub
    ''' <summary>
    ''' CommandArgument must convert to Integer (the objective id). Response.Redirect with one
    ''' argument ends the request, so the second redirect in each branch only runs when
    ''' lblIdEstudioEscenario is empty.
    ''' </summary>
    Protected Sub gvListaObjetivoControl_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaObjetivoControl.RowCommand
        Dim idObjetivoControl As Integer
        Dim usuario As Sesion = Session(WebCambios.DATOS_SESION)
        Dim idUsuario As Integer = usuario.IdUsuario
        Try
            Dim parametro = ""
            If Not String.IsNullOrEmpty(Request("mod")) Then
                parametro = "&mod=" + Request("mod")
            End If
            If e.CommandName = "EDITAR" Then
                idObjetivoControl = CType(e.CommandArgument, Integer)
                If Not lblIdEstudioEscenario.Text = "" Then
                    Response.Redirect("EditarObjetivoControl.aspx?IdObjetivo=" + CStr(idObjetivoControl) + "&IdEmpresa=" + CStr(idEmpresa) + "&IdEstudioEscenario=" + lblIdEstudioEscenario.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
                End If
                Response.Redirect("EditarObjetivoControl.aspx?IdObjetivo=" + CStr(idObjetivoControl) + "&IdEmpresa=" + CStr(idEmpresa) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
            ElseIf e.CommandName = "ELIMINAR" Then
                idObjetivoControl = CType(e.CommandArgument, Integer)

                Dim objetivoControlNegocio As IConfiguracionElementoSGR = _
                    DirectCast(LocalizadorServicios.ObtenerServicio( _
                    LocalizadorServicios.ConfiguracionElementoSGR), _
                    IConfiguracionElementoSGR)

                ' After the delete, the page redirects to itself so the list is reloaded from the
                ' data layer rather than from the current grid.
                objetivoControlNegocio.EliminarObjetivoControl(idObjetivoControl, idUsuario)
                If Not lblIdEstudioEscenario.Text = "" Then
                    Response.Redirect("ListarObjetivoControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdEstudioEscenario=" + lblIdEstudioEscenario.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
                End If
                Response.Redirect("ListarObjetivoControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
            End If
        Catch lgex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(lgex)
        End Try
    End Sub
    ''' <summary>
    ''' The new PageIndex is set before rebinding, so the bind shows the requested page. If both
    ''' search text and criterion are filled, the search is rerun so paging stays within the
    ''' filtered results; otherwise the full company list is rebound.
    ''' </summary>
    Protected Sub gvListaObjetivoControl_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaObjetivoControl.PageIndexChanging
        Dim ObjetivoControlNegocio As IConfiguracionElementoSGR
        ObjetivoControlNegocio = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), _
                                           IConfiguracionElementoSGR)
        Dim dsObjetivoControl = ObjetivoControlNegocio.ConsultarObjetivosControlPorEmpresa(idEmpresa)
        gvListaObjetivoControl.PageIndex = e.NewPageIndex
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            gvListaObjetivoControl.DataSource = dsObjetivoControl
            gvListaObjetivoControl.DataBind()
        End If
        Permisos()
    End Sub
    ''' <summary>
    ''' Opens the edit page without IdObjetivo, keeping the same scenario and mod handling as the
    ''' row EDITAR command.
    ''' </summary>
    Protected Sub btnAgregarObjControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarObjControl.Click
        Dim parametro = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            parametro = "&mod=" + Request("mod")
        End If
        If Not lblIdEstudioEscenario.Text = "" Then
            Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&IdEstudioEscenario=" + lblIdEstudioEscenario.Text + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
        End If
        Response.Redirect("EditarObjetivoControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
    End Sub
    ''' <summary>
    ''' The report URL takes the company from the restored field and forwards mod, but not
    ''' IdEstudioEscenario.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim parametro = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            parametro = "&mod=" + Request("mod")
        End If
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteObjetivosControl.aspx?IdEmpresa=" + CStr(idEmpresa) + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + parametro)
    End Sub
    ''' <summary>
    ''' Unlike the other redirects, this one takes idEmpresa straight from the query string and does
    ''' not forward mod.
    ''' </summary>
    Protected Sub btnCargarDatos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCargarDatos.Click
        Response.Redirect("CargarDatos.aspx?Tabla=ObjetivoControl&IdEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario"))
    End Sub

End Class
