Imports System.Web.UI.Page
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Telerik.ReportViewer.WebForms
Imports Com.Alvozo.Reportes

Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Code-behind for the non-compliance reasons list report in rvListaMotivosE6. It replaces the
''' viewer with a no-data label when the study has nothing to show.
''' </summary>
Public Class ReporteListarMotivosIncumplimientoE8
    Inherits BasePage

    Dim idEmpresa As Integer
    ''' <summary>
    ''' These fields start empty on every request, because each request gets a new page instance.
    ''' Only Etapa is carried over to postbacks, through ViewState.
    ''' </summary>
    Dim Etapa As String = ""
    Dim TipoResponsabilidad As String = ""
    Dim TipoSeguimiento As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = Master
            Dim ruta As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina(Request("id"), ruta)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            ' For "0404080302" the stage is "040407", the responsibility "RI" and the follow-up
            ' "PS". An id that matches none of the three stores an empty stage.
            If (Request("id") = "0404080102") Then
                Etapa = "040405"
                TipoResponsabilidad = "RI"
                TipoSeguimiento = "CI"

            ElseIf (Request("id") = "0404080202") Then
                Etapa = "040406"
                TipoResponsabilidad = "RI"
                TipoSeguimiento = "PC"
            ElseIf (Request("id") = "0404080302") Then
                Etapa = "040407"
                TipoResponsabilidad = "RI"
                TipoSeguimiento = "PS"
            End If
            ' Saving the stage lets the report setup below work on postbacks, when the block above
            ' is skipped and the Etapa field is back to "".
            ViewState("Etapa") = Etapa
        End If

        Dim ListaMotivosIncumplimiento As ListaMotivosIncumplimientoE8 = rvListaMotivosE6.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            ListaMotivosIncumplimiento.IdEmpresa = CInt(Request("IdEmpresa"))
            ListaMotivosIncumplimiento.IdEstudio = CInt(Request("idEstudio"))
            ' The stage comes from ViewState, so it is the value chosen on the first load, not one
            ' worked out from the current id.
            ListaMotivosIncumplimiento.IdEtapa = ViewState("Etapa")
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
        'Determina si el estudio tiene información por medio del proceso almacenado y si no la tiene muestra el label con el mensaje

        ExisteInfo(Request("E"), CInt(Request("idEstudio")))
    End Sub
    ''' <summary>
    ''' Asks the shared ExisteInfo on the report class whether data exists for the given stage and
    ''' study. On False it shows lblNoInfo and hides the viewer; nothing here makes them visible
    ''' again. Page_Load passes the stage from the "E" query value, not the stage handed to the
    ''' report.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)
        Dim existeInformacion As Boolean
        Dim rptReporteMotivos As ListaMotivosIncumplimientoE8 = rvListaMotivosE6.Report
        existeInformacion = ListaMotivosIncumplimientoE8.ExisteInfo(IdEtapa, IdEstudio)
      

        If existeInformacion = False Then
            lblNoInfo.Visible = True
            rvListaMotivosE6.Visible = False
        End If
    End Sub
End Class
