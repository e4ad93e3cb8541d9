Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports System.Web.UI

''' <summary>
''' Lets a user describe the application under study and mark which scenarios apply to it, then
''' saves both together through the stage-one risk-management service. On the first request it reads
''' the company and study ids from the query string, loads the study header and the scenario grid,
''' and fills the text boxes when a characterization already exists. The ids are also written into
''' labels, and every later request reads the ids back from those labels. Saving builds a one-row
''' DsAplicacion from the text boxes and a DsEstudioEscenario from the grid rows, then sends both in
''' a single service call. The navigation buttons redirect to other pages, carrying the study,
''' company and user ids in the query string.
''' </summary>
Public Class CaracterizacionAplicacionA
    Inherits BasePage


    ''' <summary>
    ''' These fields start at zero on every request; Page_Load refills idEmpresa and idEstudio from
    ''' lblIdEmpresa and lblIdEstudio on each request, including postbacks.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    ''' <summary>
    ''' Set only on the first request; on postbacks it stays 0, and no handler here reads it
    ''' afterwards.
    ''' </summary>
    Private idTipoEstudio As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") _
                                 & "&idTipoEstudio=" & Request("idTipoEstudio")
            master.CargarMenu("0404", 8, ruta, Request("idEstudio"), Request("IdEmpresa"))

            If Not IsNothing(Request("IdEmpresa")) Then
                ' The query value is converted implicitly to Integer, so a non-numeric value
                ' throws here.
                Me.idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                Me.idEstudio = Request("IdEstudio")
                ' ObtenerTipoEstudio also fills the study and company name labels, and its result
                ' feeds the scenario query below, so it must run first.
                Me.idTipoEstudio = ObtenerTipoEstudio(idEstudio)

                ' The Next link starts enabled only when an application record already exists for
                ' this study.
                habilitarLinkSiguiente(Me.idEstudio)

                ' LlenarDatosEscenarios reads the field idEstudio directly rather than a
                ' parameter, so the field must already be set, as it is above.
                Me.LlenarDatosEscenarios(Me.idEmpresa, Me.idTipoEstudio)

                ' With no existing characterization the text boxes stay empty and lblIdAplicacion
                ' stays blank, so a later save sends idAplicacion 0.
                If ExisteCaracterizacion(Request("IdEstudio")) Then
                    CargarCaracterizacionAplicacion(Request("IdEstudio"))

                End If
            End If

            ' These labels carry the ids across postbacks; the two checks below copy them back
            ' into the fields on every request.
            Me.lblIdEmpresa.Text = Request("IdEmpresa")
            Me.lblIdEstudio.Text = Request("IdEstudio")
        End If

        If Me.lblIdEmpresa.Text <> "" Then
            idEmpresa = Me.lblIdEmpresa.Text
        End If

        If Me.lblIdEstudio.Text <> "" Then
            idEstudio = Me.lblIdEstudio.Text
        End If
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name.
    ''' </summary>
    Protected Sub habilitarLinkSiguiente(ByVal idEstudio As Integer)
        Dim servicioSgr As ISistemaGestionRiesgosEtapaUno
        Dim dsAplicacion As DsAplicacion
        servicioSgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsAplicacion = servicioSgr.ConsultarAplicacion(idEstudio)

        If dsAplicacion.TblAplicacion.Count > 0 Then
            Me.lnkSiguiente.Enabled = True
        Else
            Me.lnkSiguiente.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object, and the caller converts it to Integer.
    ''' It expects at least one study row; with none, Item(0) throws.
    ''' </summary>
    Private Function ObtenerTipoEstudio(ByVal IdEstudio As Integer)
        Dim ServicioSGR As ISistemaGestionRiesgosEtapaUno
        ServicioSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        dsEstudio = ServicioSGR.CargarEstudio(IdEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio.Item(0).nombreEmpresa

        Return dsEstudio.TblEstudio.Item(0).idTipoEstudio
    End Function

    Private Sub LlenarDatosEscenarios(ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer)
        Dim servicioSGR As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudioEscenario As DsEstudioEscenario
        servicioSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        ' The study type is passed as the scenario type argument, and the study id comes from the
        ' field, not from a parameter.
        dsEstudioEscenario = servicioSGR.ConsultarEscenariosEstudios(idTipoEscenario, idEmpresa, idEstudio, "")

        gvListaEscenario.DataSource = dsEstudioEscenario
        gvListaEscenario.DataBind()
        gvListaEscenario.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the service's Boolean boxed as Object; Page_Load uses it directly in an If.
    ''' </summary>
    Private Function ExisteCaracterizacion(ByVal idEstudio As Integer)
        Dim servicioSGR As ISistemaGestionRiesgosEtapaUno
        Dim existe As Boolean
        servicioSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        existe = servicioSGR.ConsultarExistenciaCaracterizacion(idEstudio)
        Return existe
    End Function

    Private Sub CargarCaracterizacionAplicacion(ByVal idEstudio As Integer)
        Dim servicioSGR As ISistemaGestionRiesgosEtapaUno
        Dim dsAplicacion As DsAplicacion

        servicioSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Try
            dsAplicacion = servicioSGR.CargarAplicacion(idEstudio)

            ' lblIdAplicacion holds the loaded id so that GuardarCaracterizacionAplicacion can
            ' send it back; lblIdEstudio is also overwritten with the row's study id.
            lblIdAplicacion.Text = dsAplicacion.TblAplicacion.Item(0).idAplicacion
            lblIdEstudio.Text = dsAplicacion.TblAplicacion.Item(0).idEstudio
            txtNombreAplicacion.Text = dsAplicacion.TblAplicacion.Item(0).nombreAplicacion
            txtProcesoApoyo.Text = dsAplicacion.TblAplicacion.Item(0).procesonegocioApoyo
            txtObjetivoAplicacion.Text = dsAplicacion.TblAplicacion.Item(0).objetivoAplicacion
            txtInformacionManeja.Text = dsAplicacion.TblAplicacion.Item(0).informacionManeja
            txtEntrada.Text = dsAplicacion.TblAplicacion.Item(0).entradaAplicacion
            txtSalida.Text = dsAplicacion.TblAplicacion.Item(0).salidaAplicacion
            txtProveedor.Text = dsAplicacion.TblAplicacion.Item(0).proveedorAplicacion
            txtCliente.Text = dsAplicacion.TblAplicacion.Item(0).clienteAplicacion

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' IsValid covers every validator on the page, including the length checks on the custom
        ' validators below.
        If Me.Page.IsValid Then
            GuardarCaracterizacionAplicacion()
        End If

    End Sub


    Private Sub GuardarCaracterizacionAplicacion()
        Dim dsAplicacion As New DsAplicacion()
        ' The empty row must be added before any field is set, so that TblAplicacion(0) exists.
        dsAplicacion.TblAplicacion.AddTblAplicacionRow(dsAplicacion.TblAplicacion.NewTblAplicacionRow)
        If (lblIdAplicacion.Text <> "") Then
            dsAplicacion.TblAplicacion(0).idAplicacion = lblIdAplicacion.Text
        Else
            dsAplicacion.TblAplicacion(0).idAplicacion = 0
        End If
        dsAplicacion.TblAplicacion(0).idEstudio = lblIdEstudio.Text
        dsAplicacion.TblAplicacion(0).nombreAplicacion = txtNombreAplicacion.Text
        dsAplicacion.TblAplicacion(0).procesonegocioApoyo = txtProcesoApoyo.Text
        dsAplicacion.TblAplicacion(0).objetivoAplicacion = txtObjetivoAplicacion.Text
        dsAplicacion.TblAplicacion(0).informacionManeja = txtInformacionManeja.Text
        dsAplicacion.TblAplicacion(0).entradaAplicacion = txtEntrada.Text
        dsAplicacion.TblAplicacion(0).salidaAplicacion = txtSalida.Text
        dsAplicacion.TblAplicacion(0).proveedorAplicacion = txtProveedor.Text
        dsAplicacion.TblAplicacion(0).clienteAplicacion = txtCliente.Text

        Dim chkEscenario As CheckBox
        Dim rowGrilla As GridViewRow
        Dim dsEstudioEscenarios As New DsEstudioEscenario()
        Dim cont As Integer = 0
        Dim idEscenario As Integer
        Dim idEstudioEscenario As Integer

        Dim lblIdEstudioEscenario As Label

        ' The user id comes from the session object, not from the idUsuario query value; if the
        ' session entry is missing, reading IdUsuario throws.
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim idUsuario As Integer = sesion.IdUsuario

        'Recorrer la grilla para obtener los escenarios seleccionados 
        For Each rowGrilla In gvListaEscenario.Rows
            If rowGrilla.RowType = DataControlRowType.DataRow Then
                chkEscenario = rowGrilla.FindControl("chkEscenario")
                lblIdEstudioEscenario = rowGrilla.FindControl("lblIdEstudioEscenario")

                ' A row is sent when it is checked now or is already linked (its id is not "0"),
                ' so an unchecked link goes out with seleccionado False. For example, A is checked
                ' with id 0 and goes out as 0/True; B is unchecked with id 12 and goes out as
                ' 12/False; C is unchecked with id 0 and is skipped.
                If chkEscenario.Checked Or lblIdEstudioEscenario.Text <> "0" Then
                    ' cont counts only the rows added, so TblEstudioEscenario(cont) always points
                    ' at the row just appended.
                    dsEstudioEscenarios.TblEstudioEscenario.AddTblEstudioEscenarioRow(dsEstudioEscenarios.TblEstudioEscenario.NewTblEstudioEscenarioRow)

                    If (lblIdEstudioEscenario.Text <> "0") Then
                        dsEstudioEscenarios.TblEstudioEscenario(cont).idEstudioEscenario = lblIdEstudioEscenario.Text
                    Else
                        dsEstudioEscenarios.TblEstudioEscenario(cont).idEstudioEscenario = 0
                    End If

                    ' The scenario id is read from the second grid column's text and converted to
                    ' Integer; reordering the grid columns changes what is read here.
                    idEscenario = rowGrilla.Cells(1).Text
                    dsEstudioEscenarios.TblEstudioEscenario(cont).idEscenario = idEscenario
                    ' idEstudio is the field restored from lblIdEstudio in Page_Load.
                    dsEstudioEscenarios.TblEstudioEscenario(cont).idEstudio = idEstudio
                    dsEstudioEscenarios.TblEstudioEscenario(cont).seleccionado = chkEscenario.Checked
                    dsEstudioEscenarios.TblEstudioEscenario(cont).idUsuario = idUsuario
                    cont = cont + 1
                End If
            End If
        Next

        Dim servicioSgr As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Try
            ' Both data sets go to the service in one call: the application row and the scenario
            ' rows together.
            servicioSgr.GuardarCaracterizacionAplicacion(dsAplicacion, dsEstudioEscenarios)
            lblExito.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblExito.Visible = True

            ' After a successful save, Save is hidden and Modify is shown, and the Next link is
            ' enabled because an application now exists.
            btnGuardar.Visible = False
            btnModificar.Visible = True
            btnVolver.Visible = True
            lnkSiguiente.Enabled = True
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub


    Protected Sub gvListaEscenario_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaEscenario.RowDataBound
        Dim chkEscenario As CheckBox
        Dim lblIdEstudioEscenario As Label

        If e.Row.RowType = DataControlRowType.DataRow Then

            chkEscenario = e.Row.FindControl("chkEscenario")
            lblIdEstudioEscenario = e.Row.FindControl("lblIdEstudioEscenario")
            ' A scenario already linked to the study (id not "0") starts checked, which matches
            ' the inclusion rule used when saving.
            If lblIdEstudioEscenario.Text <> "0" Then
                chkEscenario.Checked = True
            End If
        End If
    End Sub

    Protected Sub cvNombreAplicacion_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvNombreAplicacion.ServerValidate
        ' Each custom validator compares the entered length with its own text box's MaxLength, and
        ' sets its message from the resource "lblMaximoCaracter" formatted with that limit.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNombreAplicacion.MaxLength)
        cvNombreAplicacion.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtNombreAplicacion.MaxLength)
    End Sub

    Protected Sub cvProcesoApoyo_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvProcesoApoyo.ServerValidate
        ' Same length check as above, against txtProcesoApoyo.MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtProcesoApoyo.MaxLength)
        cvProcesoApoyo.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtProcesoApoyo.MaxLength)
    End Sub

    Protected Sub cvObjetivoAplicacion_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvObjetivoAplicacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtObjetivoAplicacion.MaxLength)
        cvObjetivoAplicacion.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtObjetivoAplicacion.MaxLength)
    End Sub

    Protected Sub cvInformacionManeja_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvInformacionManeja.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtInformacionManeja.MaxLength)
        cvInformacionManeja.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtInformacionManeja.MaxLength)
    End Sub

    Protected Sub cvEntrada_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvEntrada.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtEntrada.MaxLength)
        cvEntrada.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtEntrada.MaxLength)
    End Sub

    Protected Sub cvSalida_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvSalida.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtSalida.MaxLength)
        cvSalida.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtSalida.MaxLength)
    End Sub

    Protected Sub cvProveedor_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvProveedor.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtProveedor.MaxLength)
        cvProveedor.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtProveedor.MaxLength)
    End Sub

    Protected Sub cvCliente_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvCliente.ServerValidate
        ' Same length check as above, against txtCliente.MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtCliente.MaxLength)
        cvCliente.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), String), txtCliente.MaxLength)
    End Sub

    Protected Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Redirecting to the same page makes a fresh first request, so all data reloads from the
        ' service; the study type is not passed because Page_Load derives it from the study.
        Response.Redirect("CaracterizacionAplicacionA.aspx" & "?IdEstudio=" & CType(idEstudio, String) & "&IdEmpresa=" & CType(idEmpresa, String) & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnVolver_Click(sender As Object, e As EventArgs) Handles btnVolver.Click
        ' The ids come from the fields restored from the labels on this postback.
        Response.Redirect("EstablecerMarcoReferencia.aspx" & "?IdEstudio=" & CType(idEstudio, String) & "&IdEmpresa=" & CType(idEmpresa, String) & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnEscenarios_Click(sender As Object, e As EventArgs) Handles btnEscenarios.Click
        Response.Redirect("../Configuracion/ListarEscenarios.aspx" & "?IdEstudio=" & CType(idEstudio, String) & "&IdEmpresa=" & CType(idEmpresa, String) & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub lnkSiguiente_Click(sender As Object, e As EventArgs) Handles lnkSiguiente.Click
        ' The next step, page B; this link is enabled only when an application exists or right
        ' after a successful save.
        Response.Redirect("CaracterizacionAplicacionB.aspx" & "?IdEmpresa=" & CType(idEmpresa, String) & "&IdEstudio=" & CType(idEstudio, String) & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' This local shadows the field and reads the company id from the query string, not from
        ' lblIdEmpresa.
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Response.Redirect("../Reportes/Etapa1/ReporteCaracterizacionAplicacion.aspx" & "?IdEmpresa=" & CType(idEmpresa, String) & "&IdEstudio=" & CType(idEstudio, String) & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
