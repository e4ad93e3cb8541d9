Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio
Imports CustomValidator = System.Web.UI.WebControls.CustomValidator
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Comunes
Public Class EditarIncidente
    Inherits BasePage

    Dim idEmpresa As Integer
    Dim idIncidenteSeguridad As Integer
    Dim idEstudioAmenaza As Integer
    Dim idEstudio As Integer

    ''' <summary>
    ''' Runs on every request; query-string values are read only on the first load, and every
    ''' request then rebuilds the fields below from the labels, because the fields do not survive
    ''' between requests.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' An IdIncidenteSeguridad in the query string means an existing incident is being
            ' edited. Without it the form starts empty and the save creates a new incident.
            If (Not IsNothing(Request.Params("IdIncidenteSeguridad"))) Then
                idIncidenteSeguridad = CInt(Request.Params("IdIncidenteSeguridad"))
                CargarIncidente(idIncidenteSeguridad)

            End If

            If (Not IsNothing(Request.Params("IdEstudioAmenaza"))) Then
                idEstudioAmenaza = CInt(Request("IdEstudioAmenaza"))
                ' CargarNombreAmenaza fills lblIdEmpresa, and the menu URL and Permisos below read
                ' that label, so this call must come before them.
                CargarNombreAmenaza(idEstudioAmenaza)

            End If


            If (Not IsNothing(Request.Params("IdEmpresa"))) Then
                ' On the first load this holds the query-string IdEmpresa, but whenever
                ' lblIdEmpresa has text, the restore step further down overwrites it with the
                ' company found for the threat study.
                idEmpresa = CInt(Request("IdEmpresa"))

            End If

            ' The ids are copied into labels so later postbacks, such as the save or "add another"
            ' clicks, can recover them after the query-string values are gone.
            lblIdIncidenteSeguridad.Text = Request.Params("IdIncidenteSeguridad")
            lblIdEstudioAmenaza.Text = Request("IdEstudioAmenaza")

            Dim objEncabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim url As String
            ' The company part of the URL comes from lblIdEmpresa, the company of the threat
            ' study, not from the IdEmpresa query value.
            url = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("IdEstudio") & "&idUsuario=" & Request("idUsuario")
            objEncabezado.CargarMenu("0404", 6, url, CInt(Request("IdEstudio")), idEmpresa)
            objEncabezado.RutaPagina("04040305", url)

            Permisos()

        End If

        ' Empty labels leave the field at its default of 0.
        If (lblIdIncidenteSeguridad.Text <> "") Then
            idIncidenteSeguridad = CInt(lblIdIncidenteSeguridad.Text)
        End If

        If (lblIdEmpresa.Text <> "") Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If (lblIdEstudioAmenaza.Text <> "") Then
            idEstudioAmenaza = (CInt(lblIdEstudioAmenaza.Text))
        End If

    End Sub

    ''' <summary>
    ''' Looks up the profile of the session user for the company in lblIdEmpresa. When that profile
    ''' matches any of the listed values (for example 17), both save buttons are disabled, so the
    ''' user can only view the incident.
    ''' </summary>
    Private Sub Permisos()
        Dim objDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario As DataSet = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        ' Only the first profile row is checked. The comparisons use Object, so they rely on
        ' late-bound conversion of the column value.
        Dim perfil As Object = dsPerfilUsuario.Tables(0).Rows(0)("idPerfil")
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = 17 OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 Then
            btnAdicionarOtroIncidente.Enabled = False
            btnAgregarIncidente.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Fills the description and the date from the first row returned for the id. The date is shown
    ''' as a two-digit day, the month abbreviation of the current culture and a four-digit year.
    ''' </summary>
    Private Sub CargarIncidente(ByVal idIncidenteSeguridad As Integer)
        Dim ds As DsIncidenteSeguridad
        Dim objSistemaGestionRiesgoEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ds = objSistemaGestionRiesgoEtapaDos.CargarIncidenteSeguridad(idIncidenteSeguridad)
        txtDescripcionIncidente.Text = ds.TblIncidenteSeguridad(0).descripcionIncidente
        txtFechaOcurrencia.Text = Format(ds.TblIncidenteSeguridad(0).fechaOcurrencia, "dd MMM yyyy")
    End Sub

    ''' <summary>
    ''' Returns True when the text converts to a date with CDate. Any conversion error, including
    ''' empty text, shows lblFechaNoValida and returns False instead of throwing. Only the year,
    ''' month and day are used to build the value.
    ''' </summary>
    Private Function ValidaFecha() As Boolean
        Try
            Dim fecha As DateTime
            Dim blnValidaFecha As Boolean
            fecha = New DateTime(Year(CDate(txtFechaOcurrencia.Text)), Month(CDate(txtFechaOcurrencia.Text)), Day(CDate(txtFechaOcurrencia.Text)))
            blnValidaFecha = True
            Return blnValidaFecha
        Catch
            lblFechaNoValida.Visible = True
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Saves the incident only after the page validators and ValidaFecha pass.
    ''' </summary>
    Protected Sub btnAgregarIncidente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarIncidente.Click
        If Not IsValid Then
            Exit Sub
        End If
        If Not ValidaFecha() Then
            Exit Sub
        End If

        lblFechaNoValida.Visible = False

        Dim ds As New DsIncidenteSeguridad

        ' The row is added to the table first, so that the assignments to index 0 below have a row
        ' to write to.
        ds.TblIncidenteSeguridad.AddTblIncidenteSeguridadRow(ds.TblIncidenteSeguridad.NewTblIncidenteSeguridadRow)

        If (lblIdIncidenteSeguridad.Text <> "") Then
            ds.TblIncidenteSeguridad(0).idIncidenteSeguridad = CInt(lblIdIncidenteSeguridad.Text)
        Else
            ' An id of 0 is sent when the page was opened without an incident id.
            ds.TblIncidenteSeguridad(0).idIncidenteSeguridad = 0
        End If

        ds.TblIncidenteSeguridad(0).idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        ds.TblIncidenteSeguridad(0).descripcionIncidente = txtDescripcionIncidente.Text
        ' This uses the same string-to-date conversion that ValidaFecha has already checked.
        ds.TblIncidenteSeguridad(0).fechaOcurrencia = CType(txtFechaOcurrencia.Text, DateTime)

        Dim objIncidenteSeguridad As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Try

            objIncidenteSeguridad.GuardarIncidenteSeguridad(ds)
            lblExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblExito.Visible = True

            ' After a successful save, the save button is hidden and "add another" is offered
            ' instead.
            btnAgregarIncidente.Visible = False
            btnAdicionarOtroIncidente.Visible = True

        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio errors are shown to the user; any other exception passes
            ' up unchanged.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregarIncidente.Visible = True
            btnAdicionarOtroIncidente.Visible = False

        End Try



    End Sub

    ''' <summary>
    ''' Reads the threat study to get its company, description and study id, then loads the study
    ''' and company names from that study id.
    ''' </summary>
    Private Sub CargarNombreAmenaza(ByVal IdEstudioAmenaza As Integer)
        Dim ds As DsEstudioAmenaza
        Dim objSistemaGestionRiesgoEtapaDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Try
            ds = objSistemaGestionRiesgoEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(IdEstudioAmenaza)
            lblIdEmpresa.Text = CStr(ds.TblEstudioAmenaza(0).idEmpresa)
            lblDescripcionAmenaza.Text = " :  " & ds.TblEstudioAmenaza(0).descripcionAmenaza
            idEstudio = ds.TblEstudioAmenaza(0).idEstudio

            obtenerNombreEmpresaAndEstudio(idEstudio)
        Catch
            ' The bare Throw rethrows the exception and keeps its original stack trace.
            Throw

        End Try
    End Sub


    ''' <summary>
    ''' Shows the study and company names from the first row returned for the given study id.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim ds2 As DsEstudio
        Dim objSgrEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds2 = objSgrEtapaUno.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = ds2.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds2.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Reopens this page without IdIncidenteSeguridad, so the form is blank for a new incident on
    ''' the same threat. The mod parameter is passed on only when it is present.
    ''' </summary>
    Protected Sub btnAdicionarOtroIncidente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtroIncidente.Click

        Dim mod1 As String = ""
        If Not String.IsNullOrEmpty(Request("mod")) Then
            mod1 = "&mod=" & Request("mod")
        End If
        Response.Redirect("EditarIncidente.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEmpresa=" & idEmpresa & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & mod1)

    End Sub

    Protected Sub cvDescripcionIncidente_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcionIncidente.ServerValidate
        ' Checks the entered length against the text box's MaxLength. The message is set on every
        ' call and takes MaxLength as its format argument.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcionIncidente.MaxLength)
        cvDescripcionIncidente.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtDescripcionIncidente.MaxLength)
    End Sub


    Protected Sub btnFecha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFecha.Click
        calFecha.Visible = True  'cuando el usuario haga click el calendario se va a visualizar
    End Sub

    Private Sub calFecha_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles calFecha.SelectionChanged
        ' The selected date is turned into text using the current culture, and that text is later
        ' parsed back with the same conversion by ValidaFecha.
        txtFechaOcurrencia.Text = CStr(calFecha.SelectedDate)
        calFecha.Visible = False 'si se quiere hacer click otra vez en alguna fecha se debe ocultar el calendario hasta que de nuevo se presione el boton
    End Sub
End Class
