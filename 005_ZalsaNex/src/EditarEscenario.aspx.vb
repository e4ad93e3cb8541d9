Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ZalsaNex.Util

''' <summary>
''' Clase que realiza la captura de Escenarios de la empresa
''' </summary>
Public Class EditarEscenario
    Inherits BasePage

    ''' <summary>
    ''' Code-behind for a scenario entry page. On first load it reads the company, scenario type,
    ''' scenario and study ids from the query string into labels, then fills in the company name,
    ''' the scenario fields, the page title and the master page menu. The labels carry those ids
    ''' across postbacks, and the two integer fields are refilled from them on every request,
    ''' because page fields do not survive between requests. Saving builds a one-row DsEscenario
    ''' from the labels and text boxes and passes it to the configuration service. The add-another
    ''' button then reloads the page with the same context but without a scenario id.
    ''' </summary>
    Dim idEstudio, idTipoEstudio As Integer

    ''' <summary>
    ''' Evento que hace la carga inicial de la pantalla de Captura de Escenarios.
    ''' </summary>

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Hidden at the start of every request, so errors shown by an earlier failed save do not
        ' stay on screen.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                ' The label text is implicitly converted to the Integer parameter, so the
                ' IdEmpresa value must be numeric.
                CargarNombreEmpresa(lblIdEmpresa.Text)
                If Not IsNothing(Request("IdTipoEscenario")) Then
                    lblIdTipoEscenario.Text = Request("IdTipoEscenario")
                End If
            End If

            ' Only present when editing; without it the text boxes stay empty and the save sends
            ' scenario id 0.
            If Not IsNothing(Request.Params("IdEscenario")) Then
                lblIdEscenario.Text = Request.Params("IdEscenario")
                CargarEscenario(lblIdEscenario.Text)
            End If

            ' The modulo variant builds the menu and breadcrumb with the study id in their query
            ' strings and hides the code field. The other branch passes only the company and user
            ' ids.
            If Not IsNothing(Request("modulo")) Then
                Dim vMaster As EncabezadoAudap
                vMaster = Master
                vMaster.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))
                vMaster.RutaPagina("0404010102", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
                lblCodigo.Visible = False
                txtCodigo.Visible = False

            Else
                Dim vMaster As EncabezadoAudap
                vMaster = Master
                vMaster.CargarMenu("0403", 8, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"), Request("idEstudio"), lblIdEmpresa.Text)
                vMaster.RutaPagina("0403020201", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If

            ' Runs after the menu setup but before the title is chosen, so the scenario type it
            ' rewrites is the one the title uses.
            If Not IsNothing(Request.Params("IdEstudio")) Then
                Me.idEstudio = Request.Params("IdEstudio")
                ObtenerTipoEscenarioPorIdEstudio(Request("IdEstudio"))
            End If

            lblIdEstudio.Text = Request("IdEstudio")

            ' Picks the title resource from the scenario type, for example 2 gives the TI title.
            ' Any value outside 1 to 4 leaves the title as it is.
            Select Case Val(lblIdTipoEscenario.Text)

                Case 1 'Aplicacion 
                    lblMantenimientoEscenarios.Text = GetGlobalResourceObject("TituloPasos", "lblMantenimientoEscenariosAplicacion")
                Case 2 'TI
                    lblMantenimientoEscenarios.Text = GetGlobalResourceObject("TituloPasos", "lblMantenimientoEscenariosTI")
                Case 3 'IT
                    lblMantenimientoEscenarios.Text = GetGlobalResourceObject("TituloPasos", "lblMantenimientoEscenariosIT")
                Case 4 'Proceso
                    lblMantenimientoEscenarios.Text = GetGlobalResourceObject("TituloPasos", "lblMantenimientoEscenarios")
            End Select

            Permisos()
        End If

        'Se recupera el tipo de estudio y el estudio cada vez que se hace un postback   
        If lblIdEstudio.Text <> "" Then
            ' Runs on every request, postbacks included, so idEstudio is set before the
            ' add-another click handler reads it.
            Me.idEstudio = lblIdEstudio.Text
        End If
        If lblIdTipoEstudio.Text <> "" Then
            Me.idTipoEstudio = lblIdTipoEstudio.Text
        End If

    End Sub

    ''' <summary>
    ''' Reads the first row of the profile DataSet for the session user in this company, so at least
    ''' one row is expected. Only the listed profile values disable both save buttons.
    ''' </summary>
    Private Sub Permisos()

        Dim vDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim usuPerfil As DataSet = vDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
        Dim idPerfil As Object = usuPerfil.Tables(0).Rows(0)("idPerfil")

        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            btnAgregarEscenario.Enabled = False
            btnAdicionarOtroEscenario.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the text boxes from the first row the service returns for this scenario.
    ''' </summary>
    Private Sub CargarEscenario(ByVal IdEscenario As Integer)

        Dim vServicioConfiguracionElementoSGR As IConfiguracionElementoSGR
        vServicioConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)

        Dim vDs As DsEscenario = vServicioConfiguracionElementoSGR.CargarEscenario(IdEscenario)

        txtDescripcionEscenario.Text = vDs.TblEscenario.Item(0).descripcionEscenario
        txtDetalleEscenario.Text = vDs.TblEscenario.Item(0).detalleEscenario
        Try
            ' If reading the code column throws, the exception is discarded and txtCodigo keeps
            ' its current text.
            If Not vDs.TblEscenario.Item(0).IscodigoNull Then
                txtCodigo.Text = vDs.TblEscenario.Item(0).codigo
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Sub btnAgregarEscenario_Click(sender As Object, e As EventArgs) Handles btnAgregarEscenario.Click
        ' IsValid reflects the three length validators below, which run before this handler, so
        ' nothing is saved when a field is too long.
        If Me.Page.IsValid() Then
            AgregarEscenario()
        End If
    End Sub
    ''' <summary>
    ''' Builds a new one-row DsEscenario from the page and sends it to GuardarEscenario. An empty
    ''' scenario label is sent as id 0.
    ''' </summary>
    Private Sub AgregarEscenario()
        Dim vDs As New DsEscenario
        vDs.TblEscenario.AddTblEscenarioRow(vDs.TblEscenario.NewTblEscenarioRow)
        If lblIdEscenario.Text <> "" Then
            vDs.TblEscenario(0).idEscenario = lblIdEscenario.Text
        Else
            vDs.TblEscenario(0).idEscenario = 0
        End If
        vDs.TblEscenario(0).idEmpresa = lblIdEmpresa.Text
        vDs.TblEscenario(0).descripcionEscenario = txtDescripcionEscenario.Text
        vDs.TblEscenario(0).detalleEscenario = txtDetalleEscenario.Text
        vDs.TblEscenario(0).codigo = txtCodigo.Text

        ' Maps the query's scenario type to a model id: 1 gives 2, 2 gives 1, 3 gives 3, and 4 or
        ' a missing value gives 0. Any other value leaves idModelo unset on the new row.
        If Not IsNothing(Request("idTipoEscenario")) Then
            If Request("idTipoEscenario") = 1 Then
                vDs.TblEscenario(0).idModelo = 2
            End If
            If Request("idTipoEscenario") = 2 Then
                vDs.TblEscenario(0).idModelo = 1
            End If
            If Request("idTipoEscenario") = 3 Then
                vDs.TblEscenario(0).idModelo = Request("idTipoEscenario")
            End If
            If Request("idTipoEscenario") = 4 Then
                vDs.TblEscenario(0).idModelo = 0
            End If
        Else
            vDs.TblEscenario(0).idModelo = 0
        End If


        ' The study id is stored only for type 4 (Proceso). For example, study 12 with type 2 is
        ' saved as 0.
        If lblIdEstudio.Text <> "" And lblIdTipoEscenario.Text = "4" Then
            vDs.TblEscenario(0).idEstudio = lblIdEstudio.Text
        Else
            vDs.TblEscenario(0).idEstudio = 0
        End If



        vDs.TblEscenario(0).idTipoEscenario = lblIdTipoEscenario.Text

        Dim vServicioConfiguracionElementoSGR As IConfiguracionElementoSGR

        vServicioConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)

        Try
            vServicioConfiguracionElementoSGR.GuardarEscenario(vDs)

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' After a successful save the page offers add-another instead of save, which starts a
            ' fresh page with no scenario id.
            btnAgregarEscenario.Visible = False
            btnAdicionarOtroEscenario.Visible = True

        Catch ex As ExceptionLogicaNegocio
            ' Business errors are shown in the error control, and the save button stays available
            ' so the user can correct the fields and retry.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarEscenario.Visible = True
            btnAdicionarOtroEscenario.Visible = False
        End Try
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim vServicioConfiguracionEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa

        vServicioConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim vDs As DsEmpresa = vServicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = vDs.TblEmpresa.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' With modulo, the study id is carried over from idEstudio. If no study label was set, that
    ''' field is still 0, so the link contains IdEstudio=0.
    ''' </summary>
    Protected Sub btnAdicionarOtroEscenario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroEscenario.Click
        If Not IsNothing(Request("modulo")) Then
            Response.Redirect("EditarEscenario.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdTipoEscenario=" + lblIdTipoEscenario.Text + "&IdEstudio=" + CStr(Me.idEstudio) + "&idUsuario=" + Request("idUsuario") + "&modulo=" + Request("modulo"))
        Else
            Response.Redirect("EditarEscenario.aspx?IdEmpresa=" + lblIdEmpresa.Text + "&IdTipoEscenario=" + lblIdTipoEscenario.Text + "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

    Protected Sub cvDetalleEscenario_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDetalleEscenario.ServerValidate
        ' The field's MaxLength goes both to the length check and into the resource's format
        ' placeholder for the error text.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDetalleEscenario.MaxLength)
        cvDetalleEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDetalleEscenario.MaxLength)
    End Sub

    ''' <summary>
    ''' Re-reads the scenario type from the query and stores the study's type in a label, so
    ''' idTipoEstudio can be recovered on postbacks.
    ''' </summary>
    Private Sub ObtenerTipoEscenarioPorIdEstudio(ByVal idEstudio As Integer)

        Dim vDsEstudio As DsEstudio
        Dim vServicio As ISistemaGestionRiesgosEtapaUno
        vServicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        'Se invoca el servicio
        vDsEstudio = vServicio.CargarEstudio(idEstudio)

        lblIdTipoEscenario.Text = Request("idTipoEscenario")
        lblIdTipoEstudio.Text = vDsEstudio.TblEstudio(0).idTipoEstudio

    End Sub

    Protected Sub cvCodigo_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvCodigo.ServerValidate
        ' Same length check and message as the detail validator, applied to the code field.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCodigo.MaxLength)
        cvCodigo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtCodigo.MaxLength)
    End Sub

    Protected Sub cvDescripcionEscenario_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvDescripcionEscenario.ServerValidate
        ' Same length check and message, applied to the description field.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionEscenario.MaxLength)
        cvDescripcionEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDescripcionEscenario.MaxLength)

    End Sub
End Class
