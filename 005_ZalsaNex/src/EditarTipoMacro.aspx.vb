Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Partial Public Class EditarTipoMacro
    Inherits BasePage

    Dim idTipoProceso As Integer

    ''' <summary>
    ''' Este evento inicia la página y ejecuta el ciclo
    ''' </summary>
    ''' <param name="sender">Es el control que invocó el evento. Tiene información del muestreo</param>
    ''' <param name="e">Es un argumento que envía el objeto que lanzó el evento. Contiene datos y enumeración que almacena el ciclo de la página.</param>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(Me.lblIdEmpresa.Text))
            End If

            Dim paginaMaestra As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            paginaMaestra.CargarMenu("0403", 8, parametros, 0, CInt(Me.Request("idEmpresa")))
            paginaMaestra.RutaPagina("0403020101", parametros)

            If Not IsNothing(Request.Params("IdTipoProceso")) Then
                CargarTipoProceso(CInt(Request.Params("IdTipoProceso")))
            End If
            lblIdTipoProceso.Text = Request.Params("IdTipoProceso")
        End If

        If lblIdTipoProceso.Text <> "" Then
            idTipoProceso = CInt(lblIdTipoProceso.Text)
        End If
    End Sub

    ''' <summary>
    ''' Este evento recupera el tipo del macroproceso.
    ''' </summary>
    ''' <param name="idTipoMacro">Es el identificador del tipo de proceso</param>
    Private Sub CargarTipoProceso(ByVal idTipoMacro As Integer)
        Dim ServicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsTipo As DsTipoMacroproceso

        dsTipo = ServicioEmpresa.CargarTipoMacroproceso(idTipoMacro)
        txtNombreTipo.Text = dsTipo.TblTipoMacroproceso(0).NOMBRETIPO
    End Sub

    ''' <summary>
    ''' Este evento adiciona el tipo de macroproceso capturando los valores de las cajas de texto.
    ''' </summary>
    ''' <param name="sender">Es el control que invocó el evento. Tiene información del muestreo</param>
    ''' <param name="e">Es un argumento que envía el objeto que lanzó el evento. Contiene datos y enumeración que almacena el ciclo de la página.</param>
    Protected Sub btnAgregarTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarTipo.Click
        Dim ServicioEmpresa As IConfiguracionEmpresa
        Dim DsTipo As DsTipoMacroproceso

        If Not Page.IsValid Then
            Exit Sub
        End If

        DsTipo = New DsTipoMacroproceso                                         'creamos un nuevo DataSet
        DsTipo.TblTipoMacroproceso.AddTblTipoMacroprocesoRow(DsTipo.TblTipoMacroproceso.NewTblTipoMacroprocesoRow())

        If lblIdTipoProceso.Text <> "" Then
            DsTipo.TblTipoMacroproceso(0).IDTIPOMACRO = CInt(lblIdTipoProceso.Text)
        Else
            DsTipo.TblTipoMacroproceso(0).IDTIPOMACRO = 0                       'El identificador se coloca en 0 para que se pueda crear
        End If
        DsTipo.TblTipoMacroproceso(0).NOMBRETIPO = txtNombreTipo.Text
        DsTipo.TblTipoMacroproceso(0).idEmpresa = CInt(lblIdEmpresa.Text)

        ServicioEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Try
            ServicioEmpresa.GuardarTipoMacroproceso(DsTipo)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")), New Object() {})
            lblExito.Visible = True
            btnAgregarTipo.Visible = False
            btnAdicionarOtroTipo.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarTipo.Visible = True
            btnAdicionarOtroTipo.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Este evento crea el tipo de macroproceso.
    ''' </summary>
    ''' <param name="sender">Es el control que invocó el evento. Tiene información del muestreo</param>
    ''' <param name="e">Es un argumento que envía el objeto que lanzó el evento. Contiene datos y enumeración que almacena el ciclo de la página.</param>
    Protected Sub btnAdicionarOtroTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroTipo.Click
        Response.Redirect("EditarTipoMacro.aspx" & "?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Este evento carga el nombre de la empresa hasta la cual se entrará para ver los detalles.
    ''' </summary>
    ''' <param name="idEmpresa">Es el identificador de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa

        dsDatosEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Evento que se desecadena cuando hay que validar el tamaño de un control
    ''' </summary>
    ''' <param name="source">El cuadro de texto que se va a revisar</param>
    ''' <param name="args">Los argumentos que contienen el texto del campo que se va a revisar</param>
    Protected Sub cvNombreTipo_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreTipo.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreTipo.MaxLength)
        cvNombreTipo.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtNombreTipo.MaxLength)
    End Sub

End Class
