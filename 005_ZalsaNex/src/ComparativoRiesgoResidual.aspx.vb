Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.Reportes
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting

''' <summary>
''' Shows, for the company and study given in the query string, a grid of areas whose cells are
''' coloured by a colour word in each row, a footer of averages, and a chart report. On the first
''' request Page_Load builds the menu and copies the ids into lblIdEmpresa and lblIdEstudio. It then
''' loads the names and the grid and sets the chart parameters. Those two labels are the page's
''' shared state: CargarResultados, the footer branch of gvListaAreas_RowDataBound and
''' btnReporte_Click all read them, so they must be filled before the grid is bound.
''' </summary>
Public Class ComparativoRiesgoResidual
    Inherits BasePage

    ''' <summary>
    ''' All loading happens only on the first request; postbacks such as the report button skip it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsPostBack = False Then

            'obtiene el encabezado de la página maestra
            Dim header As EncabezadoAudap = Me.Master

            'Carga menú por usuario
            Dim _url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' The same query string is passed to the menu as _url, so its links carry the current
            ' company, user and study.
            header.CargarMenu("0404", 8, _url, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            header.RutaPagina(Request("id"), _url)
            'Variables de empresa y estudio
            If Not IsNothing(Request("IdEmpresa")) Then
                ' Request lookups ignore case, so "IdEmpresa" and "idEmpresa" read the same
                ' parameter; the label keeps the value for later handlers and the footer query.
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")

                ' Names are loaded before binding, and the grid is bound only when a study id is
                ' present; without one the grid is never bound.
                obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))

                CargarResultados()
            End If
            ' Called even without a study id, because VerGrafica does its own parameter check.
            VerGrafica()

        End If

    End Sub
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Int32)
        Dim dsEst As DsEstudio
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        dsEst = servicioEtapaUno.CargarEstudio(idEstudio)
        ' Reads the first row of the study table, so the service must return at least one row for
        ' this id.
        lblNombreEstudio.Text = dsEst.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEst.TblEstudio(0).nombreEmpresa

    End Sub
    Private Sub VerGrafica()
        Dim objGraficaComparativoConsolidadoArea As GraficaComparativoConsolidadoArea
        ' The report hosted by rvGrafica is treated as GraficaComparativoConsolidadoArea, so that
        ' its parameters can be set before it renders.
        objGraficaComparativoConsolidadoArea = rvGrafica.Report

        If Not IsNothing(Request("IdEmpresa")) Then
            ' The guard checks only the company id, yet the study id is assigned too; the query
            ' strings are converted implicitly to the property types.
            objGraficaComparativoConsolidadoArea.IdEstudio = Request("idEstudio")
            objGraficaComparativoConsolidadoArea.IdEmpresa = Request("IdEmpresa")
        End If

    End Sub

    Private Sub CargarResultados()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoInformeAuditoria()
        ' Both ids come from the labels as strings, and the third filter argument is empty;
        ' binding a DataSet shows its first table.
        Dim ds As DataSet = dao.ComparativoRiesgoResidual(lblIdEmpresa.Text, lblIdEstudio.Text, "")
        gvListaAreas.DataSource = ds
        gvListaAreas.DataBind()
        gvListaAreas.Visible = True
    End Sub

    ''' <summary>
    ''' Runs once per grid row while binding: data rows get colours from hidden labels, and the
    ''' footer is filled from a separate averages query.
    ''' </summary>
    Protected Sub gvListaAreas_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAreas.RowDataBound


        If (e.Row.RowType = DataControlRowType.DataRow) Then

            ' Each FindControl needs a matching label in the row template; if one is missing,
            ' reading its Text fails.
            Dim lblColorRR As Label = e.Row.FindControl("lblColorRR")
            Dim lblColorRRPruebas As Label = e.Row.FindControl("lblColorRRPruebas")

            Dim lblColorRI As Label = e.Row.FindControl("lblColorRI")

            ' Colour words are matched exactly. An unmatched word leaves the cell unstyled. Green
            ' gets white text for contrast, and the other colours get black. Cell indexes 3, 6 and
            ' 10 depend on the column order in the markup.
            Select Case lblColorRI.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            Select Case lblColorRR.Text
                Case "rojo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.White
            End Select

            Select Case lblColorRRPruebas.Text
                Case "rojo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.White
            End Select

        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then

            ' With a single argument, String.Format simply returns the localized "Promedio"
            ' resource text as the footer caption.
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            ' The footer averages come from a second query that uses the same company and study
            ' ids, and it runs each time the grid is bound.
            Dim dao As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoInformeAuditoria()
            Dim ds As DataSet = dao.ConsolidadoComparativoRiesgoResidual(lblIdEmpresa.Text, lblIdEstudio.Text, "")

            ' Only the first row of the first table is read, so the query must return a row.
            e.Row.Cells(2).Text = ds.Tables(0).Rows(0).Item("areaProRI")

            e.Row.Cells(3).Text = ds.Tables(0).Rows(0).Item("areaTextoProRI_AC")

            ' Footer cells use the same colour-word scheme as the data rows, but take the words
            ' from the averages row.
            Select Case ds.Tables(0).Rows(0).Item("areaColorProRI_AC")
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            e.Row.Cells(5).Text = ds.Tables(0).Rows(0).Item("areaProRR_AC")

            e.Row.Cells(6).Text = ds.Tables(0).Rows(0).Item("areaTextoProRR_AC")

            Select Case ds.Tables(0).Rows(0).Item("areaColorProRR_AC")
                Case "rojo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(6).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(6).ForeColor = System.Drawing.Color.White
            End Select

            ' Formats the average with two decimals, for example 87.5 becomes "87.50" and 0.3
            ' becomes "0.30".
            e.Row.Cells(8).Text = Format(ds.Tables(0).Rows(0).Item("areaProPorcentajeCumplimiento"), "#0.00")


            e.Row.Cells(9).Text = ds.Tables(0).Rows(0).Item("areaValorProRR")

            Select Case ds.Tables(0).Rows(0).Item("areaColorProRR")
                Case "rojo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(10).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(10).ForeColor = System.Drawing.Color.White
            End Select

            ' Cell 10's text is replaced with the description after its colour has been set; the
            ' text and the background are set independently.
            e.Row.Cells(10).Text = ds.Tables(0).Rows(0).Item("areaDescripcionProRR")

            ' DarkOrange applies to the whole footer row, but the cell-level ForeColor set above
            ' takes precedence in the coloured cells.
            e.Row.ForeColor = System.Drawing.Color.DarkOrange

        End If

    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The report page gets the ids from the labels, while the user and the page id are
        ' forwarded from the current request.
        Response.Redirect("~/Reportes/audEtapa7/ComparacionRiesgoResidual.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
