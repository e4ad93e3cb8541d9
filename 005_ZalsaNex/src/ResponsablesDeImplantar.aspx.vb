Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Public Class ResponsablesdeImplantar
    Inherits BasePage

    Private idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As DaoEstudio = New DaoEstudio()
    Private Tipoestudio As DsEstudio
    Private Etapa As String = ""
    Private TipoResponsabilidad As String = ""
    Private TipoSeguimiento As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim Encabezado As EncabezadoAudap = Master
            ' idEstudio is included in the links so that pages reached from the menu keep the
            ' current study.
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            Encabezado.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' Request("id") serves twice: here as the breadcrumb code, and below to choose the
            ' stage filters.
            Encabezado.RutaPagina(Request("id"), parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If
        ' Each page id maps to a stage and a follow-up type. For example, 0404080201 gives Etapa
        ' 040406 and TipoSeguimiento PC. TipoResponsabilidad is RI in all three cases, and an
        ' unknown id leaves all three fields empty.
        If Request("id") = "0404080101" Then
            Etapa = "040405"
            TipoResponsabilidad = "RI"
            TipoSeguimiento = "CI"
        ElseIf Request("id") = "0404080201" Then
            Etapa = "040406"
            TipoResponsabilidad = "RI"
            TipoSeguimiento = "PC"
        ElseIf Request("id") = "0404080301" Then
            Etapa = "040407"
            TipoResponsabilidad = "RI"
            TipoSeguimiento = "PS"
        End If
        ' This runs on every request, postbacks included. The report gets the company, study,
        ' responsibility and follow-up filters, and it is printed in landscape.
        Dim Reporte As Com.Alvozo.Reportes.ResponsablesdeImplantar = CType(Me.rvResponsablesdeImplantar.Report, Com.Alvozo.Reportes.ResponsablesdeImplantar)
        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEmpresa = Request("IdEmpresa")
            Reporte.IdEstudio = Request("idEstudio")
            Reporte.TipoResponsabilidad = TipoResponsabilidad
            Reporte.TipoSeguimiento = TipoSeguimiento
            idEmpresa = Request("IdEmpresa")
            Reporte.PageSettings.Landscape = True
        End If
        ' This runs even without IdEmpresa. The check uses only the study, follow-up type and
        ' responsibility.
        ExisteInfo(Request("idEstudio"), TipoSeguimiento, TipoResponsabilidad)
    End Sub
    ''' <summary>
    ''' Asks the report class whether rows match the study and the two codes. If not, the viewer is
    ''' hidden and the no-data label is shown.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim informe As Com.Alvozo.Reportes.ResponsablesdeImplantar = CType(Me.rvResponsablesdeImplantar.Report, Com.Alvozo.Reportes.ResponsablesdeImplantar)
        Dim existe As Boolean = Com.Alvozo.Reportes.ResponsablesdeImplantar.ExisteInfo(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        If Not existe Then
            Me.lblNoInfo.Visible = True
            Me.rvResponsablesdeImplantar.Visible = False
        End If
    End Sub
End Class
