Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl
Imports Com.Alvozo.LogicaNegocio.Certificacion
Imports Com.Alvozo.Comunes
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core
Imports Com.Alvozo.AccesoDatosImpl
Public Class ListaAreasInFormeE6porAreaSitioDetallado
    Inherits BasePage
    ''' <summary>
    ''' Set from the IdEmpresa query value on the first load only; as a page field it starts fresh
    ''' on each request.
    ''' </summary>
    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' The menu, the breadcrumb and the grid are built only on the first request, and postbacks
        ' from the checkboxes and the print button reuse the grid's existing rows.
        If Not IsPostBack Then

            Dim EncabezadoAudap As EncabezadoAudap = Master

            ' The query string carries the company, study and user ids on to the menu links and
            ' the breadcrumb.
            Dim select1 As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            EncabezadoAudap.CargarMenu("0404", 8, select1, Request("idEstudio"), Request("IdEmpresa"))
            EncabezadoAudap.RutaPagina("040406030402", select1)
            ' Without an IdEmpresa value the page shows only the menu, with no names and no area
            ' grid.
            If Not IsNothing(Request("IdEmpresa")) Then
                ObtenerNombresDeEstudioYEmpresa(Request("idEstudio"))
                idEmpresa = Request("IdEmpresa")
                ConsultarAreasparaInforme()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Obtiene y establece los textos de las etiquetas que contienen el nombre del estudio y de la empresa.
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio del contrato</param>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)

        Dim servicioESG As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicioESG.CargarEstudio(idEstudio)
        ' Only the first row of TblEstudio is read, so the study must return at least one row.
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

    End Sub

    Private Sub ConsultarAreasparaInforme()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim data As DataSet

        ' Areas are filtered by the first six characters of id, so "040406030402" gives the prefix
        ' "040406".
        data = dao.ConsultarAreasParaInforme(Request("idEstudio"), Left(Request("id"), 6), "")
        ' With no areas the grid is hidden, so printing finds no rows and shows the
        ' selection-required message.
        If data.Tables(0).Rows.Count > 0 Then
            gvAreas.DataSource = data.Tables(0)
            gvAreas.DataBind()
            gvAreas.Visible = True
        Else
            gvAreas.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This is the header "select all" handler, and it copies its own checked state to the chkArea
    ''' box of every data row.
    ''' </summary>
    Protected Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim chk As CheckBox = DirectCast(sender, CheckBox)

        For i As Integer = 0 To gvAreas.Rows.Count - 1
            Dim row As GridViewRow = gvAreas.Rows(i)
            If row.RowType = DataControlRowType.DataRow Then
                Dim chkArea As CheckBox = DirectCast(row.FindControl("chkArea"), CheckBox)
                chkArea.Checked = chk.Checked
            End If
        Next
    End Sub

    Protected Sub btnImprimir_Click(sender As Object, e As System.EventArgs) Handles btnImprimir.Click
        Dim idAreasSeleccionados As String = ""

        For Each gvRow As GridViewRow In gvAreas.Rows
            Dim chkArea As CheckBox = DirectCast(gvRow.FindControl("chkArea"), CheckBox)
            If chkArea.Checked Then
                ' The area id is taken from the grid's second cell, so checked rows showing 12 and
                ' 15 build "12,15,".
                idAreasSeleccionados = idAreasSeleccionados & gvRow.Cells(1).Text & ","
            End If
        Next

        If idAreasSeleccionados = "" Then
            Me.lblNoAreasSel.Text = String.Format(GetGlobalResourceObject("idioma", "SeleccionAreasinformeobligatoria"))
            Me.lblNoAreasSel.Visible = True
        Else
            ' Drops the trailing comma, so "12,15," becomes "12,15" before it is passed to the
            ' report page.
            idAreasSeleccionados = Left(idAreasSeleccionados, Len(idAreasSeleccionados) - 1)
            Response.Redirect("~/Reportes/audEtapa6/InFormeCumplimientoporAreaSitioDetallado.aspx?idEmpresa=" & Request("idEmpresa") & _
                              "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & _
                          "&idAreasSeleccionados=" & idAreasSeleccionados)

        End If
    End Sub


End Class
