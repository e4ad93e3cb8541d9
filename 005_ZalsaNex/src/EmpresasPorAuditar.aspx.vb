Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Public Class EmpresasporAuditar
    Inherits BasePage

    ''' <summary>
    ''' Company id read from the request. A page instance lasts one request, so this is filled again
    ''' on every load that carries IdEmpresa.
    ''' </summary>
    Private idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim Encabezado As EncabezadoAudap = Master
            ' Query string the header uses for its menu and breadcrumb links. It carries the
            ' company, fiscal period and user, with moduloplaneacion fixed at 2.
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Encabezado.RutaPagina("0402010101", parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' This runs on every request, postbacks included, so the report always receives its
        ' company and fiscal-year filters.
        Dim Reporte As Com.Alvozo.Reportes.EmpresasporAuditar = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.EmpresasporAuditar)
        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEmpresa = Request("IdEmpresa")
            Reporte.AnnoFiscal = Request("PeriodoFiscal")
            idEmpresa = Request("IdEmpresa")
        End If
        ' Request keys are matched case-insensitively, so idEmpresa reads the same value as
        ' IdEmpresa.
        ExisteInfo(Request("idEmpresa"), Request("PeriodoFiscal"))
    End Sub
    ''' <summary>
    ''' Asks the report class whether rows exist for the company and fiscal year. If none do, the
    ''' no-data label is shown in place of the viewer.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal AnnoFiscal As Integer)
        Dim informe As Com.Alvozo.Reportes.EmpresasporAuditar = CType(Me.rvRespuestaFactor.Report, Com.Alvozo.Reportes.EmpresasporAuditar)
        Dim existe As Boolean = Com.Alvozo.Reportes.EmpresasporAuditar.ExisteInfo(IdEmpresa, AnnoFiscal)
        If Not existe Then
            Me.lblNoInfo.Visible = True
            Me.rvRespuestaFactor.Visible = False
        End If
    End Sub
End Class
