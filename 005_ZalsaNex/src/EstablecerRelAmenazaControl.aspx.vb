Imports System.Web.UI.WebControls

Imports System.Data
Imports Com.Alvozo


''' <summary>
''' Page that lists a company's controls in a grid and, on a row command, records a relation between
''' the threat named in the query string and the chosen control, then reloads itself.
''' </summary>
Public Class EstablecerRelAmenazaControl
    Inherits ZalsaNex.BasePage

    ''' <summary>
    ''' Kept between postbacks through the text of lblIdEstudioCategoria, which view state
    ''' preserves; it is copied back here on every load so the row-command handler can put it in the
    ''' redirect.
    ''' </summary>
    Private idEstudioCategoria As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden on every request so an error shown by an earlier postback does not stay on
        ' screen.
        ucErroresLN.Visible = False

        ' Grid, names, menu and permissions are set up only on the first request; later postbacks
        ' rely on the state the controls already hold.
        If Not IsPostBack Then

            ' The grid and the threat and company names are loaded only when IdAmenaza is present.
            If Not IsNothing(Request.Item("IdAmenaza")) Then
                LlenarDatosControles(Request("IdEmpresa"))
                CargarNombreAmenaza(Request.Item("IdAmenaza"))
            End If

            If Not IsNothing(Request.Item("IdEstudioCategoria")) Then
                Me.lblIdEstudioCategoria.Text = Request.Item("IdEstudioCategoria")
            End If

            ' The master page must be EncabezadoAudap, or this cast throws.
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

            ' Query-string values are concatenated as received, so a missing one adds nothing
            ' after its '=' sign.
            Dim url = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")


            ' Without mod, the menu uses code 0403 and study 0. With mod equal to "ar" it uses
            ' 0404 and the study from the query string, and any other mod value passes empty
            ' codes.
            If String.IsNullOrEmpty(Request.Item("mod")) Then

                encabezado.CargarMenu("0403", 8, url, 0, Request("idEmpresa"))
                encabezado.RutaPagina("0403020203", url)

            Else
                encabezado.CargarMenu(IIf(Not Request.Item("mod") = "ar", "", "0404"), 6, url, Request("IdEstudio"), Request("IdEmpresa"))

                encabezado.RutaPagina(IIf(Not Request.Item("mod") = "ar", "", "04040304"), url)

            End If

            ' Called after the grid has been bound, because it changes column visibility.
            Permisos()

        End If

        ' Runs on every request, and Page_Load runs before control events, so idEstudioCategoria
        ' is set before gvListaControl_RowCommand reads it.
        If Me.lblIdEstudioCategoria.Text <> "" Then
            idEstudioCategoria = Me.lblIdEstudioCategoria.Text
        End If

        ' Present when the page was reached through the redirect issued after a successful save.
        If Not IsNothing(Request.Item("exito")) Then
            Me.lblRelacionExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblRelacionExito"))
            lblRelacionExito.Visible = CType("true", Boolean)
        End If

    End Sub

    ''' <summary>
    ''' Uses the first row of the profile data for the session user and company, so an empty result
    ''' throws. For the listed profiles, the grid's third column is hidden.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request.Item("IdEmpresa"), 0)
        Dim idPerfil = ds.Tables(0).Rows(0).Item("idPerfil")

        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            Me.gvListaControl.Columns(2).Visible = False
        End If
    End Sub
    
    ''' <summary>
    ''' When the company has no controls, the grid is hidden and a localized message is shown
    ''' instead.
    ''' </summary>
    Private Sub LlenarDatosControles(ByVal idEmpresa As Integer)
        Dim _configElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = CType(com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR)

        Dim dsControl As LogicaNegocio.DsControl = _configElementoSGR.ConsultarControlesPorEmpresa(idEmpresa)
        If dsControl.Tables(0).Rows.Count <= 0 Then
            Me.gvListaControl.Visible = False
            Me.lblNoControl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExisteControl"))
            lblNoControl.Visible = True
        Else
            Me.gvListaControl.DataSource = dsControl
            Me.gvListaControl.DataBind()
            Me.gvListaControl.Visible = True
            lblNoControl.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The company name comes from the threat's own row, not from the IdEmpresa in the query
    ''' string.
    ''' </summary>
    Private Sub CargarNombreAmenaza(ByVal IdAmenaza As Integer)
        Dim _configElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = CType(com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR)
        Dim DsAmenaza As LogicaNegocio.DsAmenaza = _configElementoSGR.CargarAmenaza(IdAmenaza)
        Me.lblDescripcionAmenaza.Text = ":  " + DsAmenaza.TblAmenaza(0).descripcionAmenaza
        CargarNombreEmpresa(DsAmenaza.TblAmenaza(0).idEmpresa)
    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim _configuracion As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = CType(com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim dsEmpresa = _configuracion.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub gvListaControl_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaControl.RowCommand

        ' These implicit conversions run outside the Try, so a missing or non-numeric value is not
        ' handled by the Catch below.
        Dim idAmenaza As Integer = Request("IdAmenaza")
        Dim idControl As Integer
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim dsAmenazaControl As New LogicaNegocio.DsAmenazaControl

        ' A single blank row is added up front so the command branch can fill it field by field.
        dsAmenazaControl.TblAmenazaControl.AddTblAmenazaControlRow(dsAmenazaControl.TblAmenazaControl.NewTblAmenazaControlRow)

        Dim _configElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR

        Try
            If e.CommandName = "ESTABLECER RELACION" Then
                ' CommandArgument carries the control id of the clicked row and is converted
                ' implicitly to Integer.
                idControl = e.CommandArgument
                dsAmenazaControl.TblAmenazaControl(0).idAmenazaControl = 0
                dsAmenazaControl.TblAmenazaControl(0).idAmenaza = idAmenaza
                dsAmenazaControl.TblAmenazaControl(0).idControl = idControl

                _configElementoSGR = CType(com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR)
                _configElementoSGR.EstablecerRelacionAmenazaControl(dsAmenazaControl)

                ' The redirect sends Exito=1, which Page_Load checks to show the success label. It
                ' also turns the postback into a fresh GET request.
                Dim Exito As Integer = 1

                Dim Modificador As String = ""
                If Not String.IsNullOrEmpty(Request.Item("mod")) Then
                    Modificador = "&mod=" & Request.Item("mod")
                End If

                ' The category id is carried forward only if one was received. For example,
                ' IdEstudioCategoria=5 reappears in the new URL, so the next load restores it into
                ' the label.
                If Me.lblIdEstudioCategoria.Text <> "" Then
                    ' Response.Redirect ends the request with a ThreadAbortException, which the
                    ' Catch does not intercept because it only handles ExceptionLogicaNegocio.
                    Response.Redirect("EstablecerRelAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & idEmpresa & "&Exito=" & Exito & "&idEstudio=" & Request.Item("idEstudio") & "&IdEstudioCategoria=" & idEstudioCategoria & "&idUsuario=" & Request.Item("idUsuario") & Modificador)
                Else
                    Response.Redirect("EstablecerRelAmenazaControl.aspx?IdAmenaza=" & idAmenaza & "&IdEmpresa=" & idEmpresa & "&Exito=" & Exito & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & Modificador)
                End If
             

            End If
        Catch exp As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ' Only business-logic exceptions are shown in the error control; any other exception
            ' propagates.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exp)

            Me.lblRelacionExito.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' The company's controls are fetched again before changing page, so this handler needs
    ''' IdEmpresa in the query string on every postback.
    ''' </summary>
    Protected Sub gvListaControl_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaControl.PageIndexChanging
        Dim idEmpresa As Integer = Request.Item("IdEmpresa")
        Dim _configElementoSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = CType(com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionElementoSGR), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR)

        Dim dsControl As LogicaNegocio.DsControl = _configElementoSGR.ConsultarControlesPorEmpresa(idEmpresa)
        Me.gvListaControl.PageIndex = e.NewPageIndex
        Me.gvListaControl.DataSource = dsControl
        Me.gvListaControl.DataBind()

        ' Permissions are reapplied after rebinding so the hidden column stays hidden on the new
        ' page.
        Me.Permisos()
    End Sub

End Class
