Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


''' <summary>
''' Lets a user attach a reference to a study requirement, either as typed paper text or as an
''' uploaded file, and stores it through audDaoArchivoPermanente. On first load, Page_Load reads the
''' study and copies the ids and names from the query string. It also builds the master menu, and
''' when a "Texto" parameter is present it switches the page to editing an existing paper reference.
''' Every request then runs validarPermisos, which may disable the add button. btnagregar_Click
''' saves an uploaded file, updates the existing reference or inserts a new text reference, then
''' redirects to the list page with the same ids.
''' </summary>
Public Class MantRefPapeles
    Inherits BasePage

#Region "Variables"
    ''' <summary>
    ''' idEmpresa and idEstudio are filled from the query string on first load and restored from the
    ''' hidden labels on postbacks by InicializarVariables.
    ''' </summary>
    Public idEmpresa, idEstudio, idUsuario, idTipoEstudio As Integer
    ''' <summary>
    ''' Assigned only on first load, so it is Nothing during postbacks.
    ''' </summary>
    Private db As IDataBase
    Private daoEstudioescenario As New DaoEstudioEscenario
    Private daoEstudio As New DaoEstudio
    ''' <summary>
    ''' Loaded only on first load; its first row supplies idTipoEstudio for the edit-mode reference
    ''' lookup.
    ''' </summary>
    Private Tipoestudio As DsEstudio

#End Region


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' CInt throws when idEstudio is missing or not numeric, so the page needs it in the
            ' query string.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            InicializarVariables()

            Dim master As EncabezadoAudap = Me.Master
            ' For example, idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12".
            Dim url = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            master.CargarMenu("0404", 8, url, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            master.RutaPagina("0404020102", url)
            obtenerNombreEmpresaAndEstudio(CInt(Request("idEstudio")))

            ' Any value of Texto means edit mode: the medium is locked to "Papel", the text box is
            ' shown and the file picker is hidden.
            If Not IsNothing(Request("Texto")) Then

                Dim daoArchivoPermanente = New audDaoArchivoPermanente
                Dim dtconsulta = daoArchivoPermanente.ConsultarReferenciasaRequerimientosporId(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEstudio"), Request("idRequerimiento"), Request("idReferencia"), "").Tables(0)
                drpMedio.SelectedValue = "Papel"
                drpMedio.Enabled = False
                txtReferencia.Visible = True
                MyFile.Visible = False
                ' Reads the first row, so the lookup must return at least one reference.
                txtReferencia.Text = dtconsulta.Rows(0)("referencia")
            End If
        End If
        ' Runs on postbacks too, so the add button is disabled again on every request.
        validarPermisos()
        lblServerSavePath.Text = Server.MapPath("~/RefPapeles")

    End Sub
    Public Sub validarPermisos()
        Dim daoCierre As New audDaoCierreEtapas
        Dim DsEstadoEtapa = daoCierre.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim DsPerfilUsuario As DataSet

        Dim daousuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        DsPerfilUsuario = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Nothing)
        ' Redirect ends the response, so the Rows(0) reads below happen only when a profile row
        ' exists.
        If (DsPerfilUsuario.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' VB's Or evaluates every operand. The stage table therefore needs a row even for the
        ' profiles that would already disable adding: Gestor_de_empresa, Lider_del_equipo, id 17,
        ' or EstadoE5 equal to "T".
        If (DsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or DsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or DsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = 17 Or DsEstadoEtapa.Tables(0).Rows(0)("EstadoE5") = "T") Then
            btnagregar.Enabled = False
        End If
    End Sub

    Private Sub InicializarVariables()

        ' The query-string values are copied into labels only on first load; the labels carry them
        ' through view state to later postbacks.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then

                idEmpresa = CInt(Request("IdEmpresa"))
                ' The requirement description is loaded only when IdEmpresa is present.
                CargarNombreRequerimiento(Request("idRequerimiento"))
            End If
            lblIdEmpresa.Text = Request("IdEmpresa")

            If Not IsNothing(Request("IdEstudio")) Then

                idEstudio = CInt(Request("IdEstudio"))
                obtenerNombreEmpresaAndEstudio(idEstudio)
            End If
            lblIdEstudio.Text = Request("IdEstudio")

        End If

        ' In VB, an empty string compares equal to Nothing, so empty labels leave the fields
        ' unchanged.
        If (lblIdEmpresa.Text <> Nothing) Then
            ' Implicit string-to-integer conversion; non-numeric label text would throw.
            idEmpresa = lblIdEmpresa.Text
        End If

        If (lblIdEstudio.Text <> Nothing) Then
            idEstudio = lblIdEstudio.Text
        End If

    End Sub

    ''' <summary>
    ''' Called from both InicializarVariables and Page_Load on first load; it reads the first study
    ''' row without checking that one exists.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim odsreporte As DsEstudio
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        odsreporte = servicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = odsreporte.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = odsreporte.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns the description as Object; the caller ignores the
    ''' result.
    ''' </summary>
    Private Function CargarNombreRequerimiento(ByVal idRequerimiento As Integer)

        Dim daoarchivo = New audDaoArchivoPermanente
        Dim dt = daoarchivo.ConsultarRequerimientosPorId(idRequerimiento).Tables(0)
        txtRequerimiento.Text = dt.Rows(0)("descripcion")
        Return txtRequerimiento.Text
    End Function

    Protected Sub drpMedio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpMedio.SelectedIndexChanged

        ' Only "Magnetico" shows the file picker; every other value shows the text box.
        If drpMedio.SelectedValue = "Magnetico" Then

            MyFile.Visible = True
            txtReferencia.Visible = False
        Else
            MyFile.Visible = False
            txtReferencia.Visible = True
        End If

    End Sub

    Protected Sub btnagregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnagregar.Click
        Dim daoarchivo = New audDaoArchivoPermanente
        Dim dt As DataSet
        If drpMedio.SelectedValue = "Magnetico" Then
            Try

                Dim ArcPath As String = Server.MapPath("~/RefPapeles")
                ' Only the file-name part of the client path is kept, so every upload lands
                ' directly in RefPapeles.
                Dim ArcTarget = ArcPath + "\" + IO.Path.GetFileName(MyFile.PostedFile.FileName)
                If Not EsArchivoPermitido(ArcTarget) Then Throw New InvalidOperationException("Tipo de archivo no permitido.")
                ' Uniqueness is checked by name in the database, not on disk; a match shows a
                ' message and stops before saving.
                dt = daoarchivo.ConsultarSiExisteArchivoConElmismoNombre(IO.Path.GetFileName(MyFile.PostedFile.FileName))
                If dt.Tables(0).Rows.Count > 0 Then
                    lblExisteArchivoIgualNombre.Text = String.Format(GetGlobalResourceObject("idioma", "existeArchivoIgualNombre"))
                    lblExisteArchivoIgualNombre.Visible = True
                    Exit Sub
                Else
                    ' The file is written before the row is inserted, and the row stores only the
                    ' file name.
                    MyFile.PostedFile.SaveAs(ArcTarget)
                    daoarchivo.InsertarRefReqArchivoPermanente(Request("idRequerimiento"), drpMedio.SelectedValue, IO.Path.GetFileName(MyFile.PostedFile.FileName), Request("idEstudio"))
                    Response.Redirect("ListarRefReqArchivoPermanente.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
                    lblExisteArchivoIgualNombre.Visible = False

                End If
            Catch ex As Exception
                ' Any failure here, including a rejected extension, is reported through this label
                ' instead of being thrown.
                lblErrorCargueArchivos.Text = ex.Message
                lblErrorCargueArchivos.Visible = True
            End Try
        Else
            ' Edit mode takes the medium from the query string's "medio" value, not from the
            ' drop-down.
            If Not IsNothing(Request("Texto")) Then
                daoarchivo.ActualizareferenciaReqArchivoPermanente(Request("idRequerimiento"), txtReferencia.Text, Request("medio"), Request("idEstudio"), Request("idReferencia"))
                Response.Redirect("ListarRefReqArchivoPermanente.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
            Else
                daoarchivo.InsertarRefReqArchivoPermanente(Request("idRequerimiento"), drpMedio.SelectedValue, txtReferencia.Text, Request("idEstudio"))
                Response.Redirect("ListarRefReqArchivoPermanente.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
            End If

        End If

    End Sub

    Protected Sub cvreferencia_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvreferencia.ServerValidate
        ' Validity comes from WebCambios.NumeroCaracteresEsValido, given the text length and the
        ' box's MaxLength; the message is formatted with the same MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtReferencia.MaxLength)
        cvreferencia.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtReferencia.MaxLength)
    End Sub

End Class
