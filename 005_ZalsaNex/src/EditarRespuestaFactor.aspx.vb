Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Web page for creating or editing one answer of a risk factor: it shows the company, fiscal
''' period and factor named in the query string, fills the form when an answer id is given, and
''' sends the answer to the planning service before returning to the answer list.
''' </summary>
Public Class EditarRespuestaFactor
    Inherits BasePage

    ''' <summary>
    ''' These fields are not kept between requests, so Page_Load fills them again from the labels on
    ''' every request, including postbacks, before btnAgregar_Click reads them to build the return
    ''' URL.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idFactorRiesgo As Integer
    ''' <summary>
    ''' Query string passed to the master page menu and breadcrumb; it is built only on the first
    ''' load.
    ''' </summary>
    Dim parametros As String

    ''' <summary>
    ''' PAGE LOAD
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Si es la primera vez que entra a la página    
        If Not IsPostBack Then
            'Se carga el menú *************************************************************
            Dim masterPage As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)

            ' The string parameter is compared with a number, so only the value 1 selects the
            ' internal-audit menu. Any other value, such as 2, takes the external branch.
            If (Request("moduloplaneacion") <> 1) Then
                ' For IdEmpresa=5 and PeriodoFiscal=3, this yields
                ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=3&..." followed by the user and
                ' sector values.
                parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario") + "&idUsuario=" + Request("idUsuario") + "&idSector=" + Request("idSector")
                masterPage.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                '******************************************************************************************************************
                '***********Esto se hace for que no aplique eso del porcentaje completado de cargue una pagina en modo edicion******
                masterPage.RutaPagina("0402010102", parametros)
                '******************************************************************************************************************
            Else
                parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario") + "&idTipoAuditoria=" + Request("idTipoAuditoria")
                masterPage.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                '******************************************************************************************************************
                '***********Esto se hace for que no aplique eso del porcentaje completado de cargue una pagina en modo edicion******
                masterPage.RutaPagina("0402020102", parametros)
                '******************************************************************************************************************
            End If

            ' The factor id is copied into a label so that it survives postbacks in view state.
            ' ConsultarDatosFactor takes an Integer, so a non-numeric id makes the conversion
            ' throw.
            If Not IsNothing(Request("IdFactorRiesgo")) Then
                lblIdFactorRiesgo.Text = Request("IdFactorRiesgo")
                ConsultarDatosFactor(lblIdFactorRiesgo.Text)
                idFactorRiesgo = lblIdFactorRiesgo.Text
            End If

            ' The company id is kept in a label for the same reason. The fiscal period is loaded
            ' here too, so it is shown only when IdEmpresa is present.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                idEmpresa = lblIdEmpresa.Text
            End If
            ' Prefills the form only when an answer id is present, which puts the page in edit
            ' mode; otherwise the fields stay empty for a new answer.
            cargardatosrespuestas()


        End If
        ' Restores the fields from the labels on every request, because after a postback the
        ' values exist only in the labels.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdFactorRiesgo.Text <> "" Then
            idFactorRiesgo = lblIdFactorRiesgo.Text
        End If

        '///////////////////////////////////////CONTROL DE PERMISOS ********************************************************************
        'Consulta si el usuario tiene permisos para actualizar alguna información o si es de solo lectura (Apenas carga la página**********
        If (Request("moduloplaneacion") <> 1) Then
            ValidarPermisosSoloLecturaExternas()
        Else
            ValidarPermisosSoloLecturaInternas()
        End If
        '///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    End Sub

    ''' <summary>
    ''' Reads the first row returned for idRespuesta. If no row matches, indexing row 0 throws.
    ''' </summary>
    Public Sub cargardatosrespuestas()
        If Not IsNothing(Request("idRespuesta")) Then
            Dim daoResp As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoRespuestaFactor
            Dim datosResp As DsRespuestaFactorInterna = daoResp.ConsultarRespuestaFactorPorIdRespuestaFactorInterna(Request("idRespuesta"))
            txtDescripcion.Text = datosResp.TblRespuestaFactor(0).descripcionRespuesta
            txtPeso.Text = datosResp.TblRespuestaFactor(0).pesoRespuesta
        End If
    End Sub

    ''' <summary>
    ''' Disables btnAgregar when the user's first profile is one of the three listed read-only
    ''' profiles, or when the internal plan for the period and company is marked finished.
    ''' </summary>
    Sub ValidarPermisosSoloLecturaInternas()
        Dim dsPerfil As DataSet
        'Consulto los perfiles del usuario
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim datostablas As DataSet
        Dim daoEstadoPLan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        datostablas = daoEstadoPLan.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        ' Response.Redirect ends the response, so the profile row below is read only when at least
        ' one row exists.
        If dsPerfil.Tables(0).Rows.Count = 0 Then Response.Redirect("~/Public/SinPermisos.aspx")

        'Si el perfil del usuario es el de solo lectura******************************************************************************************
        If dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            Me.btnAgregar.Enabled = False
        End If
        If datostablas.Tables(0).Rows.Count > 0 Then
            ' "terminado" is compared with both 1 and True, so either a numeric or a boolean value
            ' marks the plan as finished.
            If datostablas.Tables(0).Rows(0)("terminado") = 1 Or datostablas.Tables(0).Rows(0)("terminado") = True Then
                Me.btnAgregar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as ValidarPermisosSoloLecturaInternas, but the plan state comes from the
    ''' external-plan query.
    ''' </summary>
    Sub ValidarPermisosSoloLecturaExternas()
        Dim dsPerfil As DataSet
        'Consulto los perfiles del usuario
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        Dim datostablas As DataSet
        Dim daoEstadoPLan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        datostablas = daoEstadoPLan.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If dsPerfil.Tables(0).Rows.Count = 0 Then Response.Redirect("~/Public/SinPermisos.aspx")

        'Si el perfil del usuario es el de solo lectura******************************************************************************************
        If dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            Me.btnAgregar.Enabled = False
        End If
        If datostablas.Tables(0).Rows.Count > 0 Then
            If datostablas.Tables(0).Rows(0)("terminado") = 1 Or datostablas.Tables(0).Rows(0)("terminado") = True Then
                Me.btnAgregar.Enabled = False
            End If
        End If
    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        'Se carga el Servicio con el proxy
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim datos As DataSet

        Dim daoPlandanAnual As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        datos = daoPlandanAnual.ConsultarAnnoFiscal(annoFiscal)
        ' Shows the first returned row's start and end joined by a dash. It assumes the fiscal
        ' period exists; an empty table makes Rows(0) throw.
        Me.lblPeriodoPlanAuditoria.Text = datos.Tables(0).Rows(0)("FechaInicio") & "-" & datos.Tables(0).Rows(0)("FechaFin")


    End Sub

    ''' <summary>
    ''' Fetches the company through the configuration service and shows the name from its first row.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        'Se carga el Servicio con el proxy
        Dim servicio As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim datos As Com.Alvozo.LogicaNegocio.DsEmpresa
        datos = servicio.CargarEmpresa(IdEmpresa)

        Me.lblNombreE.Text = datos.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub ConsultarDatosFactor(ByVal idFactorRiesgo As Integer)
        'Se carga el Servicio con el proxy
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim datos As DsFactorRiesgo
        datos = servicio.ConsultarFactorRiesgoPorId(idFactorRiesgo)
        ' For factor 7 with description "Liquidez", the label reads "7 -Liquidez".
        lblDatos.Text = datos.TblFactorRiesgo(0).idFactorRiesgo & " -" & datos.TblFactorRiesgo(0).descripcionFactor

    End Sub

    ''' <summary>
    ''' Evento que se llama cuando se oprime el botón de agregar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks> </remarks> 
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Builds a one-row dataset that carries the answer to GuardarRespuestaFactor.
        Dim dsCategoria As DsRespuestaFactor = New DsRespuestaFactor
        dsCategoria.TblRespuestaFactor.AddTblRespuestaFactorRow(dsCategoria.TblRespuestaFactor.NewTblRespuestaFactorRow)

        ' The id is the edited answer's id when idRespuesta is in the query string, and 0
        ' otherwise.
        If Not IsNothing(Request("idRespuesta")) Then
            dsCategoria.TblRespuestaFactor(0).idRespuestaFactor = Request("idRespuesta")
        Else
            dsCategoria.TblRespuestaFactor(0).idRespuestaFactor = 0
        End If
        dsCategoria.TblRespuestaFactor(0).descripcionRespuesta = txtDescripcion.Text
        ' The factor id comes from the label set on the first load, converted to an integer.
        dsCategoria.TblRespuestaFactor(0).idFactorRiesgo = lblIdFactorRiesgo.Text

        Dim numeroAEvaluar As Integer

        Try
            ' The weight must parse as an Int32. For example "15" passes, while "15.5", "abc" or
            ' an empty box fails. On failure the localized message is loaded into ucErroresLN and
            ' the exception is thrown so the catch below stops the save.
            If Int32.TryParse(txtPeso.Text, numeroAEvaluar) Then
                dsCategoria.TblRespuestaFactor(0).pesoRespuesta = txtPeso.Text
            Else
                Dim exception As New ExceptionLogicaNegocio
                Dim errorLN As New ErrorLogicaNegocio
                errorLN.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPesoEnteroObligatorio"))
                exception.agregarError(errorLN)
                Me.ucErroresLN.llenarErrores(exception)
                Throw exception
            End If
        Catch exeLogica As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            Exit Sub
        End Try


        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Try
            ' The service can reject the answer with an ExceptionLogicaNegocio, which is handled
            ' below.
            servicio.GuardarRespuestaFactor(dsCategoria)
            ' Returns to the answer list with the same company, factor, period and user values,
            ' plus the module-specific parameter: idTipoAuditoria for internal and idSector for
            ' external.
            If Request("moduloplaneacion") = 1 Then
                Response.Redirect("ListarRespuestasPorFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario") & "&idTipoAuditoria=" + Request("idTipoAuditoria"))
            Else
                Response.Redirect("ListarRespuestasPorFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario") & "&idSector=" + Request("idSector"))
            End If
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = True
            Me.btnAgregar.Visible = False
            Me.ucErroresLN.Visible = False
        Catch exeLogica As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exeLogica)
            Me.btnAgregar.Visible = True
            Exit Sub
        End Try
    End Sub
End Class
