Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Entidades
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls
Imports System.Web
Imports Com.Alvozo.AccesoDatosImpl

Public Class UsuarioEmpresa
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        lblError.Visible = False
        lblExito.Visible = False
        If Not Page.IsPostBack Then
            CargarCombos()
            If Not IsNothing(Request("IdPersona")) Then
                Me.lblIdUsuario.Text = Request("IdPersona")
                If Me.lblIdUsuario.Text <> "" Then
                    Call LlenarDatosUsuario(CInt(Me.lblIdUsuario.Text))
                End If
            End If
            If Not IsNothing(Request("idEntidad")) Then
                Me.lblIdEmpresa.Text = Request("idEntidad")
                If Me.lblIdEmpresa.Text <> "" Then
                    Call CargarNombreEmpresa(CInt(Me.lblIdEmpresa.Text))
                End If
            End If
            If Not IsNothing(Request("idPerfil")) Then
                Me.lblIdPerfil.Text = Request("idPerfil")
            End If
            Me.btnAgregarEmpresa.Enabled = Not (Me.lblIdPerfil.Text = "")

            'CODIGO PARA GENERAR MENU DINAMICO y ruta pagina
            Dim MasterP As EncabezadoAudap
            MasterP = DirectCast(Master, EncabezadoAudap)
            Dim sParametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("IdUsuario")
            MasterP.CargarMenu("0401", 0, sParametros, 0, CInt(Request("IdEmpresa")))
            MasterP.RutaPagina("040101", sParametros)
        End If

    End Sub

    Private Sub CargarCombos()
        Dim ConfigEmpr As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        'Carga la lista de empresas
        Dim dTEmpresa As DsEmpresa.TblEmpresaDataTable = ConfigEmpr.ConsultarEmpresa
        Me.drpEmpresa.DataSource = dTEmpresa
        Me.drpEmpresa.DataValueField = dTEmpresa.idEmpresaColumn.ColumnName
        Me.drpEmpresa.DataTextField = dTEmpresa.nombreEmpresaColumn.ColumnName
        Me.drpEmpresa.DataBind()
        WebCambios.adicionaVacioADropDownSeleccione(drpEmpresa)

        Dim sesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

        Dim dtPerfil As DsPerfil = ConfigEmpr.ConsultarPerfiles()
        If (sesion.IdPerfil = 2) Or (sesion.IdPerfil = 1) Then
            Dim filaFiltro() As Data.DataRow
            filaFiltro = CType(dtPerfil.TblPerfil, Data.DataTable).Select("idPerfil = " & CStr(2))
            dtPerfil.TblPerfil.RemoveTblPerfilRow(CType(filaFiltro(0), DsPerfil.TblPerfilRow))
        End If
        Me.drpPerfil.DataSource = dtPerfil
        Me.drpPerfil.DataValueField = dtPerfil.TblPerfil.idPerfilColumn.ColumnName
        Me.drpPerfil.DataTextField = dtPerfil.TblPerfil.nombrePerfilColumn.ColumnName
        Me.drpPerfil.DataBind()
        Call WebCambios.adicionaVacioADropDownSeleccione(drpPerfil)

        If sesion.IdPerfil = 2 Then
            Me.drpEmpresa.Enabled = False
            Try
                Me.drpEmpresa.SelectedValue = CStr(sesion.IdEmpresa)
            Catch ex As Exception

            End Try
        Else
            Me.drpEmpresa.Enabled = True
        End If

    End Sub

    Private Sub LlenarDatosUsuario(ByVal idUsuario As Integer)
        'Crea instancia de acceso datos
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim DsUsuario As DataSet
        'Consulta los datos del usuario
        DsUsuario = daoUsuario.ConsultarUsuarios(CStr(idUsuario), "")

        If DsUsuario.Tables(0).Rows.Count > 0 Then
            'Llena el grid con el resultado de la consulta
            Me.gvListaEmpresa.DataSource = DsUsuario.Tables(0)
            Me.gvListaEmpresa.DataBind()

            Me.lblNombreUsuario.Text = CStr(DsUsuario.Tables(0).Rows(0)("login"))
            Me.lblUsuarioActual.Text = CStr(DsUsuario.Tables(0).Rows(0)("nombreCompletoUsuario"))
            Me.lblLogin.Text = CStr(DsUsuario.Tables(0).Rows(0)("login"))
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        'Crea instancia de acceso datos
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim empresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Evento RowCommand del grid de usuario
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento</param>
    ''' <param name="e">Parámetros del evento</param>
    Protected Sub gvListaEmpresa_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEmpresa.RowCommand
        'Inicializa resultado de la eliminacion
        Dim resultadoDelete As Integer
        Dim login As String
        Dim perfilUsuario As String
        Dim idUsuario As String
        Try
            ' Retrieve the CommandName property value
            ' to determine which button was clicked.
            Dim commandName As String = e.CommandName
            ' Check if the Edit button was clicked 
            If commandName = "EDITAR" Then
                Exit Sub
            End If

            ' Check if the Delete button was clicked 
            If commandName = "ELIMINAR" Then
                'Obtiene el usuario a eliminar
                idUsuario = CStr(Me.gvListaEmpresa.DataKeys(CInt(e.CommandArgument)).Values(0))
                login = ""
                perfilUsuario = ""
                If Not IsDBNull(Me.gvListaEmpresa.DataKeys(CInt(e.CommandArgument)).Values(1)) Then
                    login = CStr(Me.gvListaEmpresa.DataKeys(CInt(e.CommandArgument)).Values(1))
                End If
                If Not IsDBNull(Me.gvListaEmpresa.DataKeys(CInt(e.CommandArgument)).Values(2)) Then
                    perfilUsuario = CStr(Me.gvListaEmpresa.DataKeys(CInt(e.CommandArgument)).Values(2))
                End If

                'Crea instacia de acceso datos
                Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario

                'Ejecuta la eliminación
                resultadoDelete = daoUsuario.EliminarUsuarioEstudio(CInt(idUsuario), login)

                'Actualiza el grid con los cambios
                Call LlenarDatosUsuario(CInt(idUsuario))
            End If
        Catch ex As ExceptionLogicaNegocio
            Me.lblError.Text = ex.Message
            Me.lblError.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Método que se ejecuta cuando se realiza algún evento de paginación en en el grid de usuario 
    ''' </summary>
    ''' <param name="sender">Objeto que inicia la paginación</param>
    ''' <param name="e">Parámetros del evento</param>
    Protected Sub gvListaEmpresa_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaEmpresa.PageIndexChanging
        'Crea instancia de acceso datos

        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim DsUsuario As DataSet
        'Consulta los datos del usuario
        DsUsuario = daoUsuario.ConsultarUsuarios(lblIdUsuario.Text, "")
        'Llena el grid con el resultado de la consulta
        Me.gvListaEmpresa.PageIndex = e.NewPageIndex
        Me.gvListaEmpresa.DataSource = DsUsuario.Tables(0)
        Me.gvListaEmpresa.DataBind()
    End Sub

    ''' <summary>
    ''' Asocia al usuario el perfil de la empresa correspondiente con la cual le hacen el contrato
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento</param>
    ''' <param name="e">Parámetros del evento</param>
    Protected Sub btnGuarda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuarda.Click
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Try
            'Consulta si es un insert o un update
            If Me.lblIdEmpresa.Text = "" And Me.lblIdPerfil.Text = "" Then

                Dim DS As DataSet = daoUsuario.ConsultarUsuarioEstudio(Me.lblIdUsuario.Text, Me.drpEmpresa.SelectedValue, "")
                If DS.Tables(0).Rows.Count > 0 Then
                    Me.lblError.Visible = True
                    mvUsuarioEmpresa.SetActiveView(vwConsulta)
                    Exit Sub
                Else
                    'Inserta el usuario.empresa y perfil
                    Dim resultado As Integer = daoUsuario.InsertarUsuarioEstudio(CInt(Me.lblIdUsuario.Text), CInt(Me.drpEmpresa.SelectedValue), CInt(Me.drpPerfil.SelectedValue), "")
                End If
            Else
                'Elimina el usuario.empresa y perfil
                Dim resultadoDelete As Integer = daoUsuario.EliminarUsuarioEstudio(CInt(Me.lblIdUsuario.Text), Me.lblIdEmpresa.Text)
                daoUsuario.InsertarUsuarioEstudio(CInt(Me.lblIdUsuario.Text), CInt(Me.drpEmpresa.SelectedValue), CInt(Me.drpPerfil.SelectedValue), "")
            End If
            Call LlenarDatosUsuario(CInt(Me.lblIdUsuario.Text))
            mvUsuarioEmpresa.SetActiveView(vwConsulta)
            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            Me.lblExito.Visible = True
        Catch ex As ExceptionLogicaNegocio
            Me.lblError.Text = ex.Message
            Me.lblError.Visible = True
            Me.btnAgregarEmpresa.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Lleva al multiview a la vista de consulta
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento</param>
    ''' <param name="e">Parámetros del evento</param>
    Protected Sub btnDeshace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeshace.Click

        mvUsuarioEmpresa.SetActiveView(vwConsulta)
    End Sub


    ''' <summary>
    ''' Redirige al reporte de perfil
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento</param>
    ''' <param name="e">Parámetros del evento</param>
    Protected Sub btnAgregarEmpresa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarEmpresa.Click
        Response.Redirect("~/Reportes/ConfiguracionEmpresa/ReportePerfil.aspx?IdEmpresa=" & Request("idEmpresa") & "&idPerfil=" & Me.lblIdPerfil.Text & "&idUsuario=" & Request("idUsuario"))

    End Sub


End Class
