Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls
Partial Public Class audListarEmpresaConf
    Inherits BasePage

#Region "Atributos"
    Dim idEmpresa As Integer
    Dim opcion As Integer
#End Region

#Region "Métodos"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then 'Se validan si existen datos en la URL, esto para que se carguen los datos del id de empresa que se envió  
                Dim frmPagina As EncabezadoAudap
                frmPagina = Me.Master
                Dim construirURL As String = "?idEmpresa=" + CStr(CInt(Request("IdEmpresa"))) + "&idUsuario=" + Request("idUsuario")
                frmPagina.CargarMenu("0403", 8, construirURL, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(idEmpresa)
                lblIdEmpresa.Text = CStr(idEmpresa)
                Dim objConfiguracion As IConfiguracionEmpresa
                objConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

                Dim dsDatos As DsEmpresa
                dsDatos = objConfiguracion.ConsultarEmpresaE1() 'Se consultan todas las empresas que se encuentren en la DB
                LlenarDatos()
            End If
        End If
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    Private Sub LlenarDatos()

        Dim objConfiguracion As IConfiguracionEmpresa
        objConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsDatos As DsEmpresa
        dsDatos = objConfiguracion.ConsultarEmpresaE1() 'Se consultan todas las empresas que se encuentren en la DB

        If dsDatos.Tables(0).Rows.Count <= 0 Then
            gvListaEmpresas.Visible = False
            Exit Sub
        End If
        gvListaEmpresas.DataSource = dsDatos
        gvListaEmpresas.DataBind() 'Se cargaran la empresas disponibles en la DB
        gvListaEmpresas.Visible = True
    End Sub

    ''' <summary>
    '''   Se ejecuta al cambiar la página del grid view
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub gvListaEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaEmpresas.PageIndexChanging
        Dim objConfiguracion As IConfiguracionEmpresa
        objConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsDatos As DsEmpresa
        dsDatos = objConfiguracion.ConsultarEmpresaE1()

        'Se Carga el grid con el dataset
        gvListaEmpresas.PageIndex = e.NewPageIndex
        gvListaEmpresas.DataSource = dsDatos
        gvListaEmpresas.DataBind()
    End Sub

    Protected Sub gvListaEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaEmpresas.RowCommand
        'Cuando sea generado el evento, Se crean variables donde se almacenarán
        'los datos presentes en el  grid y será redirigido a la página correspondiente

        Dim objConfiguracion As IConfiguracionEmpresa
        objConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dato As Integer
        dato = CInt(Request("IdEmpresa"))

        Try
            If e.CommandName = "Asignar Usuarios" Then
                dato = CInt(e.CommandArgument) 'Almacenar el IdEmpresa
                Response.Redirect("../audConfiguracion/AsignarUsuariosEmpresas.aspx?IdEmpresa=" + CStr(dato) + "&idUsuario=" + Request("idUsuario"))
                Exit Sub
            End If
            If e.CommandName = "EDITAR" Then
                dato = CInt(e.CommandArgument) 'Almacenar el IdEmpresa
                Response.Redirect("../audConfiguracion/audEditarEmpresa.aspx?IdEmpresa=" + CStr(dato) + "&idUsuario=" + Request("idUsuario"))
                Exit Sub
            End If
            If e.CommandName = "Abrir" Then
                dato = CInt(e.CommandArgument)
                Response.Redirect("../audConfiguracion/MenuConfiguracion.aspx?IdEmpresa=" + CStr(dato) + "&idUsuario=" + Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim objConfiguracion As IConfiguracionEmpresa
        objConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsDatos As DsEmpresa
        dsDatos = objConfiguracion.CargarEmpresa(IdEmpresa)
        If IdEmpresa = 1 Then
            lblNombreEmpresa.Text = dsDatos.TblEmpresa(0).nombreEmpresa & " - Empresa Licenciada"
        Else
            lblNombreEmpresa.Text = dsDatos.TblEmpresa(0).nombreEmpresa & " - Empresa Relacionada"
        End If
    End Sub

    Protected Sub btnReporteRelacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporteRelacion.Click
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEmpresas.aspx")
    End Sub
#End Region
End Class
