Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.GestionDocumental
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Lets the user view and save the occurrence text for one pairing of a study scenario and a study
''' category. On the first request, Page_Load reads the ids from the query string and loads the
''' scenario, category, study, company and any existing occurrence record. It copies those ids into
''' labels, and on every request, postbacks included, it reads them back into the fields, because a
''' new page instance starts with each field at 0. The save handler and the modify redirect both
''' depend on those restored values, and Permisos turns off the editing buttons according to the
''' stage state and the user's profile.
''' </summary>
Public Class DocumentarOcurrenciaEscenarioCategoria
    Inherits BasePage

#Region "Campos"
    ''' <summary>
    ''' Identificador del estudio escenario.
    ''' </summary>
    Dim idEstudioEscenario As Integer
    ''' <summary>
    ''' Identificador del estudio categoria.
    ''' </summary>
    Dim idEstudioCategoria As Integer
    ''' <summary>
    ''' Identificador del escenarioCategoria.
    ''' </summary>
    Dim idEscenarioCategoria As Integer


#End Region


    ''' <summary>
    ''' Método que hace el llamado a las capas inferiores para cargar los datos de la empresa.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not IsPostBack Then
            lblIdEstudio.Text = Request("idEstudio")
            lblIdEmpresa.Text = Request("idEmpresa")


            ' Each id is optional. When one is absent, its field stays 0 and that 0 is still
            ' passed to CargarDocumentacionOcurrencia.
            If Not IsNothing(Request("IdEstudioEscenario")) Then
                idEstudioEscenario = CType(Request("IdEstudioEscenario"), Integer)
                ' This call also overwrites lblIdEstudio and lblIdEmpresa with values taken from
                ' the scenario's study, so the query-string values set just above only remain when
                ' IdEstudioEscenario is missing.
                CargarDatosEscenario(idEstudioEscenario)
            End If

            If Not IsNothing(Request("IdEstudioCategoria")) Then
                idEstudioCategoria = CType(Request("IdEstudioCategoria"), Integer)
                CargarDatosCategoria(idEstudioCategoria)
            End If

            ' The lookup returns 0 when no record exists for the pair, and that 0 is written to
            ' the label. For example, a pair with no saved occurrence leaves
            ' lblIdEscenarioCategoria as "0", and a later save sends idEscenarioCategoria = 0.
            idEscenarioCategoria = CargarDocumentacionOcurrencia(idEstudioEscenario, idEstudioCategoria)
            lblIdEscenarioCategoria.Text = idEscenarioCategoria

            ' The raw query values are kept in labels so that later postbacks can rebuild the
            ' fields. When a parameter is missing, the label is left empty and the matching
            ' restore below is skipped.
            lblIdEstudioEscenario.Text = Request("IdEstudioEscenario")
            lblIdEstudioCategoria.Text = Request("IdEstudioCategoria")

            Dim paginaMaestra = DirectCast(Me.Master, EncabezadoAudap)
            ' This parameter string is built after the loaders run, so it carries the study and
            ' company that were resolved from the scenario rather than the original query values.
            Dim strParam = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            paginaMaestra.CargarMenu("0404", 6, strParam, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            paginaMaestra.RutaPagina("04040402", strParam)
            Permisos()

        End If


        ' Label text persists across postbacks through view state, which is why these restores run
        ' on every request. The click handlers execute after Page_Load and read the restored
        ' fields.
        If lblIdEstudioEscenario.Text <> "" Then
            idEstudioEscenario = CInt(lblIdEstudioEscenario.Text)
        End If

        If lblIdEstudioCategoria.Text <> "" Then
            idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
        End If

        If lblIdEscenarioCategoria.Text <> "" Then
            idEscenarioCategoria = CInt(lblIdEscenarioCategoria.Text)
        End If
        ' This runs on every request and takes the category and scenario ids that
        ' CargarDatosCategoria and CargarDatosEscenario placed in the labels on the first load.
        lblPreguntaOcurencia.Text = String.Format(GetGlobalResourceObject("Idioma", "lblPreguntaEC"), lblIdCategoria.Text, lblIdEscenario.Text)

    End Sub

    ''' <summary>
    ''' Each of the two checks below can only disable the add and modify buttons, never enable them.
    ''' Both checks read row 0 of their result, so each query is expected to return at least one
    ''' row.
    ''' </summary>
    Private Sub Permisos()
        Dim daoCierreEtapa As New audDaoCierreEtapas
        Dim dsEstado As DataSet

        dsEstado = daoCierreEtapa.ConsultarEstadoEtapa(Request("idEstudio"))

        ' A value of "T" in EstadoE5 for this study locks the page against editing.
        If dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If


        Dim DaoUsu As New DaoUsuario
        Dim dsConsultaUsuario As DataSet
        Dim perfil As Object


        ' The current user comes from the session object, and the profile is looked up for the
        ' company shown in lblIdEmpresa.
        dsConsultaUsuario = DaoUsu.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        perfil = dsConsultaUsuario.Tables(0).Rows(0).Item("idPerfil")


        ' The profile is compared with two enum members and the literal values 17 and 6, and any
        ' match makes the page read-only.
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = 17 OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 Then
            btnAgregar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Método que hace el llamado a las capas inferiores para cargar los datos del escenario seleccionado.
    ''' </summary>
    Private Sub CargarDatosEscenario(idEstudioEscenario As Integer)
        Dim dsEstudioEscenario As DsEstudioEscenario
        Dim daoEstudioEscenario As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsEstudioEscenario = daoEstudioEscenario.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)

        ' Only the first returned row is used. The scenario id from that row feeds both the
        ' heading label and the question text built in Page_Load.
        lblIdEscenario.Text = dsEstudioEscenario.TblEstudioEscenario(0).idEscenario
        lblEscenario.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEscenario")) & " " & lblIdEscenario.Text & ":"
        lblNombreEscenario.Text = dsEstudioEscenario.TblEstudioEscenario(0).descripcionEscenario
        lblIdEstudio.Text = dsEstudioEscenario.TblEstudioEscenario(0).idEstudio
        ' This has to run after lblIdStudio is set, because it reads the study id back from that
        ' label.
        ObtenerIdEmpresa(CInt(lblIdEstudio.Text))
    End Sub

    ''' <summary>
    ''' Método que hace el llamado a las capas inferiores para cargar los datos de la categoria seleccionado.
    ''' </summary>
    Private Sub CargarDatosCategoria(idEstudioCategoria As Integer)
        Dim dsEstudioCategoria As DsEstudioCategoria
        Dim daoEstudioEscenario As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsEstudioCategoria = daoEstudioEscenario.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)

        ' Only the first row is used, and the category id stored here is read later by the
        ' question text in Page_Load.
        lblIdCategoria.Text = dsEstudioCategoria.TblEstudioCategoria(0).idCategoriaRiesgo
        lblCategoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblCategoria")) & " " & lblIdCategoria.Text & ":"
        lblDescripcionCategoria.Text = dsEstudioCategoria.TblEstudioCategoria(0).descripcionCategoria
    End Sub


    ''' <summary>
    ''' Método que hace el llamado a las capas inferiores y carga la información del área a documentar.
    ''' </summary>
    Private Function CargarDocumentacionOcurrencia(idEstudioEscenario As Integer, idEstudioCategoria As Integer) As Integer
        Dim dsEscenarioCategoria As DsEscenarioCategoria
        Dim daoSistemaGestion As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        dsEscenarioCategoria = daoSistemaGestion.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(idEstudioEscenario, idEstudioCategoria)
        ' When no record exists, the label and the text box are left untouched and the function
        ' returns 0.
        If Not dsEscenarioCategoria.TblEscenarioCategoria.Count = 0 Then
            lblIdEscenarioCategoria.Text = dsEscenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria
            ' The typed row throws when a null column is read directly, so a null occurrence
            ' simply leaves the text box empty.
            If dsEscenarioCategoria.TblEscenarioCategoria(0).IsocurrenciaNull() Then
            Else
                txtOcurrencia.Text = dsEscenarioCategoria.TblEscenarioCategoria(0).ocurrencia
            End If
            Return CInt(lblIdEscenarioCategoria.Text)
        End If
        Return 0
    End Function



    ''' <summary>
    ''' Método para hacerle el llamado a las capas inferiores y poder guardar.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click

        ' IsValid includes the result of cvOcurrencia_ServerValidate, so text longer than allowed
        ' is never saved.
        If Not Page.IsValid Then
            Return
        End If

        Dim dsGuardarOcurrencia As New DsEscenarioCategoria
        ' A fresh row is added first so that index 0 exists for the assignments that follow. The
        ' ids come from the labels that Page_Load filled.
        dsGuardarOcurrencia.TblEscenarioCategoria.AddTblEscenarioCategoriaRow(dsGuardarOcurrencia.TblEscenarioCategoria.NewTblEscenarioCategoriaRow)
        dsGuardarOcurrencia.TblEscenarioCategoria(0).idEscenarioCategoria = CInt(lblIdEscenarioCategoria.Text)
        dsGuardarOcurrencia.TblEscenarioCategoria(0).idEstudioEscenario = CInt(lblIdEstudioEscenario.Text)
        dsGuardarOcurrencia.TblEscenarioCategoria(0).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
        dsGuardarOcurrencia.TblEscenarioCategoria(0).ocurrencia = txtOcurrencia.Text

        Dim daoSistemaGestion As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Try
            daoSistemaGestion.GuardarOcurrenciaEscenarioCategoria(dsGuardarOcurrencia)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

            ' After a successful save, the add button is hidden and the modify button is shown. On
            ' a business-logic failure, the reverse is shown along with the error message.
            btnAgregar.Visible = False
            btnModificar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
            btnAgregar.Visible = True
            btnModificar.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Método que hace el llamado a las capas inferiores para poder obtener el identificador de la 
    ''' empresa.
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    Private Sub ObtenerIdEmpresa(idEstudio As Integer)
        Dim dsTblEstudio As DsEstudio
        Dim daoEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsTblEstudio = daoEstudio.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = dsTblEstudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = dsTblEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsTblEstudio.TblEstudio(0).nombreEstudio
    End Sub
    Protected Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' This uses the fields restored in Page_Load from the labels. The redirect issues a fresh
        ' GET, so the first-load branch reloads the saved occurrence from storage.
        Response.Redirect("DocumentarOcurrenciaEscenarioCategoria.aspx?IdEstudioEscenario=" & CStr(idEstudioEscenario) & "&IdEstudioCategoria=" & CStr(idEstudioCategoria) & "&IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub
    Protected Sub cvOcurrencia_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvOcurrencia.ServerValidate
        ' The length of the submitted text and the box's MaxLength are handed to the shared
        ' helper, which decides validity.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtOcurrencia.MaxLength)
        ' The error text is set whether or not validation passes, so it is ready if the validator
        ' shows it.
        cvOcurrencia.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), CInt(txtOcurrencia.MaxLength))
    End Sub

End Class
