Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Telerik.Reporting
Imports Com.Alvozo.Reportes


Partial Public Class EstadoAuditoriasPlaneadas

    Inherits BasePage

    ''' <summary>
    ''' Shared, so one value is held for the whole application domain and seen by every request and
    ''' user, not stored per page instance.
    ''' </summary>
    Public Shared idEmpresa As Integer
    Public Shared idEstudio As Integer

    ''' <summary>
    ''' Runs only on the first request, not on postbacks. The company id comes from the query
    ''' string, and the name label and fiscal-year list are loaded only when that id is present.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then

                ' The label text is later passed where an Integer is expected, so a non-numeric
                ' IdEmpresa makes the implicit conversion throw InvalidCastException.
                lblIdEmpresa.Text = Request("IdEmpresa")

                'Cargar Nombre empresa
                CargarNombreEmpresa(lblIdEmpresa.Text)

                'Cargar los años fiscales que esten en terminado. 
                CargarAnnosFicalesenTerminado()

            End If

            ' The menu and path are set even when IdEmpresa is absent, in which case the label
            ' keeps whatever text it already has.
            Dim paginaMaster As EncabezadoAudap = Me.Master
            ' For example, idEmpresa 5 and idUsuario 12 give "?idEmpresa=5&idUsuario=12".
            Dim qs As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            paginaMaster.CargarMenu("0407", 6, qs, 0, lblIdEmpresa.Text)
            ' The path id is taken from the request here, while MenuGestionAuditoria passes the
            ' fixed "0407".
            paginaMaster.RutaPagina(Request("id"), qs)

        End If
    End Sub

    ''' <summary>
    ''' Reads the company record through the service locator and asks the DAO separately whether it
    ''' is the example company. Row 0 of TblEmpresa must exist, or indexing it throws.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        'Verificar si la empresa es la empresa de ejemplo
        Dim servicioConfiguracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoConfiguracion As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim datosEmpresa As DsEmpresa = servicioConfiguracion.CargarEmpresa(codigoEmpresa)
        Dim IdEmpresaEjemplo As Integer = daoConfiguracion.EmpresaEjemplo(codigoEmpresa)
        ' A result of 3 gives "<name>-<lblEjemplo text>". A result of 0 or below shows the plain
        ' name.
        If IdEmpresaEjemplo > 0 Then
            'La empresa es la de ejemplo
            lblNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa
        End If
    End Sub

    Public Sub CargarAnnosFicalesenTerminado()
        Dim DaoAnnoFiscal As audDaoAnnoFiscal = New audDaoAnnoFiscal
        ' Only fiscal years with status "T" fill the dropdown. Tables(0) is assumed to exist.
        Dim ds As DataSet = DaoAnnoFiscal.ConsultarAnnoFiscalporEstado("T")

        If ds.Tables(0).Rows.Count > 0 Then

            drpAnnofiscal.DataSource = ds.Tables(0)
            drpAnnofiscal.DataTextField = "AnnoFiscal"
            ' Text and value both use AnnoFiscal, so the selected value is the year itself.
            drpAnnofiscal.DataValueField = "AnnoFiscal"
            drpAnnofiscal.DataBind()

            PanelContenido.Visible = True
            lblNoInfo.Visible = False

        ElseIf ds.Tables(0).Rows.Count = 0 Then

            PanelContenido.Visible = False
            lblNoInfo.Text = String.Format(GetGlobalResourceObject("idioma", "lblNoExiste"))
            lblNoInfo.Visible = True

        End If

    End Sub

End Class

''' <summary>
''' Declares its own control fields and repeats the company-name loading, but has no fiscal-year
''' list.
''' </summary>
Public Class MenuGestionAuditoria
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' Cargar a la Empresa a la que se va a entrar 
            If Not IsNothing(Request("IdEmpresa")) Then

                Me.lblIdEmpresa.Text = Request("IdEmpresa")
                'carga nombre de empresa
                CargarNombreEmpresa(lblIdEmpresa.Text)

            End If

            Dim paginaMaster As EncabezadoAudap = Me.Master
            Dim qs As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            paginaMaster.CargarMenu("0407", 8, qs, 0, lblIdEmpresa.Text)
            ' Uses the fixed path id "0407" and menu position 8 rather than values taken from the
            ' request.
            paginaMaster.RutaPagina("0407", qs)

        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        'Verificar si la empresa es la empresa de ejemplo
        Dim servicioConfiguracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoConfiguracion As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim datosEmpresa As DsEmpresa = servicioConfiguracion.CargarEmpresa(IdEmpresa)
        Dim IdEmpresaEjemplo As Integer = daoConfiguracion.EmpresaEjemplo(IdEmpresa)
        If IdEmpresaEjemplo > 0 Then
            'La empresa es la de ejemplo
            lblNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = datosEmpresa.TblEmpresa(0).nombreEmpresa
        End If
    End Sub


End Class
