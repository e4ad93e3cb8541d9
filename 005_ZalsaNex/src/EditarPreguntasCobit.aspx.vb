Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Web page for editing one question under a COBIT criterion: its description and its chosen answer
''' weight, scoped to a company. The hidden labels lblIdEmpresa, lblIdCriterio and lblIdPregunta
''' carry these keys across postbacks.
''' </summary>
Public Class EditarPreguntasCobit
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        ' Everything below runs only on the first request. Later postbacks rely on the label
        ' values and control state kept from that load.
        If Not IsPostBack Then
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                ' CInt throws unless the IdEmpresa parameter is numeric, and later steps parse
                ' lblIdEmpresa the same way.
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            End If

            Dim objCobit As New audDaoCriterioCobit
            ' The weight list is bound before any question is loaded, so that loading can select
            ' the stored idRespuesta from it.
            Dim dsPeso As DataSet = objCobit.ConsultarPesoRespuestaCobit("")
            drpPeso.DataSource = dsPeso.Tables(0)
            drpPeso.DataTextField = "texto"
            drpPeso.DataValueField = "idRespuesta"
            drpPeso.DataBind()
            WebCambios.adicionaVacioADropDownSeleccione(drpPeso)

            If Not IsNothing(Request.Params("IdCriterio")) Then
                ' Only the presence of IdCriterio is tested, but the question id is read from
                ' IdPregunta. When IdPregunta is missing or blank, the form opens empty and a save
                ' creates a new question.
                lblIdPregunta.Text = Request.Params("IdPregunta")
                lblIdCriterio.Text = Request.Params("IdCriterio")

                If lblIdPregunta.Text <> "" Then
                    Me.CargarPreguntasCriterioCobit(lblIdPregunta.Text, lblIdCriterio.Text, CInt(lblIdEmpresa.Text))
                End If
            End If

            'Encabezado (Master Page)
            Dim master As EncabezadoAudap = (CType(Me.Master, EncabezadoAudap))
            Dim modulo As String = ""
            If String.IsNullOrEmpty(Request("mod")) Then
                ' The query string keeps company, study and user for the menu links. It appends
                ' mod=ar only when the incoming request had a mod value.
                modulo = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
                master.CargarMenu(Left(Request("id"), 4), 8, modulo, 0, CInt(lblIdEmpresa.Text))
            Else
                modulo = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&mod=ar"
                master.CargarMenu(Left(Request("id"), 4), 8, modulo, 0, CInt(lblIdEmpresa.Text))
            End If

            master.RutaPagina(Request("id"), modulo)
            ' This runs last because it needs lblIdEmpresa filled and both buttons already on the
            ' page.
            Permisos()
        End If
    End Sub

    Private Sub Permisos()
        Dim objServicioPerfilEmpresaMantenimiento As New DaoUsuario
        Dim dsPerfil As DataSet

        ' Only the first row of the user's profile for this company is used. An empty result makes
        ' the Rows(0) access throw.
        dsPerfil = objServicioPerfilEmpresaMantenimiento.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim perfil As Object = dsPerfil.Tables(0).Rows(0).Item("idPerfil")

        ' Each listed profile, including the raw values 6 and 17, gets a read-only form.
        If perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnAgregar.Enabled = False
            btnAdicionar.Enabled = False
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim objConfiguracion As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa = objConfiguracion.CargarEmpresa(IdEmpresa)

        ' This assumes the company exists. TblEmpresa(0) throws if the lookup returns no row.
        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Sub CargarPreguntasCriterioCobit(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer)
        Dim objServicioCriterio As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
        Dim dsPregunta As DataSet

        dsPregunta = objServicioCriterio.ConsultarPreguntaPorid(idPregunta, idCriterio, idEmpresa)
        txtDescripcion.Text = CStr(dsPregunta.Tables(0).Rows(0).Item("descripcionPregunta"))

        ' A question with no stored answer falls back to the first list entry, which is the same
        ' state the Agregar handler rejects as unselected.
        If IsDBNull(dsPregunta.Tables(0).Rows(0).Item("idRespuesta")) Then
            drpPeso.SelectedIndex = 0
        Else
            ' Setting SelectedValue to an id that is not among the bound items throws.
            drpPeso.SelectedValue = CStr(dsPregunta.Tables(0).Rows(0).Item("idRespuesta"))
        End If
    End Sub

    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' An empty value means no weight was chosen, so nothing is saved.
        If drpPeso.SelectedValue = "" Then
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "SeleccioneRespuesta")))
            lblExito.Visible = True
            Exit Sub
        End If
        Dim dsPreguntaCobit As New DsPreguntaCobit
        dsPreguntaCobit.tblPreguntaCobit.AddtblPreguntaCobitRow(dsPreguntaCobit.tblPreguntaCobit.NewtblPreguntaCobitRow())

        ' IIf evaluates both branches, and CInt turns the result into the key. For example, ""
        ' becomes 0, which marks a new question, while "12" becomes 12 and updates that question.
        dsPreguntaCobit.tblPreguntaCobit(0).idPregunta = CInt(IIf(lblIdPregunta.Text = "", 0, lblIdPregunta.Text))
        dsPreguntaCobit.tblPreguntaCobit(0).idCriterio = CInt(lblIdCriterio.Text)
        dsPreguntaCobit.tblPreguntaCobit(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dsPreguntaCobit.tblPreguntaCobit(0).descripcionPregunta = txtDescripcion.Text
        dsPreguntaCobit.tblPreguntaCobit(0).idRespuesta = CInt(drpPeso.SelectedValue)

        Dim objAuditoriaLN As IaudConfiguracionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria), IaudConfiguracionAuditoria)
        Try
            objAuditoriaLN.GuardarPreguntaCobit(dsPreguntaCobit)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            ' After a successful save, only Adicionar is shown. The user must reset the form
            ' before saving again.
            btnAgregar.Visible = False
            btnAdicionar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnAgregar.Visible = True
            btnAdicionar.Visible = False
        End Try
    End Sub

    Protected Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' Clearing the question id makes the next Agregar save a new question under the same
        ' criterion and company.
        lblIdPregunta.Text = ""
        txtDescripcion.Text = ""
        drpPeso.SelectedIndex = 0
        btnAgregar.Visible = True
        btnAdicionar.Visible = False
    End Sub

End Class
