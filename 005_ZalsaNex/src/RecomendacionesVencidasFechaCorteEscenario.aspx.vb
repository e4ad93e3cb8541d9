Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Code-behind for a cut-off-date report page. On every load it maps Request("id") to a stage, a
''' responsibility type and a follow-up type, then looks up the study's latest cut-off date and its
''' id for that stage. All of these go to the report in rvResponsablesdeImplantar, and the viewer is
''' hidden when the report class finds no data.
''' </summary>
Public Class RecomendacionesVencidasFechaCorteEscenario
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Dim Tipoestudio As DsEstudio
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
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

        ' This is re-evaluated on every load, postbacks included, since the fields are new per
        ' request. Etapa selects which stage's cut-off is queried below, and an unlisted id leaves
        ' all three fields at their initial values.
        If Request("id") = "0404080102" Then
            Me.Etapa = "040405"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "CI"
        ElseIf Request("id") = "0404080202" Then
            Me.Etapa = "040406"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "PC"
        ElseIf Request("id") = "0404080302" Then
            Me.Etapa = "040407"
            Me.TipoResponsabilidad = "RI"
            Me.TipoSeguimiento = "PS"
        End If

        Dim informeFiltros As Com.Alvozo.Reportes.RecomendacionesVencidasFechaCorteEscenario
        'Establece los filtros para el informe
        informeFiltros = rvResponsablesdeImplantar.Report


        If Not IsNothing(Request("IdEmpresa")) Then
            informeFiltros.IdEmpresa = Request("IdEmpresa")
            informeFiltros.IdEstudio = Request("idEstudio")
            informeFiltros.TipoResponsabilidad = Me.TipoResponsabilidad
            informeFiltros.TipoSeguimiento = Me.TipoSeguimiento
            ' Each helper runs its own ConsultarMaximaFechadeCorte query, and the ExisteInfo call
            ' below repeats both. One load therefore issues four such queries, each reading the
            ' first returned row.
            informeFiltros.IdFechaCorte = CargaridFechaCorte(Request("idEstudio"), Me.Etapa)
            informeFiltros.FechaCorte = CargarMaximaFechaCorte(Request("idEstudio"), Me.Etapa)
            informeFiltros.IdEtapa = Me.Etapa
            idEmpresa = Request("IdEmpresa")
            informeFiltros.PageSettings.Landscape = True
        End If


        ' The helpers return text, which is converted to Date and Integer for ExisteInfo. When no
        ' cut-off row exists, these become 01/01/1900 and 0.
        Me.ExisteInfo(Request("idEstudio"), Me.TipoSeguimiento, Me.TipoResponsabilidad, CargarMaximaFechaCorte(Request("idEstudio"), Me.Etapa), CargaridFechaCorte(Request("idEstudio"), Me.Etapa))
    End Sub
     ''' <summary>
     ''' Returns the study's latest cut-off date for a stage as text, taken from the first row of
     ''' the first table. It has no declared return type, so callers receive it as Object.
     ''' </summary>
     Public Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim DaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim dsFechas As DataSet
        dsFechas = DaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Dim fecha As String = ""
        If dsFechas.Tables(0).Rows.Count > 0 Then
            ' Left keeps the first 10 characters of the MaximaFechaCorte value, for instance
            ' dropping a time part that follows the date.
            fecha = Left(dsFechas.Tables(0).Rows(0)("MaximaFechaCorte"), 10)
        Else
            ' This fallback applies when the stage has no cut-off rows, so callers still get a
            ' date string rather than an empty one.
            fecha = "01/01/1900"
        End If

        Return fecha
    End Function
    ''' <summary>
    ''' Runs the same query as CargarMaximaFechaCorte but returns the idFechaCorte column, or "0"
    ''' when there is no row. The text is converted to the Integer that IdFechaCorte and ExisteInfo
    ''' take.
    ''' </summary>
    Public Function CargaridFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim DaoEjecucionSeguimiento As New audDaoEjecucionSeguimiento
        Dim dsFechas As DataSet
        dsFechas = DaoEjecucionSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Dim fecha As String = ""
        If dsFechas.Tables(0).Rows.Count > 0 Then
            fecha = dsFechas.Tables(0).Rows(0)("idFechaCorte")
        Else
            fecha = "0"
        End If

        Return fecha
    End Function
    ''' <summary>
    ''' Passes the cut-off date and id, along with the study and both types, to the report class's
    ''' shared ExisteInfo. A False result hides the viewer and shows lblNoInfo.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaCorte As Date, ByVal idFechaCorte As Integer)
        Dim informeFiltros As Com.Alvozo.Reportes.RecomendacionesVencidasFechaCorteEscenario = rvResponsablesdeImplantar.Report
        Dim val As Boolean = Com.Alvozo.Reportes.RecomendacionesVencidasFechaCorteEscenario.ExisteInfo(IdEstudio, TipoSeguimiento, TipoResponsabilidad, FechaCorte, idFechaCorte)
        If val = False Then
            lblNoInfo.Visible = True
            rvResponsablesdeImplantar.Visible = False
        End If
    End Sub
End Class
