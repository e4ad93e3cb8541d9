Imports System.Data
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Imports System.Web.UI.WebControls

''' <summary>
''' Lists the loss ranges stored for one company and impact type, both taken from the query string,
''' shows their amounts with the local currency symbol in a grid, and lets the user edit, delete,
''' report on or first configure them. The first load fills hidden labels with the company and
''' impact type ids, builds the master page menu, then loads the company (which also yields the
''' evaluation method id), the ranges, the method name and the impact type name, in that order. The
''' method id lives in lblIdMetodo between requests and is copied into a field at the end of each
''' load. Profile checks then hide editing for certain users.
''' </summary>
Public Class ListarRangosPerdida
    Inherits BasePage

    ''' <summary>
    ''' Plain field, so it is reset on every request; it is set by CargarNombreEmpresa on the first
    ''' load and restored from lblIdMetodo on postbacks.
    ''' </summary>
    Dim idMetodo As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request; only a failed delete shows it again.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' Query string keys are matched case-insensitively, so this check and the later
            ' "idEmpresa" read find the same parameter.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdTipoImpacto.Text = Request("idTipoImpacto")
                Me.lblIdEmpresa.Text = Request("idEmpresa")
                Dim Usuario As EncabezadoAudap
                Usuario = Master
                Usuario.CargarMenu("0403", 8, "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"), 0, Request("idEmpresa"))
                Usuario.RutaPagina("0403020211", "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
                Me.CargarNombreEmpresa(Me.lblIdEmpresa.Text)
                ' CargarNombreEmpresa must run first, because it sets idMetodo, which
                ' CargarNombreMetodo uses on the next line.
                LlenarDatosRangos(Me.lblIdEmpresa.Text)
                Me.CargarNombreMetodo(idMetodo)
                Me.CargarNombreTipoImpacto()
            End If
            ' This sits outside the IdEmpresa check, so a request without that parameter stores 0
            ' here and still runs Permisos.
            Me.lblIdMetodo.Text = idMetodo
            Permisos()
        End If

        ' On postbacks this is the only place idMetodo gets its value back before event handlers
        ' such as the delete redirect use it.
        If Me.lblIdMetodo.Text <> "" Then
            idMetodo = CInt(Me.lblIdMetodo.Text)
        End If
    End Sub

    Private Sub Permisos()
        Dim daoUsuario As DaoUsuario = New DaoUsuario
        Dim dsTablas As DataSet
        ' The profile comes from the first row of the first table for the session user and the
        ' company in the label.
        dsTablas = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Me.lblIdEmpresa.Text, Nothing)
        Dim PerfilUsuario = dsTablas.Tables(0).Rows(0)("idPerfil")
        ' The three named profiles and the raw values 6 and 17 make the page read-only: grid
        ' column 6 is hidden and the configure button is disabled.
        Dim Mostrar As Boolean = If(PerfilUsuario = Sesion.perfilEnum.Consultor OrElse PerfilUsuario = Sesion.perfilEnum.Lider_del_equipo OrElse PerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa OrElse PerfilUsuario = 6 OrElse PerfilUsuario = 17, True, False)
        If Mostrar = True Then
            Me.gvListaRangoPerdida.Columns(6).Visible = False
            Me.btnConfigurar.Enabled = False
        End If
    End Sub

    Private Sub LlenarDatosRangos(ByVal idEmpresa As Integer)

        Dim config As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' Ranges are queried by company and impact type.
        Dim ds As DsRangoPerdida = CType(config.ConsultarRangos(idEmpresa, CInt(Me.lblIdTipoImpacto.Text)), DsRangoPerdida)

        Dim fila As DsRangoPerdida.TblRangoPerdidaRow
        For Each fila In ds.TblRangoPerdida
            ' The currency symbol comes from the resource file. With an en-US culture,
            ' valorInicial 1500000 becomes the symbol followed by "1,500,000", and puntoMedio
            ' 1250.5 keeps two decimals as "1,250.50".
            fila.valorInicialS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) + FormatNumber(fila.valorInicial, 0)
            fila.valorFinalS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) + FormatNumber(fila.valorFinal, 0)
            fila.puntoMedioS = String.Format(GetGlobalResourceObject("Idioma", "lblSimboloMonedaLocal")) + FormatNumber(fila.puntoMedio, 2)
        Next

        ' The configure button appears only when the list is empty, and the report button only
        ' when it is not.
        Me.btnConfigurar.Visible = ds.Tables(0).Rows.Count = 0
        Me.btnReporte.Visible = Not Me.btnConfigurar.Visible
        ' Only impact type "1" shows the million label and grid columns 2 to 4.
        Me.lblMillon.Visible = Me.lblIdTipoImpacto.Text = "1"
        If ds.Tables(0).Rows.Count > 0 Then
            Me.gvListaRangoPerdida.Columns(2).Visible = Me.lblIdTipoImpacto.Text = "1"
            Me.gvListaRangoPerdida.Columns(3).Visible = Me.lblIdTipoImpacto.Text = "1"
            Me.gvListaRangoPerdida.Columns(4).Visible = Me.lblIdTipoImpacto.Text = "1"
            Me.gvListaRangoPerdida.DataSource = ds
            Me.gvListaRangoPerdida.DataBind()
            Me.gvListaRangoPerdida.Visible = True
            Me.lblRangoPerdida.Visible = False
        Else
            Me.gvListaRangoPerdida.Visible = False
            Me.lblRangoPerdida.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblRangoPerdida.Visible = True
        End If

    End Sub

    Protected Sub gvListaRangoPerdida_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaRangoPerdida.RowCommand
        Try
            If e.CommandName = "EDITAR" Then
                Dim idRango As Integer
                ' CommandArgument is converted to Integer implicitly, so a non-numeric argument
                ' throws here.
                idRango = e.CommandArgument
                Response.Redirect("EditarRangoPerdida.aspx?IdRango=" & idRango & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idTipoImpacto=" & Me.lblIdTipoImpacto.Text & "&idUsuario=" & Request("idUsuario"))
            End If
            If e.CommandName = "ELIMINAR" Then
                Dim idRango As Integer
                idRango = e.CommandArgument
                Dim config As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
                config.EliminarRango(idRango)

                ' Redirecting back to this page reloads the list from a fresh GET.
                ' Response.Redirect ends the request by throwing ThreadAbortException, which the
                ' catch below does not intercept.
                Response.Redirect("ListarRangosPerdida.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdMetodo=" & Me.idMetodo & "&idTipoImpacto=" & Me.lblIdTipoImpacto.Text & "&idUsuario=" & Request("idUsuario"))

            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are shown in the error control; any other exception
            ' propagates.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub gvDatos_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaRangoPerdida.PageIndexChanging
        Dim config As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        ' The dataset is not kept between requests, so paging queries the ranges again before
        ' rebinding.
        Dim ds As DsRangoPerdida = CType(config.ConsultarRangos(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdTipoImpacto.Text)), DsRangoPerdida)
        gvListaRangoPerdida.PageIndex = e.NewPageIndex
        Me.gvListaRangoPerdida.DataSource = ds
        Me.gvListaRangoPerdida.DataBind()
        ' Called again after rebinding so read-only profiles keep column 6 hidden.
        Permisos()
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim config As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = config.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        ' Only the first company row is read. It supplies both the displayed name and the method
        ' id that the rest of the page relies on.
        Me.idMetodo = ds.TblEmpresa(0).idMetodo
        Me.lblIdMetodo.Text = idMetodo
    End Sub

    Private Sub CargarNombreMetodo(ByVal IdMetodo As Integer)
        Dim config As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsMetodoEvaluacion
        ds = config.CargarMetodo(IdMetodo)
        Me.lblNombreMetodo.Text = ds.TblMetodoEvaluacion(0).nombreMetodo
    End Sub

    Private Sub CargarNombreTipoImpacto()
        Dim daoTipoImpacto As DaoTipoImpacto = New DaoTipoImpacto
        ' The impact type id is passed as the label text and converted implicitly.
        Dim dsTipoImpacto = daoTipoImpacto.ConsultarTipoImpactoPorId(Me.lblIdTipoImpacto.Text)

        Me.lblNombreTipoImpacto.Text = dsTipoImpacto.Tables(0).Rows(0)("descripcion")
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteRangosPerdida.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idTipoImpacto=" & Me.lblIdTipoImpacto.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Returns True as soon as any row registered for the company has an idTipoImpacto equal to the
    ''' label. An empty result returns False.
    ''' </summary>
    Private Function ExisteTipoImpacto() As Boolean
        Dim rangos As DaoRangoPerdida = New DaoRangoPerdida
        Dim dsRangoPerdida As DataSet = rangos.ConsultarTipoImpacto(Me.lblIdEmpresa.Text)
        If dsRangoPerdida.Tables(0).Rows.Count > 0 Then
            For Each fila As DataRow In dsRangoPerdida.Tables(0).Rows
                If fila.Item("idTipoImpacto") = Me.lblIdTipoImpacto.Text Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function


    Private Sub btnConfigurar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConfigurar.Click
        Dim rangos As DaoRangoPerdida = New DaoRangoPerdida

        ' The impact type is added only if it is not yet registered, which avoids a duplicate. The
        ' list is then reloaded and the buttons are swapped to the state for a non-empty list.
        If ExisteTipoImpacto() = False Then
            rangos.AgregaTipoImpacto(Me.lblIdEmpresa.Text, Me.lblNombreTipoImpacto.Text, CInt(Me.lblIdTipoImpacto.Text))
            LlenarDatosRangos(Me.lblIdEmpresa.Text)
            Me.btnConfigurar.Visible = False
            Me.btnReporte.Visible = True
        End If

    End Sub

End Class
