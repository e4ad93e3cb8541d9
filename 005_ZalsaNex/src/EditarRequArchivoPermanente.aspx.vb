Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes

''' <summary>
''' Web form that adds a permanent-file requirement for a study type or edits an existing one.
''' Whether IdRequerimiento is in the query string chooses edit or add mode, both when loading and
''' when saving. Whether modulo is present chooses the menu, the breadcrumb and the return URL.
''' </summary>
Public Class EditarRequArchivoPermanente
    Inherits BasePage    

    ''' <summary>
    ''' Assigned during the first load, and only when IdEmpresa is supplied.
    ''' </summary>
    Dim db As IDataBase

    ''' <summary>
    ''' Metodo que se ejecuta cuando se carga la pagina
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request, so errors from an earlier save show only on the
        ' request that raised them.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' The study type id is kept in a label, so view state carries it across postbacks for
            ' the insert in AgregarReqArchivoPermanente.
            lblIdTipoEstudio.Text = Request.Item("IdTipoEstudio")
            'cargar tipo de auditoria
            Dim objDaoTA As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
            Dim dsTipoAuditoria As DataSet
            ' Only the first row is read, so an unknown study type id returns no rows and Rows(0)
            ' throws.
            dsTipoAuditoria = objDaoTA.ConsultarTipoAuditoriaPorid(lblIdTipoEstudio.Text)

            txtTipoAuditoria.Text = dsTipoAuditoria.Tables(0).Rows(0).Item("nombreAuditoria")
            ' Company and study names and the stored requirement load only when IdEmpresa is
            ' present; without it the labels and text boxes stay as declared in the markup.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                ' With a study id, both names come from the study record. Otherwise only the
                ' company name is loaded from the company service, and lblNombreEstudio is left
                ' unset.
                If Not String.IsNullOrEmpty(Request("idEstudio")) Then
                    obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                Else
                    Dim InstanciaConfiguracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
                    InstanciaConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
                    Dim dtsEmpresa As LogicaNegocio.DsEmpresa
                    'Carga tabla de empresa 
                    dtsEmpresa = InstanciaConfiguracionEmpresa.CargarEmpresa(lblIdEmpresa.Text)
                    lblNombreEmpresa.Text = dtsEmpresa.TblEmpresa.Item(0).nombreEmpresa
                End If
                db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
                ' Edit mode prefills the description and detail from the stored requirement; this
                ' is reached only inside the IdEmpresa branch.
                If Not IsNothing(Request.Item("IdRequerimiento")) Then
                    ConsultaDatosReqArchivoPermanente(Request.Item("IdRequerimiento"))
                End If
            End If

            Dim objMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim parametros As String
            ' With modulo, menu "0404" gets the study id and the parameters include idEstudio. For
            ' example, IdEmpresa=5, idEstudio=9 and idUsuario=3 give
            ' "?idEmpresa=5&idEstudio=9&idUsuario=3". Without modulo, menu "0403" receives study
            ' 0.
            If Not IsNothing(Request.Item("modulo")) Then
                parametros = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
                objMaster.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
                objMaster.RutaPagina("0404020101", parametros)
            Else
                parametros = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & _
                       Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
                objMaster.CargarMenu("0403", 8, parametros, 0, Request("IdEmpresa"))
                objMaster.RutaPagina("0403030206", parametros)
            End If

            ' The permission check runs last and only on the first load, so postbacks such as the
            ' Aceptar click are not checked again here.
            validarPermisos()
        End If
    End Sub
    ''' <summary>
    ''' Finds the session user's profile for the requested company. With no profile, the user is
    ''' redirected to SinPermisos. For the gestor, the team leader or profile 17, btnAceptar is
    ''' disabled, so its Click handler cannot run for those users.
    ''' </summary>
    Public Sub validarPermisos()
        Dim objDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet
        ' Session must hold a Sesion under WebCambios.DATOS_SESION; if it does not, CType yields
        ' Nothing and reading IdUsuario fails.
        ds = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row returned is compared. VB Or evaluates all three comparisons.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
                        Or ds.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            btnAceptar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Consulta el nombre de la empresa y estudio
    ''' </summary>
    ''' <param name="idEstudio">Id del estudio a consultar</param>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim sgrEtapaUno As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sgrEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dts As LogicaNegocio.DsEstudio = sgrEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dts.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = dts.TblEstudio.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Writes the planning service's audit description into the same text box that Page_Load fills
    ''' with nombreAuditoria.
    ''' </summary>
    Protected Sub CargarTipoAuditoria(ByVal IdTipoauditoria As Integer)
        Dim objLNP As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
        objLNP = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim dsTiposAuditoria As LogicaNegocio.DsTiposAuditoria

        dsTiposAuditoria = objLNP.ConsultarTiposAuditoria(IdTipoauditoria)
        txtTipoAuditoria.Text = dsTiposAuditoria.TipoAuditoria.Item(0).descripcionAuditoria
    End Sub

    ''' <summary>
    ''' Every validator, including cvDetalleFactor, must pass. Then IdRequerimiento decides between
    ''' updating that id and inserting a new row.
    ''' </summary>
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If Page.IsValid Then
            If Not IsNothing(Request.Item("IdRequerimiento")) Then
                ModificarReqArchivoPermanente(Request.Item("IdRequerimiento"))
            Else
                ' The insert takes the description, the detail and the study type id held in
                ' lblIdTipoEstudio.
                AgregarReqArchivoPermanente(0)
            End If
        End If
    End Sub
#Region "Metodos Privados"
    ''' <summary>
    ''' Metodo que se ejecuta cuando se va a agregar un nuevo requerimiento de archivo permanente
    ''' </summary>
    Private Sub AgregarReqArchivoPermanente(ByVal idRequerimiento As Integer)
        Dim objDaoReqArchivoPermanente As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Try
            Dim resultado As Integer = objDaoReqArchivoPermanente.InsertarReqArchivoPermanente(txtReqArchivoPermanente.Text, txtDetalleReqArchivoPermanente.Text, lblIdTipoEstudio.Text)
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            ' Returns to the list. With modulo, idEstudio and modulo=AR are appended, so the list
            ' opens in the same module context. Without modulo, only company, user and id are
            ' passed.
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") + _
                                    "&idEstudio=" & Request("idEstudio") & _
                                    "&idUsuario=" & Request.Item("idUsuario") & _
                                    "&id=" & Request("id") & _
                                    "&modulo=AR")
            Else
                Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&id=" & Request("id"))
            End If
            lblExito.Visible = True
            btnAceptar.Visible = False
            btnAdicionarOtro.Visible = True
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAceptar.Visible = True
            btnAdicionarOtro.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' The id is read from the request key idRequerimiento; request lookup ignores case, so this
    ''' matches IdRequerimiento. At least one row is required, and CStr fails if either column is
    ''' DBNull.
    ''' </summary>
    Private Sub ConsultaDatosReqArchivoPermanente(ByVal idRequerimiento As Integer)
        Dim objDaoReqArchivoPermanente As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dt As DataTable

        dt = objDaoReqArchivoPermanente.ConsultarRequerimientosPorId(Request("idRequerimiento")).Tables(0)
        txtReqArchivoPermanente.Text = CStr(dt.Rows(0).Item("descripcion"))
        txtDetalleReqArchivoPermanente.Text = CStr(dt.Rows(0).Item("detalle"))
    End Sub
    Private Sub ModificarReqArchivoPermanente(ByVal idRequerimiento As Integer)
        Dim objDaoReqArchivoPermanente As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Try
            ' Only the description and the detail change; the requirement keeps its study type.
            objDaoReqArchivoPermanente.ActualizaReqArchivoPermanente(idRequerimiento, txtReqArchivoPermanente.Text, txtDetalleReqArchivoPermanente.Text)
            ' The return URL is built the same way as after an insert, so the list reopens in the
            ' same context in both modes.
            If Not IsNothing(Request.Item("modulo")) Then
                Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") + _
                                    "&idEstudio=" & Request("idEstudio") & _
                                    "&idUsuario=" & Request.Item("idUsuario") & _
                                    "&id=" & Request("id") & _
                                    "&modulo=AR")
            Else
                Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&id=" & Request("id"))
            End If
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnAceptar.Visible = False
            btnAdicionarOtro.Visible = True
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAceptar.Visible = True
            btnAdicionarOtro.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Reopens this page with company, study type, user and the current idRequerimiento. idEstudio
    ''' is added only when modulo is present, and modulo itself is not passed on.
    ''' </summary>
    Protected Sub btnAdicionarOtro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarOtro.Click
        If Not IsNothing(Request.Item("modulo")) Then
            Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") + _
                                    "&idTipoEstudio=" & Request("idTipoEstudio") & _
                                    "&idEstudio=" & Request("idEstudio") & _
                                    "&idUsuario=" & Request("idUsuario") & _
                                    "&idRequerimiento=" & Request("idRequerimiento"))
            Else
                Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" & Request.Item("idEmpresa") + _
                       "&idTipoEstudio=" & Request("idTipoEstudio") & _
                       "&idUsuario=" & Request("idUsuario") & _
                       "&idRequerimiento=" & Request("idRequerimiento"))
            End If
    End Sub

    ''' <summary>
    ''' Checks the detail length against the text box's MaxLength through
    ''' WebCambios.NumeroCaracteresEsValido. The message is formatted with that MaxLength as its
    ''' argument on every validation, whatever the result.
    ''' </summary>
    Protected Sub cvDetalleFactor_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleFactor.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDetalleReqArchivoPermanente.MaxLength)
        cvDetalleFactor.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDetalleReqArchivoPermanente.MaxLength)
    End Sub
    
#End Region
End Class
