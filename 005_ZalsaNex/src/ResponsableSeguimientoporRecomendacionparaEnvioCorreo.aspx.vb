Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Public Class ResponsableSeguimientoporRecomendacionparaEnvioCorreo
    Inherits BasePage

    Private idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As DaoEstudio = New DaoEstudio()
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' These stage-derived filters stay empty when Etapa matches none of the three codes below.
    ''' Those empty strings still reach the report and ExisteInfo.
    ''' </summary>
    Private Etapa As String = ""
    Private TipoResponsabilidad As String = ""
    Private TipoSeguimiento As String = ""
    Private NivelInforme As String = ""
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim Encabezado As EncabezadoAudap = Master
            ' The links carry only the company and the user. idEstudio is passed to CargarMenu as
            ' a separate argument.
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenu("00", 0, parametros, Request("idEstudio"), Request("IdEmpresa"))
            Encabezado.RutaPagina("0404", parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' Each stage code fixes the follow-up type and report level. For example, 040406 gives
        ' TipoSeguimiento PC and NivelInforme AC, 040405 gives CI for both, and 040407 gives PS
        ' and AC. TipoResponsabilidad is copied from the request in every branch.
        If Request("Etapa") = "040405" Then
            Etapa = "040405"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "CI"
            NivelInforme = "CI"
        ElseIf Request("Etapa") = "040406" Then
            Etapa = "040406"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "PC"
            NivelInforme = "AC"
        ElseIf Request("Etapa") = "040407" Then
            Etapa = "040407"
            TipoResponsabilidad = Request("TipoResponsabilidad")
            TipoSeguimiento = "PS"
            NivelInforme = "AC"
        End If


        Dim Reporte As Com.Alvozo.Reportes.ResponsableSeguimientoporRecomendacionparaEnvioCorreo = CType(Me.rvResponsablesdeImplantar.Report, Com.Alvozo.Reportes.ResponsableSeguimientoporRecomendacionparaEnvioCorreo)

        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEmpresa = Request("IdEmpresa")
            Reporte.IdEstudio = Request("idEstudio")
            Reporte.TipoResponsabilidad = TipoResponsabilidad
            Reporte.TipoSeguimiento = TipoSeguimiento
            Reporte.IdEtapa = Etapa
            ' The send date is today at midnight plus 30 days. Convert.ToDateTime returns the
            ' DateTime unchanged.
            Reporte.FechaEnvio = Convert.ToDateTime(DateTime.Today.AddDays(30))
            Reporte.NivelInforme = NivelInforme
            idEmpresa = Request("IdEmpresa")
            Reporte.PageSettings.Landscape = True
        End If
        ' The existence check runs whether or not IdEmpresa was supplied. It rebuilds the same
        ' today-plus-30-days send date, so the report and the check use matching filters.
        ExisteInfo(Request("idEstudio"), TipoSeguimiento, TipoResponsabilidad, Convert.ToDateTime(DateTime.Today.AddDays(30)), Etapa, NivelInforme, Request("idEmpresa"))
    End Sub

    ''' <summary>
    ''' Passes all seven filters to the report class's static check. When it finds nothing, the
    ''' viewer is hidden and the no-data label is shown instead.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As DateTime, ByVal idEtapa As String, ByVal NivelInforme As String, ByVal idempresa As Integer)
        Dim informe As Com.Alvozo.Reportes.ResponsableSeguimientoporRecomendacionparaEnvioCorreo = CType(Me.rvResponsablesdeImplantar.Report, Com.Alvozo.Reportes.ResponsableSeguimientoporRecomendacionparaEnvioCorreo)
        Dim existe As Boolean = Com.Alvozo.Reportes.ResponsableSeguimientoporRecomendacionparaEnvioCorreo.ExisteInfo(IdEstudio, TipoSeguimiento, TipoResponsabilidad, FechaEnvio, idEtapa, NivelInforme, idempresa)
        If Not existe Then
            Me.lblNoInfo.Visible = True
            Me.rvResponsablesdeImplantar.Visible = False
        End If
    End Sub
End Class
