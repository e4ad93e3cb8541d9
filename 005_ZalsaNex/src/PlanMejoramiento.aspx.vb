Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes

''' <summary>
''' Code-behind for a report page. On every load it maps Request("id") to a follow-up type and a
''' responsibility type, passes these with the company and study ids to the PlanMejoramiento report
''' in rvResponsablesdeImplantar, and hides the viewer when the report class finds no data.
''' </summary>
Public Class PlanMejoramiento
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Dim Tipoestudio As DsEstudio
    ''' <summary>
    ''' Etapa, TipoResponsabilidad and TipoSeguimiento start empty on each request and are filled in
    ''' by the id mapping in Page_Load.
    ''' </summary>
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The menu and breadcrumb are built only on the first load. The master page must be an
        ' EncabezadoAudap, and the link carries the company, study and user ids forward.
        If Not IsPostBack Then
            'Cargamos el menú y breadcrumb
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim link As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0404", 8, link, Request("idEstudio"), Request("IdEmpresa"))
            encabezado.RutaPagina(Request("id"), link)

            'Si tiene idEmpresa
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' This runs on every load, postbacks included, because the fields are recreated per
        ' request. An id outside the three listed codes leaves all three fields at their initial
        ' values.
        If Request("id") = "0404080101" Then
            Me.Etapa = "040405"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "CI"
        ElseIf Request("id") = "0404080201" Then
            Me.Etapa = "040406"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "PC"
        ElseIf Request("id") = "0404080301" Then
            Me.Etapa = "040407"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "PS"
        End If

        Dim informeFiltros As Com.Alvozo.Reportes.PlanMejoramiento
        'Establece los filtros para el informe
        informeFiltros = rvResponsablesdeImplantar.Report


        If Not IsNothing(Request("IdEmpresa")) Then
            informeFiltros.IdEmpresa = Request("IdEmpresa")
            informeFiltros.IdEstudio = Request("idEstudio")
            informeFiltros.TipoResponsabilidad = Me.TipoResponsabilidad
            informeFiltros.TipoSeguimiento = Me.TipoSeguimiento
            idEmpresa = Request("IdEmpresa")
            informeFiltros.PageSettings.Landscape = True
        End If
        ' This runs even when IdEmpresa is absent, and Request("idEstudio") is converted to
        ' Integer for the parameter.
        Me.ExisteInfo(Request("idEstudio"), Me.TipoSeguimiento, Me.TipoResponsabilidad)
    End Sub
    ''' <summary>
    ''' Asks the report class's shared ExisteInfo whether the study has data for these types. On
    ''' False it swaps the viewer for lblNoInfo; otherwise visibility stays as the markup sets it.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim informeFiltros As Com.Alvozo.Reportes.PlanMejoramiento = rvResponsablesdeImplantar.Report
        Dim val As Boolean = Com.Alvozo.Reportes.PlanMejoramiento.ExisteInfo(IdEstudio, TipoSeguimiento, TipoResponsabilidad)
        If val = False Then
            lblNoInfo.Visible = True
            rvResponsablesdeImplantar.Visible = False
        End If
    End Sub
End Class
