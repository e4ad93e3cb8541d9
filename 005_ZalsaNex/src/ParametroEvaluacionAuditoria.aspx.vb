Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

Public Class ParametroEvaluacionAuditoria
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden at the start of every request, so it only shows when later
        ' code in the same request makes it visible.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                CargarNombreEmpresa(Request("IdEmpresa"))

                ' The criteria query takes no company id, so every company sees the same rows; the
                ' grid is bound only when IdEmpresa is present.
                Dim daoCriterioEvaluacion As New ConfiguracionElementoSGR.DaoRangoPerdida
                Dim dsCriterioEvaluacion As DataSet
                dsCriterioEvaluacion = daoCriterioEvaluacion.ParametroCriterioEvaluacionAuditoria()
                gvCriterio.DataSource = dsCriterioEvaluacion
                gvCriterio.DataBind()
            End If

            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim args As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")

            ' The menu is loaded for section "0403", while the breadcrumb uses the longer code
            ' "0403030107" for this page.
            master.CargarMenu("0403", 8, args, 0, Request("IdEmpresa"))
            master.RutaPagina("0403030107", args)

        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configuracionEmp As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa = configuracionEmp.CargarEmpresa(IdEmpresa)
        ' Unlike the menu pages, no sample-company suffix is added here.
        lblNombreEmpresa.Text = datos.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Colors the third cell of each data row from the hidden lblColor text; for example "naranja"
    ''' gives an orange background.
    ''' </summary>
    Private Sub gvCriterio_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvCriterio.RowDataBound
        ' Header and footer rows are skipped because only data rows contain lblColor.
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim Color As String = CType(e.Row.FindControl("lblColor"), Label).Text
            ' Matching is exact and lowercase, so any other text leaves the cell's default colors.
            If Color = "rojo" Then
                e.Row.Cells(2).BackColor = Drawing.Color.Red
            ElseIf Color = "amarillo" Then
                e.Row.Cells(2).BackColor = Drawing.Color.Yellow
            ElseIf Color = "naranja" Then
                e.Row.Cells(2).BackColor = Drawing.Color.Orange
            ElseIf Color = "verde" Then
                e.Row.Cells(2).BackColor = Drawing.Color.Green
                ' White text keeps the value readable on the dark green background.
                e.Row.Cells(2).ForeColor = Drawing.Color.White
            End If

        End If

    End Sub

End Class
