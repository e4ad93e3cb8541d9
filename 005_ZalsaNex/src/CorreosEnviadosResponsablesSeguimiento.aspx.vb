Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


''' <summary>
''' Code-behind for the report of emails sent to responsible parties. The Etapa query value chooses
''' the tracking parameters, and the viewer is hidden when the report class finds no data for them.
''' </summary>
Public Class CorreosEnviadosResponsablesSeguimiento
    Inherits BasePage

    Private idEmpresa As Integer
    Dim db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' Etapa, TipoResponsabilidad, TipoSeguimiento and NivelInforme start as empty strings. They
    ''' stay empty when Etapa is none of the three codes below, and those empty values still reach
    ''' the report and the existence check.
    ''' </summary>
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""
    Dim NivelInforme As String = ""
    ''' <summary>
    ''' Runs on every request, postbacks included. The menu and breadcrumb are set only on the first
    ''' load, while the report parameters and the data check are rebuilt each time straight from
    ''' Request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim strParameters As String
            ' Only IdEmpresa and idUsuario go into the menu links; idEstudio reaches CargarMenu as
            ' a separate argument.
            strParameters = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            EncabezadoAudap.CargarMenu("00", 0, strParameters, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            EncabezadoAudap.RutaPagina("0404", strParameters)

            ' Request(key) looks through the query string, form, cookies and server variables in
            ' turn.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If


        End If

        ' Each known stage fixes its own tracking type and report level, while TipoResponsabilidad
        ' is copied from the request in all three cases. For example, 040406 gives PC and AC and
        ' 040407 gives PS and AC, so TipoSeguimiento alone tells those two apart.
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

        Dim objReport As Com.Alvozo.Reportes.CorreosEnviadosResponsablesSeguimiento
        objReport = Me.rvResponsablesdeImplantar.Report

        ' Without IdEmpresa the report keeps whatever values it already holds. FechaEnvio is
        ' today's date at midnight by the server clock.
        If Not IsNothing(Request("IdEmpresa")) Then
            objReport.IdEmpresa = CInt(Request("IdEmpresa"))
            objReport.IdEstudio = CInt(Request("idEstudio"))
            objReport.TipoResponsabilidad = TipoResponsabilidad
            objReport.TipoSeguimiento = TipoSeguimiento
            objReport.IdEtapa = Etapa
            objReport.FechaEnvio = System.DateTime.Today
            objReport.NivelInforme = NivelInforme
            idEmpresa = CInt(Request("IdEmpresa"))
            objReport.PageSettings.Landscape = True
        End If

        ' The query-string key lookup ignores case, so idEmpresa reads the same value as
        ' IdEmpresa. The check runs even when that value is absent.
        ExisteInfo(TipoSeguimiento, TipoResponsabilidad, CInt(Request("idEmpresa")))

    End Sub


    ''' <summary>
    ''' Only the tracking type, responsibility and company go to the report's shared ExisteInfo;
    ''' stage and study play no part. A false result shows lblNoInfo and hides the viewer, and a
    ''' true result changes nothing.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal idEmpresa As Integer)
        Dim objReport As Com.Alvozo.Reportes.CorreosEnviadosResponsablesSeguimiento
        objReport = Me.rvResponsablesdeImplantar.Report
        Dim bExisteInfo As Boolean
        bExisteInfo = Com.Alvozo.Reportes.CorreosEnviadosResponsablesSeguimiento.ExisteInfo(TipoSeguimiento, TipoResponsabilidad, idEmpresa)
        If Not bExisteInfo Then
            lblNoInfo.Visible = True
            Me.rvResponsablesdeImplantar.Visible = False
        End If
    End Sub

End Class
