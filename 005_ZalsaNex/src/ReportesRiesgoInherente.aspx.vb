Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls

Partial Public Class ReportesRiesgoInherente
    Inherits BasePage

    ''' <summary>
    ''' Id of the selected study category. Like the other fields, it starts at zero on every request
    ''' and is refilled either from the query string on first load or from its hidden label
    ''' afterwards.
    ''' </summary>
    Private idEstudioCategoria As Integer
    Private idEstudioArea As Integer
    Private idEstudioEscenario As Integer
    ''' <summary>
    ''' Selects the grouping: 1 for category, 2 for area, 3 for scenario. It stays 0 when none of
    ''' the three query values is present, and then LlenarDatosRI, CrearSemaforo and
    ''' btnReporte_Click all take their scenario branch.
    ''' </summary>
    Private vistaReporte As Integer
    ''' <summary>
    ''' Set to True by ObtenerIdEmpresa only when the loaded study is not finished. LlenarDatosRI
    ''' then forces it to False for profile 6 before passing it to the threat queries.
    ''' </summary>
    Private actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            ' ObtenerIdEmpresa also writes lblIdEmpresa and the company and study name labels. It
            ' sets actualizarEstado too, so it must run before LlenarDatosRI.
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                lblIdEmpresa.Text = ObtenerIdEmpresa(lblIdEstudio.Text)
            End If

            ' The three checks run in order: category, area, scenario. If several are present, the
            ' last one decides vistaReporte. For example, category and area together give 2, while
            ' each id field keeps its own value.
            If Not IsNothing(Request("IdEstudioCategoria")) Then
                idEstudioCategoria = Request("IdEstudioCategoria")
                vistaReporte = 1
            End If

            If Not IsNothing(Request("IdEstudioArea")) Then
                idEstudioArea = Request("IdEstudioArea")
                vistaReporte = 2
            End If

            If Not IsNothing(Request("IdEstudioEscenario")) Then
                idEstudioEscenario = Request("IdEstudioEscenario")
                vistaReporte = 3
            End If
            ' CrearSemaforo reads the company id from lblIdEmpresa and the id fields set above.
            ' All three builders run only on the first load.
            Deletrear()
            LlenarDatosRI(vistaReporte)
            CrearSemaforo()

            'Carga controles ocultos para efectos de la primera vez que carga la página.
            lblIdEstudioCategoria.Text = idEstudioCategoria
            lblIdEstudioArea.Text = idEstudioArea
            lblIdEstudioEscenario.Text = idEstudioEscenario
            ' Hidden labels carry these values across postbacks, because private fields are not
            ' kept between requests.
            lblVistaReporte.Text = vistaReporte

            'Se carga el MENÚ
            Dim _encabezado As EncabezadoAudap = Me.Master

            ' The same query string feeds both the menu and the breadcrumb. The idUsuario value is
            ' copied from the incoming request unchanged.
            Dim parametros As String = "?idEmpresa=" + Me.lblIdEmpresa.Text +
                                        "&idUsuario=" + Request("idUsuario") +
                                        "&idEstudio=" + Me.lblIdEstudio.Text

            ' The CInt calls need numeric study and company ids in the labels.
            _encabezado.CargarMenu("0404", 6, parametros, CInt(Me.lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

            'Por último, la ruta de navegación...
            _encabezado.RutaPagina("04040306", parametros)

        End If

        ' These lines run on every request, including postbacks, and rebuild the fields from the
        ' hidden labels. btnReporte_Click depends on this, because Load runs before click
        ' handlers.
        If lblIdEstudioCategoria.Text <> "" Then idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
        If lblIdEstudioArea.Text <> "" Then idEstudioArea = CInt(lblIdEstudioArea.Text)
        If lblIdEstudioEscenario.Text <> "" Then idEstudioEscenario = CInt(lblIdEstudioEscenario.Text)
        If lblVistaReporte.Text <> "" Then vistaReporte = CInt(lblVistaReporte.Text)

        ' At most one title is shown. When vistaReporte is 0, all three are hidden.
        lblReporteRICategoria.Visible = (vistaReporte = 1)
        lblReporteRIAreas.Visible = (vistaReporte = 2)
        lblReporteRIEscenarios.Visible = (vistaReporte = 3)

    End Sub

    ''' <summary>
    ''' Loads the study by id and reads only its first row to fill the company and study labels. It
    ''' returns the company id. The label text passed in by the caller is converted implicitly to
    ''' Integer.
    ''' </summary>
    Private Function ObtenerIdEmpresa(ByVal idEstudio As Integer) As Integer
        Dim _SistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno
        _SistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim estudio As DsEstudio

        estudio = _SistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = estudio.TblEstudio(0).idEmpresa
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio

        If Not estudio.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If

        Return lblIdEmpresa.Text
    End Function

    ''' <summary>
    ''' Spreads the resource text vertically, one character per line. For example, "Prob" becomes
    ''' "P&lt;br /&gt;r&lt;br /&gt;o&lt;br /&gt;b&lt;br /&gt;". The text is appended, so anything
    ''' already in lblProbabilidad stays in front.
    ''' </summary>
    Private Sub Deletrear()
        Dim Nombre As String = GetGlobalResourceObject("Idioma", "lblProbabilidad")

        For i As Integer = 0 To Nombre.Length - 1
            lblProbabilidad.Text += Nombre(i) & "<br />"
        Next
    End Sub

    Private Sub LlenarDatosRI(ByVal identificador As Integer)
        Dim _SistemaGestionRiesgosEtapaTres As ISistemaGestionRiesgosEtapaTres
        Dim amenazas As DsEstudioAmenaza
        Dim _SistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos
        Dim objSesion As Sesion

        _SistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        _SistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        objSesion = Session(WebCambios.DATOS_SESION)

        ' Profile 6 always queries with False. Other profiles keep the value set by
        ' ObtenerIdEmpresa.
        If objSesion.IdPerfil <> 6 Then
            If actualizarEstado Then
                actualizarEstado = True
            Else
                actualizarEstado = False
            End If
        Else
            actualizarEstado = False
        End If

        ' Each branch loads the threats for the selected element. It then loads the element's own
        ' record and builds the heading as resource label, id, "::" and description, all from the
        ' first row.
        If identificador = 1 Then
            amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorCategoria(idEstudioCategoria, actualizarEstado)
            Dim categorias As DsEstudioCategoria = _SistemaGestionRiesgosEtapaTres.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)
            lblElemento.Text = GetGlobalResourceObject("Idioma", "lblCategoria") & " " & categorias.TblEstudioCategoria(0).idCategoriaRiesgo & ":  " & categorias.TblEstudioCategoria(0).descripcionCategoria
        ElseIf identificador = 2 Then
            amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorAreaOrganizacional(idEstudioArea, actualizarEstado)
            Dim areas As DsEstudioArea = _SistemaGestionRiesgosEtapaTres.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
            lblElemento.Text = GetGlobalResourceObject("Idioma", "lblArea") & " " & areas.TblEstudioArea(0).idArea & ":  " & areas.TblEstudioArea(0).nombreArea
        Else
            amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorEscenario(idEstudioEscenario, actualizarEstado)
            Dim escenarios As DsEstudioEscenario = _SistemaGestionRiesgosEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
            lblElemento.Text = GetGlobalResourceObject("Idioma", "lblEscenario") & " " & escenarios.TblEstudioEscenario(0).idEscenario & ":  " & escenarios.TblEstudioEscenario(0).descripcionEscenario
        End If

        ' Row colouring happens in gvListaAmenaza_RowDataBound while this DataBind runs.
        gvListaAmenaza.DataSource = amenazas
        gvListaAmenaza.DataBind()
        gvListaAmenaza.Visible = True

    End Sub

    ''' <summary>
    ''' Builds the probability-by-impact matrix. It has one row per probability and one column per
    ''' impact, after a hidden id column and a probability label column. Each impact cell gets a
    ''' read-only multiline textbox, coloured by the criticity level and listing the ids of threats
    ''' in that cell. Hidden labels in the cell hold the impact id and value.
    ''' </summary>
    Private Sub CrearSemaforo()
        Dim _ConfiguracionElementoSGR As IConfiguracionElementoSGR
        Dim i As Integer
        Dim _celda As TableCell
        Dim _SistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos
        Dim semaforo As DsCriticidad
        Dim probabilidades As DsProbabilidad
        Dim impacto As DsImpacto
        Dim amenazas As DsEstudioAmenaza

        _ConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        _SistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        probabilidades = _ConfiguracionElementoSGR.ConsultarProbabilidad(lblIdEmpresa.Text)
        impacto = _ConfiguracionElementoSGR.ConsultarImpacto(lblIdEmpresa.Text)

        Dim tablaMatriz As New DataTable

        Dim tipoString As Type = System.Type.GetType("System.String")
        Dim tipoStringImpacto As Type = System.Type.GetType("System.String")

        Dim textBox As TextBox

        ' String.Format with one argument just returns the resource text. That text becomes the
        ' name of the probability label column.
        Dim valorProbabilidadTexto As String = String.Format(GetGlobalResourceObject("Idioma", "lblValor"))

        tablaMatriz.Columns.Add("idProbabilidad", tipoString)
        tablaMatriz.Columns.Add(valorProbabilidadTexto, tipoString)

        'CREA TABLA
        i = 0
        For Each Row As DsImpacto.TblImpactoRow In impacto.TblImpacto

            ' Column names are "value - text", for example impact value 3 with text "Alto" gives
            ' "3 - Alto". DataTable column names must be unique, so two impacts with identical
            ' value and text would clash.
            tablaMatriz.Columns.Add(Row.valorImpacto & " - " & Row.texto, tipoStringImpacto)

        Next

        Dim fila As DataRow
        For Each Row As DsProbabilidad.tblProbabilidadRow In probabilidades.tblProbabilidad

            fila = tablaMatriz.NewRow
            fila("idProbabilidad") = Row.idProbabilidad
            ' Stored as "value - text". The probability value is later recovered from this cell's
            ' first character.
            fila(valorProbabilidadTexto) = Row.valorProbabilidad & " - " & Row.texto
            tablaMatriz.Rows.Add(fila)

        Next
        'ASOCIA TABLA A GRID Y LO VUELVE INVISIBLE
        gvSemaforo.DataSource = tablaMatriz
        gvSemaforo.DataBind()

        gvSemaforo.HeaderRow.Cells(0).Visible = True
        gvSemaforo.HeaderRow.Cells(0).Visible = False

        ' The grid's cells follow the table columns: cell 0 is the id, cell 1 is the probability
        ' label, and cell i from 2 on matches impacto.TblImpacto(i - 2).
        For Each row As GridViewRow In gvSemaforo.Rows
            Dim idsAmenazas As String
            If row.RowType = DataControlRowType.DataRow Then
                row.Cells(0).Visible = False
                For i = 2 To row.Cells.Count - 1
                    _celda = row.Cells(i)

                    textBox = New TextBox
                    textBox.Width = 100
                    textBox.Height = 80
                    textBox.TextMode = TextBoxMode.MultiLine

                    _celda.Controls.Add(textBox)

                    Dim idImpacto As New Label
                    idImpacto.Text = impacto.TblImpacto(i - 2).idImpacto
                    idImpacto.Visible = False
                    _celda.Controls.Add(idImpacto)

                    Dim valorImpacto As New Label
                    valorImpacto.Text = impacto.TblImpacto(i - 2).valorImpacto
                    valorImpacto.Visible = False
                    _celda.Controls.Add(valorImpacto)

                    ' The probability value is the first character of cell 1. For example, "4 -
                    ' Probable" gives 4, so this relies on single-digit probability values.
                    semaforo = _SistemaGestionRiesgosEtapaDos.ObtenerColorSemaforoRiesgoInherente(CInt(Microsoft.VisualBasic.Left(row.Cells(1).Text, 1)), CInt(valorImpacto.Text), CInt(lblIdEmpresa.Text))
                    Dim colorNivel As String = semaforo.TblCriticidad(0).colorNivel

                    ' A colour name outside these four leaves the textbox with its default
                    ' colours.
                    If colorNivel = "rojo" Then
                        textBox.BackColor = Drawing.Color.Red
                    ElseIf colorNivel = "amarillo" Then
                        textBox.BackColor = Drawing.Color.Yellow
                    ElseIf colorNivel = "verde" Then
                        textBox.BackColor = Drawing.Color.Green
                        textBox.ForeColor = Drawing.Color.White
                    ElseIf colorNivel = "naranja" Then
                        textBox.BackColor = Drawing.Color.Orange
                    End If

                    ' Branches on the same view as LlenarDatosRI. It asks for the threats of the
                    ' selected element that fall in this probability and impact cell.
                    If vistaReporte = 1 Then
                        amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeCategoriaPorCeldaSemaforoRI(idEstudioCategoria, CInt(Microsoft.VisualBasic.Left(row.Cells(1).Text, 1)), CInt(valorImpacto.Text))
                    ElseIf vistaReporte = 2 Then
                        amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeAreaPorCeldaSemaforoRI(idEstudioArea, CInt(Microsoft.VisualBasic.Left(row.Cells(1).Text, 1)), CInt(valorImpacto.Text))
                    Else
                        amenazas = _SistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeEscenarioPorCeldaSemaforoRI(idEstudioEscenario, CInt(Microsoft.VisualBasic.Left(row.Cells(1).Text, 1)), CInt(valorImpacto.Text))
                    End If

                    idsAmenazas = ""

                    For Each Amenaza As DsEstudioAmenaza.TblEstudioAmenazaRow In amenazas.TblEstudioAmenaza
                        ' Each id is preceded by a line break, so a non-empty list starts with a
                        ' blank line. A cell with no threats stays empty.
                        idsAmenazas &= vbCrLf & Amenaza.idAmenaza
                    Next

                    textBox.Text = idsAmenazas
                    textBox.ReadOnly = True
                    textBox.Font.Size = 12
                Next
                i = 2
            End If
        Next

        ' Copies header texts one position to the left into the footer. Footer cell 0 gets the
        ' probability column title and footer cell k gets header cell k+1. This makes up for the
        ' hidden first column. When the loop ends, i equals the header cell count, so the last
        ' footer cell, which has no header to copy, is hidden. The header is then hidden, so the
        ' impact titles show below the matrix.
        For i = 1 To gvSemaforo.HeaderRow.Cells.Count - 1
            gvSemaforo.FooterRow.Cells(i - 1).Text = gvSemaforo.HeaderRow.Cells(i).Text
        Next
        gvSemaforo.FooterRow.Cells(i - 1).Visible = False
        gvSemaforo.HeaderRow.Visible = False
    End Sub

    ''' <summary>
    ''' The colour name comes from the lblColor template control. The coloured cell is fixed at
    ''' index 6, which ties this handler to the grid's column layout.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim objLabel As Label = CType(e.Row.FindControl("lblColor"), Label)
            Dim color As String = objLabel.Text

            If color = "rojo" Then
                e.Row.Cells(6).BackColor = Drawing.Color.Red
            ElseIf color = "amarillo" Then
                e.Row.Cells(6).BackColor = Drawing.Color.Yellow
            ElseIf color = "naranja" Then
                e.Row.Cells(6).BackColor = Drawing.Color.Orange
            ElseIf color = "verde" Then
                e.Row.Cells(6).BackColor = Drawing.Color.Green
                e.Row.Cells(6).ForeColor = Drawing.Color.White
            End If

        End If

    End Sub

    ''' <summary>
    ''' Picks the id matching the current view from the fields that Page_Load restored. vistaReporte
    ''' is sent along so the report page knows which kind of id it gets. All three views go to the
    ''' same report page.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Dim idEstudioRelacionado As Integer

        If vistaReporte = 1 Then
            idEstudioRelacionado = idEstudioCategoria
        ElseIf vistaReporte = 2 Then
            idEstudioRelacionado = idEstudioArea
        Else
            idEstudioRelacionado = idEstudioEscenario
        End If

        Response.Redirect("../Reportes/Etapa2/ReporteRiesgoInherentePorCategoriaRiesgo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&IdEstudioRelacionado=" & idEstudioRelacionado & "&VistaReporte=" & vistaReporte & "&idUsuario=" & Request("idUsuario"))

    End Sub

End Class
