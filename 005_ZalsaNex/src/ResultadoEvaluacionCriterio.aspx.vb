Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports System.Data

''' <summary>
''' Shows one study's per-criterion evaluation results for a company as a colour-coded grid and a
''' chart, and links to a report page.
''' </summary>
Public Class ResultadoEvaluacionCriterio
    Inherits BasePage



    ''' <summary>
    ''' On the first request the company and study ids from the query string are copied into labels,
    ''' and every other method here reads the ids from those labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The study label text is converted to Integer to match the parameter type, so it must
            ' hold a number here.
            obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            CargarResultados()
            Dim paginaMaster As EncabezadoAudap = Me.Master
            Dim parametros As String
            ' The query string passes the company, user and study ids on to the master page's menu
            ' and breadcrumb links.
            parametros = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            paginaMaster.CargarMenu("0404", 8, parametros, (Request("idEstudio")), Request("IdEmpresa"))
            paginaMaster.RutaPagina(Request("id"), parametros)

        End If
        ' Runs on every request, postbacks included, so the report viewer is given the ids each
        ' time the page is processed.
        CargarGraficas()

    End Sub


    ''' <summary>
    ''' Looks up the study through the service locator and takes the study and company names from
    ''' the first row of TblEstudio.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim dsEstudio As DsEstudio
        Dim sistemaGestionRiesgosNegocio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sistemaGestionRiesgosNegocio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        dsEstudio = sistemaGestionRiesgosNegocio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Binds the evaluation result set for the company and study to the grid, which raises
    ''' RowDataBound once per row.
    ''' </summary>
    Private Sub CargarResultados()
        Dim criterioCobitDao As New AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim ds As DataSet = criterioCobitDao.ResultadoEvaluacion(lblIdEmpresa.Text, lblIdEstudio.Text)

        gvListaCriterio.DataSource = ds
        gvListaCriterio.DataBind()
        gvListaCriterio.Visible = True

    End Sub
#Region "GRAFICAS"

    ''' <summary>
    ''' Sets the ids on the report object held by the viewer, so it charts the same study as the
    ''' grid; CInt needs both labels to hold numbers.
    ''' </summary>
    Public Sub CargarGraficas()
        Dim grafica As Reportes.GraficaEvaluacionCriterio
            grafica = rvGraficaCriterio.Report

            grafica.IdEstudio = CInt(lblIdEstudio.Text)
            grafica.IdEmpresa = CInt(lblIdEmpresa.Text)

            rvGraficaCriterio.Visible = True

   End Sub


#End Region

    ''' <summary>
    ''' Colours cell 6 from the hidden colorProteccion label and cell 8 from colorResidual. For
    ''' example, "verde" gives a green background with white text. Any other value leaves the cell's
    ''' default styling.
    ''' </summary>
    Protected Sub gvListaCriterio_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCriterio.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim colorProteccion As Label = e.Row.FindControl("colorProteccion")
            Dim colorResidual As Label = e.Row.FindControl("colorResidual")

            Select Case colorProteccion.Text
                Case "rojo"
                    e.Row.Cells(6).BackColor = Color.Red
                    e.Row.Cells(6).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(6).BackColor = Color.Yellow
                    e.Row.Cells(6).ForeColor = Color.Black

                Case "naranja"
                    e.Row.Cells(6).BackColor = Color.Orange
                    e.Row.Cells(6).ForeColor = Color.Black

                Case "verde"
                    e.Row.Cells(6).BackColor = Color.Green
                    e.Row.Cells(6).ForeColor = Color.White
            End Select

            Select Case colorResidual.Text
                Case "rojo"
                    e.Row.Cells(8).BackColor = Color.Red
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Color.Yellow
                    e.Row.Cells(8).ForeColor = Color.Black

                Case "naranja"
                    e.Row.Cells(8).BackColor = Color.Orange
                    e.Row.Cells(8).ForeColor = Color.Black

                Case "verde"
                    e.Row.Cells(8).BackColor = Color.Green
                    e.Row.Cells(8).ForeColor = Color.White
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Sends the company and study ids from the labels, and the user and page id from the current
    ''' query string, to the report page.
    ''' </summary>
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa7/EvaluacionCriterio.aspx?IdEmpresa=" & lblIdEmpresa.Text & _
                          "&IdEstudio=" & lblIdEstudio.Text & _
                          "&idUsuario=" & Request("idUsuario") & _
                          "&id=" & Request("id"))
    End Sub
End Class
