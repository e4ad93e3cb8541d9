#Region " Imports "
Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
#End Region

Partial Public Class EditarCriterioCobit
    Inherits System.Web.UI.Page

#Region "Page_Load"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request, so messages from a failed save appear only
        ' on the response to that save.
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            ' With IdCriterio, the form loads that criterion for editing. Without it, the form
            ' stays empty and saving creates a new criterion.
            If Not IsNothing(Request.Params("IdCriterio")) Then
                lblIdCriterio.Text = Request("IdCriterio")
                CargarCriterioCobit(lblIdCriterio.Text)
            End If

            CargarNombreEmpresa(lblIdEmpresa.Text)

            Dim cm As EncabezadoAudap = Me.Master
            Dim Apuntador As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id")
            ' The menu key is the first four characters of the id parameter, so "040102" gives
            ' "0401", while the breadcrumb uses the full id.
            cm.CargarMenu(Left(Request("id"), 4), 8, Apuntador, 0, lblIdEmpresa.Text)
            cm.RutaPagina(Request("id"), Apuntador)
            ' This runs last so that the company label is already set when the profile is looked
            ' up.
            Permisos()

        End If


    End Sub
#End Region

#Region "Permisos"
    ''' <summary>
    ''' Botones, enable o disable según permisos
    ''' </summary>
    Private Sub Permisos()
        ' The profile comes from the session user's id and the current company. Only the first row
        ' is read, and at least one row is expected.
        Dim DUsuario As New DaoUsuario
        Dim DsUsuario As DataSet = DUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Select Case DsUsuario.Tables(0).Rows(0)("idPerfil")

            ' These profiles cannot save or add. Profiles not listed here keep the buttons as the
            ' markup sets them.
            Case Sesion.perfilEnum.Lider_del_equipo, Sesion.perfilEnum.Gestor_de_empresa, 6, 17
                Me.btnAgregarCriterioCobit.Enabled = False
                Me.btnAdicionarOtraCriterio.Enabled = False
            Case Sesion.perfilEnum.Consultor
                ' A consultant may save only when the query string carries a non-empty mod value.
                Me.btnAgregarCriterioCobit.Enabled = Not String.IsNullOrEmpty(Request("mod"))
                Me.btnAdicionarOtraCriterio.Enabled = Not String.IsNullOrEmpty(Request("mod"))

        End Select
    End Sub
#End Region

#Region "Métodos de negocio"
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim Negocio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa = Negocio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' The company label is also passed to the service, so IdEmpresa must be read before this call,
    ''' as Page_Load does.
    ''' </summary>
    Private Sub CargarCriterioCobit(ByVal IdCriterio As Integer)
        Dim Negocio As audConfiguracion.IaudConfiguracionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        Dim DsCriterioCobit As DsCriterioCobit = Negocio.CargarCriterioCobit(lblIdEmpresa.Text, IdCriterio)
        txtNombreCriterioCobit.Text = DsCriterioCobit.TblCriterioCobit(0).nombreCriterio
        txtDescripcionCriterioCobit.Text = DsCriterioCobit.TblCriterioCobit(0).descripcionCriterio
    End Sub
#End Region

#Region "Control's events"
    Protected Sub btnAgregarCriterioCobit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarCriterioCobit.Click

        ' A typed dataset holding a single row is built, and the service receives it whole.
        Dim DsCriterioCobit As New DsCriterioCobit
        DsCriterioCobit.TblCriterioCobit.AddTblCriterioCobitRow(DsCriterioCobit.TblCriterioCobit.NewTblCriterioCobitRow)

        If lblIdCriterio.Text <> "" Then
            DsCriterioCobit.TblCriterioCobit(0).idCriterio = lblIdCriterio.Text
            DsCriterioCobit.TblCriterioCobit(0).descripcionCriterio = txtNombreCriterioCobit.Text
        Else
            ' An id of 0 marks the row as new. A filled id label means the existing criterion is
            ' updated.
            DsCriterioCobit.TblCriterioCobit(0).idCriterio = 0
        End If

        DsCriterioCobit.TblCriterioCobit(0).descripcionCriterio = txtDescripcionCriterioCobit.Text
        DsCriterioCobit.TblCriterioCobit(0).nombreCriterio = txtNombreCriterioCobit.Text
        DsCriterioCobit.TblCriterioCobit(0).idEmpresa = lblIdEmpresa.Text
        ' The owning user comes from the session, not from the idUsuario query value.
        DsCriterioCobit.TblCriterioCobit(0).idUsuario = CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario

        Dim NCriterioCobit As audConfiguracion.IaudConfiguracionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        Try
            NCriterioCobit.GuardarCriterioCobit(DsCriterioCobit)
            ' After a successful save, the save button is hidden and the add-another button is
            ' shown, so each form is submitted once.
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = True
            Me.btnAgregarCriterioCobit.Visible = False
            Me.btnAdicionarOtraCriterio.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            Me.btnAgregarCriterioCobit.Visible = True
            Me.btnAdicionarOtraCriterio.Visible = False
        End Try
    End Sub

    Protected Sub btnAdicionarOtraCriterio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionarOtraCriterio.Click
        ' The page is reloaded without IdCriterio, so the form opens blank for a new criterion.
        ' The company, study, user and menu id are kept.
        Response.Redirect("EditarCriterioCobit.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
#End Region

End Class
