Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Recursos
Partial Public Class EditarFrecuenciaEjecucionControl
    Inherits BasePage
    ''' <summary>
    ''' The four ids are page fields, so they are lost between requests; Page_Load rebuilds them on
    ''' every request from the hidden labels, whose text carries over postbacks through view state.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudioAmenaza As Integer
    Dim idEstudioEscenario As Integer
    Dim idFrecuenciaAplicacion As Integer

    ''' <summary>
    ''' On the first request this copies the query string into hidden labels, fills the form and
    ''' sets up the master page's menu, path and button permissions. On every request it then turns
    ''' the label text back into the integer fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors from an earlier save are hidden again, so they show only on the postback that
        ' raised them.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' With an id, the existing record's name and id are loaded into the form. Without one,
            ' the label stays empty and btnAgregar_Click sends id 0.
            If Not IsNothing(Request.Params("IdFrecuenciaAplicacion")) Then
                lblIdFrecuenciaAplicacion.Text = Request("IdFrecuenciaAplicacion")
                idFrecuenciaAplicacion = CInt(lblIdFrecuenciaAplicacion.Text)
                CargarFrecuenciaAplicacion(idFrecuenciaAplicacion)
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            ' A threat-study id takes priority over any IdEmpresa parameter: the company is looked
            ' up from the study and overwrites the label.
            If Not IsNothing(Request("IdEstudioAmenaza")) Then
                lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")
                lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
                lblIdEmpresa.Text = CStr(ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(CInt(lblIdEstudioAmenaza.Text)))
            End If
            ' By this point the label must hold a company id from IdEmpresa or from the study
            ' lookup, since CInt needs a number here.
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            ' The presence of "modulo" chooses the menu code and the query string passed on in
            ' menu links. Permisos also checks it for the Consultor profile.
            If Not IsNothing(Request("modulo")) Then
                CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
                CType(Master, EncabezadoAudap).RutaPagina(Request("id"), "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
            Else
                CType(Master, EncabezadoAudap).CargarMenu("0403", 8, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"), CType(Request("idEstudio"), Integer), CType(Request("idEmpresa"), Integer))
                CType(Master, EncabezadoAudap).RutaPagina("0403020209", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
            Permisos()
        End If
        ' Each label is converted only when it has text, so an id that never arrived keeps its
        ' default of 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudioAmenaza.Text <> "" Then
            idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        End If
        If lblIdEstudioEscenario.Text <> "" Then
            idEstudioEscenario = CInt(lblIdEstudioEscenario.Text)
        End If
        If lblIdFrecuenciaAplicacion.Text <> "" Then
            idFrecuenciaAplicacion = CInt(lblIdFrecuenciaAplicacion.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reads the first profile row for the session user in this company. The profiles listed in the
    ''' first test lose the save button. A Consultor keeps it only when "modulo" is present. Any
    ''' other profile leaves the button as the markup declares it.
    ''' </summary>
    Private Sub Permisos()
        Dim Usuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfiles As DataSet = Usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim PerfilUsuario As Object = dsPerfiles.Tables(0).Rows(0)("idPerfil")
        If ((PerfilUsuario = Sesion.perfilEnum.Lider_del_equipo) _
                OrElse (PerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa) _
                OrElse (PerfilUsuario = 6) _
                OrElse (PerfilUsuario = 17)) Then
            btnAgregar.Enabled = False
        ElseIf PerfilUsuario = Sesion.perfilEnum.Consultor Then
            btnAgregar.Enabled = (Not String.IsNullOrEmpty(Request("modulo")))
        End If
    End Sub

    ''' <summary>
    ''' Takes the company from the first row of the study lookup. It writes the label as a side
    ''' effect and returns that same text as an Object, which Page_Load passes through CStr.
    ''' </summary>
    Public Function ConsultarIdentificadorAmenazaPorIdEstudioAmenaza(ByVal IdEstudioAmenaza As Integer) As Object
        Dim SistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos
        SistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenaza As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza = SistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(IdEstudioAmenaza)
        lblIdEmpresa.Text = CStr(dsEstudioAmenaza.TblEstudioAmenaza(0).idEmpresa)
        Return (lblIdEmpresa.Text)
    End Function

    ''' <summary>
    ''' Shows the name from the first company row returned for the id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim IConfiguracionEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = IConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Returns early when a validator, such as the length check below, has failed.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Not Page.IsValid Then
            Exit Sub
        End If
        Dim dsFrecuenciaAplicacionControl As New Com.Alvozo.LogicaNegocio.DsFrecuenciaAplicacionControl
        ' A single new row is added so that the later assignments can address it as row 0.
        dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl.AddTblFrecuenciaAplicacionControlRow(dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl.NewTblFrecuenciaAplicacionControlRow())
        ' The label holds the id of the record loaded at first request; when it is empty the row
        ' is sent with id 0.
        If lblIdFrecuenciaAplicacion.Text <> "" Then
            dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).idFrecuenciaAplicacion = CInt(lblIdFrecuenciaAplicacion.Text)
        Else
            dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).idFrecuenciaAplicacion = 0
        End If
        dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).nombreFrecuencia = txtNombreFrecuenciaAplicacion.Text
        Dim SistemaGestionRiesgosEtapaCuatro As ISistemaGestionRiesgosEtapaCuatro
        SistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        ' After a successful save the button is hidden, so the same form cannot be submitted again
        ' from this page. Only ExceptionLogicaNegocio is caught and listed in the error control;
        ' any other exception propagates.
        Try
            SistemaGestionRiesgosEtapaCuatro.GuardarFrecuenciaAplicacion(dsFrecuenciaAplicacionControl)
            lblExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblExito.Visible = True
            btnAgregar.Visible = False
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the name box and the id label from the first returned row. The label is what later
    ''' postbacks read back.
    ''' </summary>
    Private Sub CargarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer)
        Dim SistemaGestionRiesgosEtapaTres As ISistemaGestionRiesgosEtapaCuatro
        SistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim dsFrecuenciaAplicacionControl As Com.Alvozo.LogicaNegocio.DsFrecuenciaAplicacionControl = SistemaGestionRiesgosEtapaTres.CargarFrecuenciaAplicacion(idFrecuenciaAplicacion)
        txtNombreFrecuenciaAplicacion.Text = dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).nombreFrecuencia
        lblIdFrecuenciaAplicacion.Text = CStr(dsFrecuenciaAplicacionControl.TblFrecuenciaAplicacionControl(0).idFrecuenciaAplicacion)
    End Sub

    ''' <summary>
    ''' Valid when the typed length fits the text box's MaxLength. The error text is the resource
    ''' message with that limit filled in, for example 50 when MaxLength is 50.
    ''' </summary>
    Protected Sub cvNombreFrecuenciaAplicacion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNombreFrecuenciaAplicacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length(), txtNombreFrecuenciaAplicacion.MaxLength)
        cvNombreFrecuenciaAplicacion.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtNombreFrecuenciaAplicacion.MaxLength)
    End Sub
End Class
