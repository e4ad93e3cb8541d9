Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Comunes

Public Class DocumentarOcurrenciaAreaCategoria
    Inherits BasePage

    ''' <summary>
    ''' Identifiers are kept in fields only for the first request; later postbacks get them back
    ''' from the matching labels, because a new page instance starts each request with these fields
    ''' at 0.
    ''' </summary>
    Private idEstudioCategoria As Integer
    Private idEstudioArea As Integer
    Private idAreaCategoria As Integer

    '---
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs on every request, first load and postbacks alike.
        InicializarVariables()

    End Sub

    '---
    Private Sub InicializarVariables()

        ' Loading, menu setup and permission checks happen only on the first request; postbacks
        ' keep the label values from view state.
        If (Not IsPostBack) Then
            lblIdEstudio.Text = Request("idEstudio") 'Id del estudio.
            lblIdEmpresa.Text = Request("idEmpresa") 'Id de la empresa.

            ' When present, the category lookup also overwrites lblIdEstudio and, through
            ' ObtenerIdEmpresa, lblIdEmpresa, replacing the values just read from the query
            ' string.
            If (Not IsNothing(Request("IdEstudioCategoria"))) Then 'Id del estudio categoria, para carga los textos de categoria.
                ' The string parameter is converted implicitly to Integer, so a non-numeric value
                ' raises a conversion error.
                idEstudioCategoria = Request("IdEstudioCategoria")
                'Carga los datos de la categoria.
                CargarDatosCategoria(idEstudioCategoria)
            End If

            ' When this parameter is absent, idEstudioArea stays 0 and the area labels stay empty.
            If (Not IsNothing(Request("IdEstudioArea"))) Then 'Id del estudio area, para carga los textos de area.
                idEstudioArea = Request("IdEstudioArea")
                'Carga los datos de la area.
                CargarDatosArea(idEstudioArea)
            End If

            'Carga los datos correspodientes a la comination de areaCategoria
            idAreaCategoria = CargarDocumentacionOcurrencia(idEstudioArea, idEstudioCategoria)
            ' Shows 0 when no area-category record exists for the pair, because
            ' CargarDocumentacionOcurrencia returns 0 in that case.
            lblIdAreaCategoria.Text = idAreaCategoria
            lblIdEstudioCategoria.Text = Request("IdEstudioCategoria")
            lblIdEstudioArea.Text = Request("IdEstudioArea")


            ' An absent query parameter leaves the label empty, so the field keeps its current
            ' value instead of failing to convert an empty string.
            If (lblIdEstudioCategoria.Text <> "") Then
                idEstudioCategoria = lblIdEstudioCategoria.Text
            End If

            If (lblIdEstudioArea.Text <> "") Then
                idEstudioArea = lblIdEstudioArea.Text
            End If

            If (lblIdAreaCategoria.Text <> "") Then
                idAreaCategoria = lblIdAreaCategoria.Text
            End If

            'Carga del menu
            Dim menu As EncabezadoAudap = Me.Master
            ' Uses lblIdEmpresa after the study lookup may have replaced it, so the menu links
            ' carry the company of the loaded study.
            Dim param As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & _
             "&idEstudio=" & Me.lblIdEstudio.Text
            'MENU
            menu.CargarMenu("0404", 6, param, lblIdEstudio.Text, lblIdEmpresa.Text)
            menu.RutaPagina("04040403", param)
            ' Called last because it reads lblIdEmpresa, which must already hold its final value.
            Permisos()
        End If

        'label de categoria
        lblPreguntaOcurencia.Text = String.Format(MyBase.GetGlobalResourceObject("Idioma", "lblPreguntaAC"), Me.lblIdCategoria.Text, Me.lblIdArea.Text)
    End Sub

    ''' <summary>
    ''' Either check on its own disables both the add and modify buttons; neither check enables them
    ''' again. Both queries are expected to return at least one row.
    ''' </summary>
    Private Sub Permisos()
        Dim daoEstudio As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstado As DataSet
        'Carga del estado del estudio, si es T no tendra permiso para editar
        dsEstado = daoEstudio.ConsultarEstadoEtapa(Request("idEstudio"))
        ' The stage state comes from the column EstadoE5 of the study's first row.
        If dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If
        'Carga los permisos para el usuario
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        ' The user id comes from the Sesion object stored in session under
        ' WebCambios.DATOS_SESION.
        dsPerfil = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim perfil = dsPerfil.Tables(0).Rows(0).Item("idPerfil")
        ' Profiles matching two enum members or the literal values 17 and 6 lose edit rights.
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = 17 OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

    '---
    Private Sub CargarDatosCategoria(ByVal idEstudioCategoria As Integer)
        Dim dsEstudioCategoria As DsEstudioCategoria
        Dim servicioEtapaTres As ISistemaGestionRiesgosEtapaTres

        servicioEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsEstudioCategoria = servicioEtapaTres.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)

        ' Only the first row of the result is read.
        lblIdCategoria.Text = dsEstudioCategoria.TblEstudioCategoria(0).idCategoriaRiesgo
        ' String.Format with no arguments returns the resource text unchanged, so for
        ' idCategoriaRiesgo 5 the label reads that text followed by " 5:".
        lblCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblCategoria")) & " " & lblIdCategoria.Text & ":"
        lblNombreCategoria.Text = dsEstudioCategoria.TblEstudioCategoria(0).descripcionCategoria
        lblIdEstudio.Text = dsEstudioCategoria.TblEstudioCategoria(0).idEstudio

        ' The study id taken from the category record drives the company and study name labels.
        ObtenerIdEmpresa(lblIdEstudio.Text)
    End Sub

    '---
    Private Sub CargarDatosArea(ByVal idEstudioArea As Integer)
        Dim dsEstudioArea As DsEstudioArea
        Dim servicioEtapaTres As ISistemaGestionRiesgosEtapaTres

        servicioEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        dsEstudioArea = servicioEtapaTres.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
        lblIdArea.Text = dsEstudioArea.TblEstudioArea(0).idArea
        lblArea.Text = String.Format(GetGlobalResourceObject("Idioma", "lblArea")) & " " & lblIdArea.Text & ":"
        lblDescripcionArea.Text = dsEstudioArea.TblEstudioArea(0).nombreArea

    End Sub

    '---
    Private Function CargarDocumentacionOcurrencia(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As Integer
        Dim dsOcurrencia As DsAreaCategoria
        Dim servicioEtapaTres As ISistemaGestionRiesgosEtapaTres

        servicioEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsOcurrencia = servicioEtapaTres.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(idEstudioArea, idEstudioCategoria)

        If dsOcurrencia.TblAreaCategoria.Count <> 0 Then
            lblIdAreaCategoria.Text = dsOcurrencia.TblAreaCategoria(0).idAreaCategoria
            ' A null ocurrencia leaves txtOcurrencia empty rather than raising the typed-row null
            ' exception.
            If Not dsOcurrencia.TblAreaCategoria(0).IsocurrenciaNull() Then
                txtOcurrencia.Text = dsOcurrencia.TblAreaCategoria(0).ocurrencia
            End If
            Return lblIdAreaCategoria.Text
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Handles btnAgregar. Page.IsValid already includes the result of cvOcurrencia_ServerValidate.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Page.IsValid = False Then
            Exit Sub
        End If

        Dim DsAreaCategoria As New DsAreaCategoria
        ' The row must be added before TblAreaCategoria(0) can be indexed. Its idAreaCategoria is
        ' 0 when no record existed on first load.
        DsAreaCategoria.TblAreaCategoria.AddTblAreaCategoriaRow(DsAreaCategoria.TblAreaCategoria.NewTblAreaCategoriaRow)
        DsAreaCategoria.TblAreaCategoria(0).idAreaCategoria = lblIdAreaCategoria.Text
        DsAreaCategoria.TblAreaCategoria(0).idEstudioArea = lblIdEstudioArea.Text
        DsAreaCategoria.TblAreaCategoria(0).idEstudioCategoria = lblIdEstudioCategoria.Text
        DsAreaCategoria.TblAreaCategoria(0).ocurrencia = txtOcurrencia.Text

        Dim servicioEtapaTres As ISistemaGestionRiesgosEtapaTres
        servicioEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        ' Only ExceptionLogicaNegocio is caught, and its message is shown in lblExito. Any other
        ' exception propagates.
        Try
            servicioEtapaTres.GuardarOcurrenciaAreaCategoria(DsAreaCategoria)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' After a successful save, only the modify button is shown.
            btnAgregar.Visible = False
            btnModificar.Visible = True


        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
            btnAgregar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub


    Private Sub ObtenerIdEmpresa(ByVal idEstudio As Integer)
        Dim DsEstudio As DsEstudio
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno

        servicioEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        DsEstudio = servicioEtapaUno.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = DsEstudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = DsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = DsEstudio.TblEstudio(0).nombreEstudio

    End Sub


    ''' <summary>
    ''' Reloads this page as a fresh request with the current identifiers. Saved text, labels and
    ''' permissions are then read again from the data source.
    ''' </summary>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Response.Redirect("DocumentarOcurrenciaAreaCategoria.aspx?IdEstudioCategoria=" & Me.lblIdEstudioCategoria.Text & "&IdEstudioArea=" & Me.lblIdEstudioArea.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Me.Request("idUsuario"))
    End Sub

    Protected Sub cvOcurrencia_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvOcurrencia.ServerValidate
        ' The text length is checked against the text box's MaxLength. The message always states
        ' that limit: with MaxLength 500, the resource text is formatted with 500.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtOcurrencia.MaxLength)
        cvOcurrencia.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtOcurrencia.MaxLength)
    End Sub
End Class
