Imports Com.Alvozo.Reportes.TrabajoAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Public Class TrabajoAuditoria
    Inherits BasePage
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The first request loads the company name and fiscal-period labels and stores the company
        ' id in lblIdEmpresa.
        If Not IsPostBack Then
            Dim MasterPage As EncabezadoAudap = Me.Master
            Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            MasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
            MasterPage.RutaPagina("0402020101", ParametrosMenu)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If

            ' A missing IdEmpresa leaves idEmpresa at 0, so the label holds "0" rather than
            ' staying empty.
            lblIdEmpresa.Text = idEmpresa
        End If

        ' On postbacks, the id is recovered from the label text, which ASP.NET keeps in view state
        ' between requests.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        Dim TrabajoAuditoria As Com.Alvozo.Reportes.TrabajoAuditoria = rvRespuestaFactor.Report
        ' When the request carries IdEmpresa, it overrides the value restored from the label.
        If Not IsNothing(Request("IdEmpresa")) Then
            TrabajoAuditoria.IdEmpresa = Request("IdEmpresa")
            TrabajoAuditoria.AnnoFiscal = Request("PeriodoFiscal")

            idEmpresa = Request("IdEmpresa")
        End If
    End Sub

    ''' <summary>
    ''' Fetches the company through the service locator and shows the first row's name. When no row
    ''' comes back, the name label is hidden.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim Empresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim RecuperarEmpresa As DsEmpresa = Empresa.CargarEmpresa(idEmpresa)

        If RecuperarEmpresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = RecuperarEmpresa.TblEmpresa.Item(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the fiscal period as the first row's FechaInicio and FechaFin joined by "-". If the
    ''' query returns no rows, the label is left as it was.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim RecuperarAnnoFiscal As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsPeriodosAnnoFiscal As DataSet
        Dim audDaoPlanAuditoria As New audDaoPlanAnualAuditoria


        ' The query goes through a directly created audDaoPlanAnualAuditoria; its first table is
        ' read without checking that one exists.
        dsPeriodosAnnoFiscal = audDaoPlanAuditoria.ConsultarAnnoFiscal(annoFiscal)
        If dsPeriodosAnnoFiscal.Tables(0).Rows.Count > 0 Then
            ' Each value is turned into text by &, so the format follows the values' types and the
            ' current culture.
            lblPeriodoPlanAuditoria.Text = dsPeriodosAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPeriodosAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")
        End If
    End Sub
End Class
