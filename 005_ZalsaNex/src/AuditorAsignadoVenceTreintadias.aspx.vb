Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Report page that, on each request, turns the id query value into a follow-up type with
''' responsibility code AA. It passes company, study and those codes to the report in
''' rvResponsablesdeImplantar, and shows lblNoInfo in its place when no rows exist.
''' </summary>
Public Class AuditorAsignadoVenceTreintadias : Inherits BasePage

    Private idEmpresa As Integer
    Dim db As Com.Alvozo.AccesoDatos.IDataBase
    Dim daoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio()
    Dim Tipoestudio As DsEstudio
    ''' <summary>
    ''' These three codes start empty on every request; if id matches none of the known codes, the
    ''' empty strings go to both the report and the data check.
    ''' </summary>
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The menu and breadcrumb are built only on the first request, but the code mapping below
        ' runs on postbacks too, because page fields start over each request.
        If Not Page.IsPostBack Then
            Dim MPMaster As EncabezadoAudap = Me.Master
            Dim Qstring As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' CInt raises an InvalidCastException when idEstudio or IdEmpresa holds non-numeric
            ' text.
            MPMaster.CargarMenu("0404", 8, Qstring, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            MPMaster.RutaPagina(Request("id"), Qstring)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CType(Request("IdEmpresa"), Integer)
            End If
        End If
        ' Example: id 0404080201 gives Etapa 040406 and TipoSeguimiento PC; responsibility is AA
        ' in all three branches, and Etapa is not handed to the report.
        If Request("id") = "0404080101" Then
            'Estudios en Ceros Cargos que deben dar seguimiento
            Etapa = "040405"
            TipoResponsabilidad = "AA"
            TipoSeguimiento = "CI"
        ElseIf Request("id") = "0404080201" Then
            Etapa = "040406"
            TipoResponsabilidad = "AA"
            TipoSeguimiento = "PC"
        ElseIf Request("id") = "0404080301" Then
            Etapa = "040407"
            TipoResponsabilidad = "AA"
            TipoSeguimiento = "PS"
        End If

        Dim objReportes As Com.Alvozo.Reportes.AuditorasignadoVenceTreintadias = rvResponsablesdeImplantar.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            objReportes.IdEmpresa = CType(Request("IdEmpresa"), Integer)
            objReportes.IdEstudio = CType(Request("idEstudio"), Integer)
            objReportes.TipoResponsabilidad = TipoResponsabilidad
            objReportes.TipoSeguimiento = TipoSeguimiento
            idEmpresa = CType(Request("IdEmpresa"), Integer)
            objReportes.PageSettings.Landscape = True
        End If

        ' The data check runs on every request, even when the block above left the report
        ' parameters unset.
        ExisteInfo(CInt(Request("idEstudio")), TipoSeguimiento, TipoResponsabilidad)
    End Sub

#Region "Funciones"
    ''' <summary>
    ''' Calls the report type's shared ExisteInfo with study, follow-up type and responsibility; on
    ''' False it swaps the viewer for lblNoInfo, otherwise both keep their markup visibility.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim objReportes As Com.Alvozo.Reportes.AuditorasignadoVenceTreintadias = rvResponsablesdeImplantar.Report
        Dim blnExisteInfo As Boolean
        blnExisteInfo = Com.Alvozo.Reportes.AuditorasignadoVenceTreintadias.ExisteInfo(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        If Not blnExisteInfo Then
            lblNoInfo.Visible = True
            rvResponsablesdeImplantar.Visible = False
        End If

    End Sub

#End Region

End Class
