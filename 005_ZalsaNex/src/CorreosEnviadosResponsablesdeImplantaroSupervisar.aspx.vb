Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Report page of sent mails, where the stage and responsibility code arrive in the query string
''' instead of being derived from id. It also sets the report level and today's date as send date,
''' and checks for data by company.
''' </summary>
Public Class CorreosEnviadosResponsablesdeImplantaroSupervisar : Inherits BasePage

    Private idEmpresa As Integer
    Dim db As Com.Alvozo.AccesoDatos.IDataBase
    Dim daoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio()
    Dim Tipoestudio As DsEstudio
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""
    ''' <summary>
    ''' CI for stage 040405, AC for 040406 and 040407, empty for any other stage.
    ''' </summary>
    Dim NivelInforme As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim MPMaster As EncabezadoAudap = Me.Master
            ' Unlike the sibling pages, Qstring omits idEstudio, the menu uses code 00 at level 0,
            ' and the breadcrumb is fixed to 0404.
            Dim Qstring As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            MPMaster.CargarMenu("00", 0, Qstring, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            MPMaster.RutaPagina("0404", Qstring) 'Nombre de bitácora y para regresar a la página anterior.

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CType(Request("IdEmpresa"), Integer)
            End If
        End If
        ' Example: Etapa=040406 gives TipoSeguimiento PC and NivelInforme AC. If Etapa is none of
        ' the three values, all four codes stay empty, TipoResponsabilidad included, since it is
        ' read only inside a branch.
        If Request("Etapa") = "040405" Then
            'Estudios en Ceros Cargos que deben dar seguimiento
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
        Dim objReportes As Com.Alvozo.Reportes.CorreosEnviadosResponsablesdeImplantaroSupervisar = rvResponsablesdeImplantar.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            objReportes.IdEmpresa = CType(Request("IdEmpresa"), Integer)
            objReportes.IdEstudio = CType(Request("idEstudio"), Integer)
            objReportes.TipoResponsabilidad = TipoResponsabilidad
            objReportes.TipoSeguimiento = TipoSeguimiento
            objReportes.IdEtapa = Etapa
            ' The report's send date is the server's current date with no time part, taken fresh
            ' on each request.
            objReportes.FechaEnvio = Date.Today
            objReportes.NivelInforme = NivelInforme
            idEmpresa = CType(Request("IdEmpresa"), Integer)
            objReportes.PageSettings.Landscape = True
        End If

        ' This check is keyed by company rather than study; ASP.NET Request lookups ignore key
        ' case, so idEmpresa and IdEmpresa read the same value.
        ExisteInfo(TipoSeguimiento, TipoResponsabilidad, CInt(Request("idEmpresa")))
    End Sub

#Region "Funciones"
    ''' <summary>
    ''' The idEmpresa parameter shadows the page field of that name; a False result from the
    ''' report's shared check hides the viewer and shows lblNoInfo.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal idEmpresa As Integer)
        Dim objReportes As Com.Alvozo.Reportes.CorreosEnviadosResponsablesdeImplantaroSupervisar = rvResponsablesdeImplantar.Report
        Dim blnExisteInfo As Boolean
        blnExisteInfo = Com.Alvozo.Reportes.CorreosEnviadosResponsablesdeImplantaroSupervisar.ExisteInfo(TipoSeguimiento, TipoResponsabilidad, idEmpresa)
        If Not blnExisteInfo Then
            lblNoInfo.Visible = True
            rvResponsablesdeImplantar.Visible = False
        End If

    End Sub

#End Region

End Class
