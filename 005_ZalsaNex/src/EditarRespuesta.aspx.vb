Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
''' <summary>
''' Lets a user edit, for one company, the text and abbreviation of each answer option in a grid,
''' then saves all rows in one call. On first load the company id from the query string is stored in
''' lblIdEmpresa, and every later step reads it back from there, so it must be set before the name,
''' menu, grid and permissions are loaded. Saving rebuilds a DsRespuesta from the grid rows, taking
''' ids from labels inside each row, and passes it to the SGR element configuration service. Errors
''' are shown through ucErroresLN and success through lblExito.
''' </summary>
Public Class EditarRespuesta
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs before the button's click handler, so both messages are hidden on every
        ' request and only the current save can show one.
        ucErroresLN.Visible = False
        lblExito.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
                Dim pagina As EncabezadoAudap = Me.Master

                ' The same company and user ids are passed on to the menu and the page path so
                ' their links keep this context.
                Dim QueryStr = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
                pagina.CargarMenu("0403", 8, QueryStr, 0, CInt(lblIdEmpresa.Text))
                pagina.RutaPagina("0403030106", QueryStr)
                CargarControles()
                Permisos()
            End If
            ' BCP is copied only on the first request, whether or not a company id was given.
            If Not IsNothing(Request("BCP")) Then
                lblBCP.Text = Request("BCP")
            End If
        End If
    End Sub
    Private Sub Permisos()
        Dim accesoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Only the first row of the first table is read as the user's profile for this company.
        Dim datos As DataSet = accesoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil = datos.Tables(0).Rows(0)("idPerfil")
        ' Listed profiles get a disabled save button; any other profile keeps it enabled.
        If If(idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17, True, False) Then
            btnGuardar.Enabled = False
        End If
    End Sub
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub
    Private Sub CargarControles()
        Dim servicio As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' Each header is the resource text followed by the asterisk resource that marks a required
        ' field.
        Dim TituloOpcion As String = Me.GetGlobalResourceObject("Idioma", "lblOpcion") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
        Dim TituloAbreviatura As String = Me.GetGlobalResourceObject("Idioma", "lblAbreviatura") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
        Dim respuesta As DsRespuesta = servicio.ConsultarRespuesta(CInt(lblIdEmpresa.Text))
        gvRespuesta.DataSource = respuesta.TblRespuesta
        With gvRespuesta
            ' Headers are set before DataBind so the bound grid shows them.
            .Columns(1).HeaderText = TituloOpcion
            .Columns(2).HeaderText = TituloAbreviatura

        End With

        gvRespuesta.DataBind()

    End Sub

    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        AgregarParametrosRespuesta()
    End Sub
    Private Sub AgregarParametrosRespuesta()
        Dim dsRespuesta As New DsRespuesta
        Dim servicio As IConfiguracionElementoSGR
        Dim cont As Integer = 0
        For Each row As GridViewRow In gvRespuesta.Rows
            ' An empty row is added for every grid row before it is filled, so index cont always
            ' matches the grid row being read; the third grid row fills TblRespuesta(2).
            dsRespuesta.TblRespuesta.AddTblRespuestaRow(dsRespuesta.TblRespuesta.NewTblRespuestaRow())
            Dim lblIdRespuesta As Label = row.FindControl("lblIdRespuesta")
            Dim lblIdRespuestaEmpresa As Label = row.FindControl("lblIdRespuestaEmpresa")
            Dim Titulo As Label = row.FindControl("lblIdDescripcion")
            Dim TituloAbreviatura As Label = row.FindControl("lblIdDescripcionA")
            Dim txtTextoRespuesta As TextBox = row.FindControl("txtTextoRespuesta")
            Dim txtAbreviaturaR As TextBox = row.FindControl("txtAbreviaturaR")

            ' The error list is filled before the throw, so the catch only has to make the control
            ' visible. Exit Sub stops at the first empty field, and nothing is sent to the
            ' service.
            If txtTextoRespuesta.Text = "" Then
                Try
                    Dim exceptionNegocio As New ExceptionLogicaNegocio
                    Dim errores As New ErrorLogicaNegocio
                    errores.Descripcion = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio")))
                    exceptionNegocio.agregarError(errores)
                    ucErroresLN.llenarErrores(exceptionNegocio)
                    Throw exceptionNegocio
                Catch ex As Exception
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try

            End If
            If txtAbreviaturaR.Text = "" Then
                Try
                    Dim exceptionNegocio As New ExceptionLogicaNegocio
                    Dim errores As New ErrorLogicaNegocio
                    errores.Descripcion = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio")))
                    exceptionNegocio.agregarError(errores)
                    ucErroresLN.llenarErrores(exceptionNegocio)
                    Throw exceptionNegocio
                Catch ex As Exception
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try
            End If
            ' Ids come from labels in the row template, and CInt expects each one to hold a whole
            ' number.
            dsRespuesta.TblRespuesta(cont).idRespuesta = CInt(lblIdRespuesta.Text)
            dsRespuesta.TblRespuesta(cont).idRespuestaEmpresa = CInt(lblIdRespuestaEmpresa.Text)
            dsRespuesta.TblRespuesta(cont).descripcion = txtTextoRespuesta.Text
            dsRespuesta.TblRespuesta(cont).descripcionA = txtAbreviaturaR.Text
            dsRespuesta.TblRespuesta(cont).idDescripcion = CInt(Titulo.Text)
            dsRespuesta.TblRespuesta(cont).idDescripcionA = CInt(TituloAbreviatura.Text)
            dsRespuesta.TblRespuesta(cont).idEmpresa = CInt(lblIdEmpresa.Text)
            cont = cont + 1
        Next

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try

            ' Only ExceptionLogicaNegocio is caught and shown. Any other exception from the
            ' service is not handled here.
            servicio.GuardarParametrosRespuesta(dsRespuesta)
            lblExito.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            ucErroresLN.Visible = False

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub
End Class
