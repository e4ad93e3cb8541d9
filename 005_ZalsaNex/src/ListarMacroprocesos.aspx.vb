Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes.DTO.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Se listan los Macroprocesos de una empresa en la base de datos
''' </summary>
Partial Class ListarMacroprocesos
  Inherits BasePage

#Region "SUBROUTINES"
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    If (Not IsPostBack) Then
      If (Not IsNothing(Request("IdEmpresa"))) Then
        lblIdEmpresa.Text = Request("IdEmpresa")
        LlenarDatosMacroprocesos(CInt(lblIdEmpresa.Text))
        CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
      End If
      Dim myMaster As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
      Dim qs As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario")

      myMaster.CargarMenu("0403", 8, qs, 0, CInt(lblIdEmpresa.Text))
      myMaster.RutaPagina("0403020102", qs)
      Permisos()
    End If
  End Sub

  Private Sub Permisos()
    Dim dao As New DaoUsuario
    Dim ds As DataSet
    ds = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
    Dim idPerfil As Object = ds.Tables(0).Rows(0)("idPerfil")
    Dim validacion As Object = If((idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17), True, False)
    If validacion Then
      btnAgregarMacroproceso.Enabled = False
      gvListaMacroproceso.Columns(2).Visible = False
    End If
  End Sub
  ''' <summary>
  ''' Despliega los Macroprocesos de la empresa en la base de datos en un gridview.
  ''' </summary>
  ''' <param name="idEmpresa">Identificador de la empresa</param>
  ''' <remarks>Historia de Usuario-29 - Listar los macroprocesos</remarks>
  Private Sub LlenarDatosMacroprocesos(ByVal idEmpresa As Integer)

    Dim objServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    Dim dsResultado As DsMacroproceso = objServicio.ConsultarMacroprocesos(idEmpresa)

    If dsResultado.Tables(0).Rows.Count <= 0 Then
      gvListaMacroproceso.Visible = False
      lblNoMacroproceso.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
      lblNoMacroproceso.Visible = True
    Else
      gvListaMacroproceso.DataSource = dsResultado
      gvListaMacroproceso.DataBind()
      gvListaMacroproceso.Visible = True
      lblNoMacroproceso.Visible = False
    End If
  End Sub

  ''' <summary>
  ''' Redireccionar a la pagina que es responsable de agregar un Macroproceso a la empresa
  ''' </summary>
  ''' <remarks>Historia de Usuario-28 - Agregar Macroproceso</remarks>
  Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarMacroproceso.Click
    Response.Redirect("EditarMacroproceso.aspx" & "?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
  End Sub

  ''' <summary>
  ''' Redirecciona a la pagina EditarMacroproceso.aspx para editar la información 
  ''' de un Macroproceso 
  ''' </summary>
  ''' <remarks>Historia de Usuario-30 - Editar Macroproceso</remarks>
  Protected Sub gvListaMacroprocesos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaMacroproceso.RowCommand
    Try
      Dim idx As Integer
      Dim op As String = e.CommandName

      Select Case op
        Case "EDITAR"
          idx = CInt(e.CommandArgument)
          Response.Redirect("EditarMacroproceso.aspx" & "?IdMacroproceso=" & idx & "&IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))

          'Elimina el macroproceso
        Case "ELIMINAR"
          idx = CInt(e.CommandArgument)
          Dim objServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
          objServicio.EliminarMacroproceso(idx)
          Response.Redirect("ListarMacroprocesos.aspx" & "?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
      End Select

    Catch excLogicaNegocio As ExceptionLogicaNegocio
      lblNoMacroproceso.Text = excLogicaNegocio.Message
      lblNoMacroproceso.Visible = True
    End Try
  End Sub
  ''' <summary>
  ''' Permite realizar paginación del gridView que muestra los Macroprocesos
  ''' </summary>
  Protected Sub gvListaMacroproceso_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaMacroproceso.PageIndexChanging
    Dim idEmpresa As Integer = CInt(lblIdEmpresa.Text)
    Dim objServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    Dim dsResultado As DsMacroproceso = objServicio.ConsultarMacroprocesos(idEmpresa)
    gvListaMacroproceso.PageIndex = e.NewPageIndex
    gvListaMacroproceso.DataSource = dsResultado
    gvListaMacroproceso.DataBind()
    Permisos()
  End Sub

  Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
    Dim objServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    Dim ds As DsEmpresa = objServicio.CargarEmpresa(IdEmpresa)
    lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
  End Sub

  ''' <summary>
  ''' Redirecciona a la pagina que es responsable de generar los reportes de macroprocesos
  ''' </summary>
  ''' <remarks>Historia de Usuario-31 - Generar Reporte Macroprocesos</remarks>
  Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
    Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteMacroprocesos.aspx" & "?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
  End Sub

#End Region
End Class
