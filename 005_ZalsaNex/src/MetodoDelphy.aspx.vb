Imports System.Drawing
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Runs a pairwise vote between the risk categories of a study. Each category is compared once with
''' every earlier one, and each pair's participant votes are split between the two categories.
''' Categories are bound to gvRiesgos first, because CrearControles sizes gvDelphy from that grid.
''' gvDelphy_RowDataBound then draws the lower triangle as input boxes, followed by a results row
''' and a ranking row. The labels lblIdEmpresa, lblIdEstudio and lblNumParticipantes carry state
''' across postbacks, and Page_Load reads them back into fields and rebuilds the dynamic grid on
''' every postback. btnEvaluar starts a vote, btnCalcularDatos checks, scores, ranks and saves it,
''' and stored votes are shown again when the page opens.
''' </summary>
Public Class MetodoDelphy
    Inherits BasePage


    ''' <summary>
    ''' Reset on every request and refilled from lblIdEmpresa in Page_Load; on the first request
    ''' obtenerNombreEmpresaAndEstudio replaces the query string value with the study's own company.
    ''' </summary>
    Private idEmpresa As Integer

    Private idEstudio As Integer

    ''' <summary>
    ''' Votes per pair: the two values typed for each pair must add up to this count.
    ''' </summary>
    Private numeroParticipantes As Integer

    Private dsCategoriasEstudio As DsEstudioCategoria = Nothing

    ''' <summary>
    ''' Set by CrearControles to the category count plus two: one row per category, then the "R"
    ''' results row and the ranking row. gvDelphy_RowDataBound and every loop over gvDelphy depend
    ''' on it, so CrearControles must run in each request before the grid is bound or read.
    ''' </summary>
    Private numeroFilas As Integer

    ''' <summary>
    ''' Category count plus one: a label column followed by one column per category.
    ''' </summary>
    Private numeroColumnas As Integer

    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Evento load de la pagina, Carga las categorias del estudio, si hay delphy, trae los datos, 
    ''' si no puedo crear la tabla desde cero. segun el numero de participantes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Query string values are read only on the first request and copied into labels, which
        ' later postbacks read instead.
        If Not IsPostBack Then

            ' No rows are bound yet at this point, so the report button starts disabled;
            ' consultarSiExisteDelphy and LlenarResultadosFinales enable it once results exist.
            btnReporte.Enabled = (gvDelphy.Rows.Count > 0)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                ' Runs before lblIdEmpresa is set, so the label gets the study's company;
                ' consultarSiExisteDelphy then builds the grid and fills it if votes were stored.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                consultarSiExisteDelphy(idEstudio)
            End If

            If Not IsNothing(Request("numeroParticipantes")) Then
                numeroParticipantes = CInt(Request("numeroParticipantes"))
            End If

            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = Request("IdEstudio")
            lblNumParticipantes.Text = Request("numeroParticipantes")

            ' The calculate button only appears after btnEvaluar_Click has built the input grid.
            btnCalcularDatos.Visible = False

            Dim EncabezadoAudap As EncabezadoAudap
            EncabezadoAudap = Master
            Dim parametros As String
            ' Menu and breadcrumb get the same query string so their links keep the company, user
            ' and study.
            parametros = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            EncabezadoAudap.CargarMenu("0404", 6, parametros, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            EncabezadoAudap.RutaPagina("04040302", parametros)
            Permisos()
        End If

        ' Runs on every request because page fields are not kept between requests.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If

        If lblNumParticipantes.Text <> "" Then
            numeroParticipantes = CInt(lblNumParticipantes.Text)
            ' On postbacks the dynamic input tables are recreated here, before click handlers run,
            ' so the values typed into them can be read back. On the first request
            ' consultarSiExisteDelphy builds the grid instead, and only when a study id is given.
            If IsPostBack Then
                CrearControles()
            End If
        End If

        ' Messages start hidden on each request and are shown again only by the handler that needs
        ' them.
        ucErroresLN.Visible = False
        lblExito.Visible = False

    End Sub

    ''' <summary>
    ''' Disables evaluating and calculating when the study's EstadoE5 status is "T", or when the
    ''' user's profile for this company is one of the profiles listed. Both checks read the first
    ''' row of their query.
    ''' </summary>
    Private Sub Permisos()

        Dim audEjecutarAuditoria As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dstEstados As DataSet = audEjecutarAuditoria.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        If dstEstados.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnCalcularDatos.Enabled = False
            btnEvaluar.Enabled = False
        End If

        ' Modificación para el control del usuario "VOTAR"
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dstUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfilUsuario = dstUsuario.Tables(0).Rows(0).Item("idPerfil")
        If idPerfilUsuario = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfilUsuario = 17 OrElse idPerfilUsuario = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfilUsuario = 6 Then
            btnCalcularDatos.Enabled = False
            btnEvaluar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' For session profile 6, adds the report list and report button to ControlesExcluidosReadOnly
    ''' and returns that list. No return type is declared, so the list comes back as Object.
    ''' </summary>
    Public Function habilitarControles()
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)

        If sesionActual.IdPerfil = 6 Then
            ControlesExcluidosReadOnly.Add(drpReportes)
            ControlesExcluidosReadOnly.Add(btnReporte)
        End If

        Return ControlesExcluidosReadOnly
    End Function


    ''' <summary>
    '''Consulta el estudio y muestra el nombre de la empresa y el nombre del estudio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    '''<fecha>01/09/2010</fecha> 
    '''<remarks></remarks>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim dao As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = dao.CargarEstudio(idEstudio)
        ' Uses the first returned study row and also takes idEmpresa from it.
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
        idEmpresa = ds.TblEstudio(0).idEmpresa
    End Sub

    ''' <summary>
    ''' Evento que valida el numero de participantes
    ''' </summary>
    ''' <param name="source"></param>
    ''' <param name="args"></param>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub cvNumeroParticipantes_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNumeroParticipantes.ServerValidate
        Dim numParticipantes As Integer
        Dim modulo As Double
        ' Odd counts of at least 3 pass. For example, 5 passes; 1 fails with strMayorTres; 4 fails
        ' with strImpar; text that is not an integer fails with strEntero. With an odd total, no
        ' pair can split its votes evenly.
        If (Integer.TryParse(txtNumeroParticipantes.Text, numParticipantes)) Then
            ' args.Value is the validated control's text, converted again to Integer.
            numParticipantes = args.Value
            modulo = numParticipantes / 2
            ' modulo Mod 1 is non-zero only for odd counts: 5 gives 2.5 and then 0.5, while 4
            ' gives 2.0 and then 0.
            If ((modulo Mod 1) <> 0) Then
                If numParticipantes > 3 Or numParticipantes = 3 Then
                    args.IsValid = True
                Else
                    cvNumeroParticipantes.ErrorMessage = String.Format(Me.GetLocalResourceObject("cvNumeroParticipantes") & Me.GetLocalResourceObject("strMayorTres"))
                    args.IsValid = False
                End If
            Else
                cvNumeroParticipantes.ErrorMessage = String.Format(Me.GetLocalResourceObject("cvNumeroParticipantes") & Me.GetLocalResourceObject("strImpar"))
                args.IsValid = False
            End If
        Else
            cvNumeroParticipantes.ErrorMessage = String.Format(Me.GetLocalResourceObject("cvNumeroParticipantes") & Me.GetLocalResourceObject("strEntero"))
            args.IsValid = False
        End If
    End Sub

    ''' <summary>
    ''' Permite crear dinamicamente los controles de la table(gvDelphy), e inicializa los valores
    ''' </summary>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Private Sub CrearControles()
        ' Sizes the vote grid from the categories already bound to gvRiesgos. For example, 3
        ' categories give 5 rows and 4 columns.
        Dim numeroCategorias As Integer = gvRiesgos.Rows.Count
        numeroFilas = numeroCategorias + 2
        numeroColumnas = numeroCategorias + 1

        Dim contador As Integer = 0
        Dim tablaCategorias As New DataTable
        Dim valueType As Type = Type.GetType("System.Int32")
        Dim valorType As Type = Type.GetType("System.String")
        Dim rowTablaCategorias As DataRow

        ' Every column is a string and only the first cell of each row is set. The table only
        ' gives gvDelphy its shape; gvDelphy_RowDataBound builds the content.
        For contador = 1 To numeroColumnas
            tablaCategorias.Columns.Add("Columna" & contador, valorType)
        Next

        For contador = 1 To numeroFilas
            rowTablaCategorias = tablaCategorias.NewRow()
            rowTablaCategorias.Item(0) = ""
            tablaCategorias.Rows.Add(rowTablaCategorias)
        Next

        gvDelphy.DataSource = tablaCategorias
        gvDelphy.DataBind()
    End Sub

    ''' <summary>
    ''' Crea la cabecera del Delphy pasandole las categorias del estudio
    ''' </summary>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub btnEvaluar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvaluar.Click
        ' The participant-count validator must pass before anything is stored.
        If Not Me.Page.IsValid Then
            Return
        End If

        Dim dao As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim datosDelphy As DsDelphy

        ' Copying the count into the label lets later postbacks rebuild the grid with it.
        lblNumParticipantes.Text = txtNumeroParticipantes.Text
        lblIdEstudio.Text = idEstudio
        dao.AdicionarNumeroParticipante(idEstudio, CInt(lblNumParticipantes.Text))
        ' Categories are bound before CrearControles because it sizes the grid from
        ' gvRiesgos.Rows.Count.
        dsCategoriasEstudio = dao.ConsultarCategoriasPorEstudio(idEstudio)

        gvRiesgos.DataSource = dsCategoriasEstudio.TblEstudioCategoria
        gvRiesgos.DataBind()

        CrearControles()
        datosDelphy = dao.ConsultarDelphy(idEstudio)

        ' Votes saved earlier are put back into the newly built input boxes.
        If datosDelphy.TblDelphy.Count > 0 Then
            LlenarValores(datosDelphy)
        End If

        btnCalcularDatos.Visible = True
        btnEvaluar.Visible = False

    End Sub

    ''' <summary>
    ''' Permite verifiar si existe un delpy, de ser asi llena la tabla con con los datos del Delphy
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub consultarSiExisteDelphy(ByVal idEstudio As Integer)
        Dim dao As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim datosDelphy As DsDelphy

        ' Unlike btnEvaluar_Click, the categories here come from
        ' ConsultarRangoImpactoDeCategoriasPorEstudio.
        dsCategoriasEstudio = dao.ConsultarRangoImpactoDeCategoriasPorEstudio(idEstudio)

        gvRiesgos.DataSource = dsCategoriasEstudio
        gvRiesgos.DataBind()

        CrearControles()
        datosDelphy = dao.ConsultarDelphy(idEstudio)

        If datosDelphy.TblDelphy.Count > 0 Then
            ' Every saved pair was checked to add up to the participant count, so the first pair
            ' gives that count back; for example, 3 and 2 give 5.
            txtNumeroParticipantes.Text = datosDelphy.TblDelphy.Rows(0).Item("valorHorizontal") + datosDelphy.TblDelphy.Rows(0).Item("valorVertical")
            LlenarValores(datosDelphy)
            ' Results and ranking are computed from the textboxes that LlenarValores has just
            ' filled.
            LlenarResultadosFinales(datosDelphy)
            btnReporte.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Llena la tabla con los valores del delphy
    ''' </summary>
    ''' <param name="datosDelphy"></param>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Private Sub LlenarValores(ByVal datosDelphy As DsDelphy)
        Dim filaActual As Integer
        Dim columnaActual As Integer
        Dim columnaAnterior As Integer
        Dim colunalId As Integer
        Dim filaId As Integer

        ' Visits the same lower-triangle cells that gvDelphy_RowDataBound filled with input
        ' tables. A cell in row r and column c compares the category in gvRiesgos row r with the
        ' one in gvRiesgos row c-1.
        For Each fila As GridViewRow In gvDelphy.Rows
            columnaActual = 0
            For Each celda As TableCell In fila.Cells
                ' This is the same test gvDelphy_RowDataBound uses to add tables, so Controls(0)
                ' is the table CrearTabla built.
                If columnaActual > 0 And columnaActual < fila.RowIndex + 1 And fila.RowIndex < numeroFilas - 2 Then
                    Dim myTable As HtmlTable = CType(celda.Controls(0), HtmlTable)
                    Dim cellHorizontal = myTable.Rows(0).Cells(1)
                    Dim cellVertical = myTable.Rows(1).Cells(0)
                    ' By position, the top-right box holds valorVertical and the bottom-left box
                    ' holds valorHorizontal, the opposite of what the cell variable names suggest.
                    Dim txtValorVertical As TextBox = cellHorizontal.Controls(0)
                    Dim txtValorHorizontal As TextBox = cellVertical.Controls(0) 'La celda(riesgo) se destapara hacia la izquierda(Horizontal), se tapara(Vertical) iniciando por arriba(voto en favor)
                    filaActual = fila.RowIndex
                    columnaAnterior = columnaActual - 1
                    colunalId = ObtenerId(columnaAnterior)
                    filaId = ObtenerId(filaActual)

                    ' Scans every stored row for the one whose idEstudioCategoria is the column
                    ' category and whose estIdEstudioCategoria is the row category; pairs with no
                    ' stored row stay blank.
                    For Each dtl As DsDelphy.TblDelphyRow In datosDelphy.TblDelphy
                        If dtl.idEstudioCategoria = colunalId And dtl.estIdEstudioCategoria = filaId Then
                            txtValorVertical.Text = dtl.valorVertical
                            txtValorHorizontal.Text = dtl.valorHorizontal
                        End If
                    Next
                End If
                columnaActual += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Muestra el numero de cada riesgo en la tabla de riesgos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub gvRiesgos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvRiesgos.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            Dim lblContador As Label = e.Row.FindControl("lblContadorRiesgo")

            ' The number matches the row and diagonal labels in gvDelphy, so gvRiesgos row r is
            ' category r+1 in the vote grid.
            lblContador.Text = Me.GetLocalResourceObject("strRiesgo") & " " & e.Row.RowIndex + 1

        End If
    End Sub

    ''' <summary>
    ''' Crea los encabezados y las union de celdas de la tabla
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub gvDelphy_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvDelphy.RowDataBound
        ' With 3 categories, row 0 shows only "1" on its diagonal; rows 1 and 2 have input tables
        ' left of their diagonal labels "2" and "3". Row 3 is labelled "R" and row 4 is left empty
        ' for the ranking.
        Dim contadorCelda As Integer = 0

        For Each celda As TableCell In e.Row.Cells
            ' Column 0 labels the category rows from row 1 on; category 1 is labelled only on the
            ' diagonal of row 0.
            If contadorCelda = 0 And e.Row.RowIndex > 0 Then
                celda.Width = "100"
                If e.Row.RowIndex < numeroFilas - 2 Then
                    celda.Text = e.Row.RowIndex + 1
                ElseIf e.Row.RowIndex < numeroFilas - 1 Then
                    celda.Text = "R"
                End If
            End If

            If contadorCelda = e.Row.RowIndex + 1 Then
                celda.Width = "100"
                celda.Text = e.Row.RowIndex + 1
            ElseIf contadorCelda > e.Row.RowIndex + 1 Then
                ' Cells to the right of the diagonal are hidden but stay in Cells, so Cells.Count
                ' is still numeroColumnas.
                celda.Visible = False
            ElseIf contadorCelda > 0 And contadorCelda < e.Row.RowIndex + 1 And e.Row.RowIndex < numeroFilas - 2 Then
                Dim tabla As HtmlTable = CrearTabla()
                celda.Controls.Add(tabla)
            End If
            contadorCelda += 1
        Next
    End Sub

    ''' <summary>
    ''' Crea la tabla resultados finales
    ''' </summary>
    ''' <param name="valorHorizontal"></param>
    ''' <param name="valorVertical"></param>
    ''' <returns></returns>
    '''<fecha>07/09/2010</fecha> 
    ''' <remarks></remarks>
    Private Function CrearTablaResultados(ByVal valorHorizontal As Integer, ByVal valorVertical As Integer) As HtmlTable
        ' Mirrors the CrearTable layout: valorVertical top-right, valorHorizontal bottom-left, and
        ' a read-only box with their sum bottom-right. For example, 7 and 0 show 7.
        Dim tabla As New HtmlTable
        tabla.Border = 1
        Dim row As HtmlTableRow
        Dim cell As HtmlTableCell

        row = New HtmlTableRow
        cell = New HtmlTableCell
        row.Cells.Add(cell)
        cell.Width = 35

        cell = New HtmlTableCell
        cell.VAlign = "center"
        cell.Align = "center"
        cell.InnerText = valorVertical
        cell.Width = 35
        row.Cells.Add(cell)
        tabla.Rows.Add(row)

        row = New HtmlTableRow
        cell = New HtmlTableCell
        cell.VAlign = "center"
        cell.Align = "center"
        cell.InnerText = valorHorizontal
        cell.Width = 35
        row.Cells.Add(cell)

        cell = New HtmlTableCell
        row.Cells.Add(cell)

        Dim txtValor As New TextBox
        txtValor.Width = 30
        txtValor.Height = 17
        txtValor.MaxLength = 3
        txtValor.ReadOnly = True
        txtValor.Text = valorHorizontal + valorVertical

        cell.Width = 35
        cell.Controls.Add(txtValor)

        tabla.Rows.Add(row)

        Return tabla
    End Function

    ''' <summary>
    ''' Crea la tabla que se llenara con los datos del delphy y que posteriormente se cargara
    ''' en la tabla de resultados
    ''' </summary>
    ''' <returns></returns>
    '''<fecha>01/09/2010</fecha> 
    ''' <remarks></remarks>
    Private Function CrearTabla() As HtmlTable
        ' Two-by-two table with one textbox top-right and one bottom-left, each limited to 3
        ' characters. LlenarValores, ObtenerValoresLlenados and LlenarResultadosFinales find the
        ' boxes by these exact positions.
        Dim tabla As New HtmlTable
        tabla.Border = 1
        Dim row As HtmlTableRow
        Dim cell As HtmlTableCell

        row = New HtmlTableRow
        cell = New HtmlTableCell
        row.Cells.Add(cell)

        cell = New HtmlTableCell
        Dim txtHorizontal As New TextBox
        txtHorizontal.Width = 30
        txtHorizontal.Height = 17
        txtHorizontal.MaxLength = 3
        cell.Controls.Add(txtHorizontal)
        row.Cells.Add(cell)
        tabla.Rows.Add(row)

        row = New HtmlTableRow
        cell = New HtmlTableCell
        Dim txtVertical As New TextBox
        txtVertical.Width = 30
        txtVertical.Height = 17
        txtVertical.MaxLength = 3
        cell.Controls.Add(txtVertical)
        row.Cells.Add(cell)

        cell = New HtmlTableCell

        row.Cells.Add(cell)
        tabla.Rows.Add(row)

        Return tabla
    End Function

    ''' <summary>
    ''' Evento que se dispara cuando se da click en actualizar Delphy.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    '''<fecha>07/09/2010</fecha> 
    ''' <remarks></remarks>
    Protected Sub btnCalcularDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcularDatos.Click
        Try
            ' If any pair is blank, badly formatted or has the wrong total, this throws before
            ' anything is scored or saved.
            Dim datosDelphy As DsDelphy = ObtenerValoresLlenados()
            Dim porcentaje As Decimal
            Dim puntajeTotal As Decimal
            LlenarResultadosFinales(datosDelphy)
            Dim dao As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
            ' Each category meets the other n-1 categories once and can win at most
            ' numeroParticipantes votes in each pair, so this is its highest possible score. With
            ' 3 categories and 5 participants it is 10, and a score of 7 gives 70.
            puntajeTotal = (datosDelphy.TblEstudioCategoria.Count - 1) * numeroParticipantes

            For Each fila As DsDelphy.TblEstudioCategoriaRow In datosDelphy.TblEstudioCategoria.Rows
                porcentaje = (fila.puntajeObtenido / puntajeTotal) * 100
                fila.porcentajeObtenido = porcentaje
            Next

            dao.GuardarDelphy(datosDelphy)

            ' gvRiesgos is rebound with the data as now stored.
            dsCategoriasEstudio = dao.ConsultarRangoImpactoDeCategoriasPorEstudio(idEstudio)

            gvRiesgos.DataSource = dsCategoriasEstudio
            gvRiesgos.DataBind()

            Dim daoSiteMap As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            ' Marks the listed page codes with state "T"; the menu is reloaded afterwards so it
            ' reflects the new states.
            daoSiteMap.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040301", "04040303")
            Dim EncabezadoAudap As EncabezadoAudap
            EncabezadoAudap = Master
            Dim parametros As String
            parametros = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            EncabezadoAudap.CargarMenu("0404", 6, parametros, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

            ucErroresLN.Visible = False
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
        Catch exp As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene y almacena los valores ingresados en la tabla
    ''' </summary>
    ''' <returns></returns>
    '''<fecha>07/09/2010</fecha> 
    ''' <remarks></remarks>
    Private Function ObtenerValoresLlenados() As DsDelphy
        Dim datosDelphy As New DsDelphy
        ' Index of the TblDelphy row just added, since rows are appended in visit order.
        Dim cierre As Integer = 0
        ' Errors from every cell are gathered and thrown together at the end, so all bad cells are
        ' reported at once.
        Dim excepcionNegocio As New ExceptionLogicaNegocio
        Dim filaActual As Integer
        Dim columnaActual As Integer
        Dim columnaAnterior As Integer
        Dim colunalId As Integer
        Dim filaId As Integer

        For Each fila As GridViewRow In gvDelphy.Rows
            columnaActual = 0
            For Each celda As TableCell In fila.Cells
                If columnaActual > 0 And columnaActual < fila.RowIndex + 1 And fila.RowIndex < numeroFilas - 2 Then
                    Dim myTable As HtmlTable = CType(celda.Controls(0), HtmlTable)
                    Dim cellHorizontal = myTable.Rows(0).Cells(1)
                    Dim cellVertical = myTable.Rows(1).Cells(0)
                    Dim txtValorVertical As TextBox = cellHorizontal.Controls(0)
                    Dim txtValorHorizontal As TextBox = cellVertical.Controls(0) 'La celda(riesgo) se destapara hacia la izquierda(Horizontal), se tapara(Vertical) iniciando por arriba(voto en favor)
                    filaActual = fila.RowIndex
                    columnaAnterior = columnaActual - 1
                    colunalId = ObtenerId(columnaAnterior)
                    filaId = ObtenerId(filaActual)
                    datosDelphy.TblDelphy.AddTblDelphyRow(datosDelphy.TblDelphy.NewTblDelphyRow)
                    datosDelphy.TblDelphy(cierre).idEstudioCategoria = colunalId
                    datosDelphy.TblDelphy(cierre).estIdEstudioCategoria = filaId
                    datosDelphy.TblDelphy(cierre).idEstudio = idEstudio

                    ' A blank top-right box stores 0 for both values whatever the other box holds;
                    ' the total check below then reports that pair.
                    If txtValorVertical.Text = "" Then
                        datosDelphy.TblDelphy(cierre).valorVertical = 0
                        datosDelphy.TblDelphy(cierre).valorHorizontal = 0
                    Else
                        ' TryParse writes the parsed value into the row; when both succeed, the
                        ' text is assigned again.
                        Dim conversionValorVertical As Boolean = Decimal.TryParse(txtValorVertical.Text, datosDelphy.TblDelphy(cierre).valorVertical)
                        Dim conversionValorHorizontal As Boolean = Decimal.TryParse(txtValorHorizontal.Text, datosDelphy.TblDelphy(cierre).valorHorizontal)

                        If conversionValorVertical And conversionValorHorizontal Then
                            datosDelphy.TblDelphy(cierre).valorVertical = txtValorVertical.Text
                            datosDelphy.TblDelphy(cierre).valorHorizontal = txtValorHorizontal.Text
                        Else
                            Dim errorNegocio As New ErrorLogicaNegocio
                            ' Messages use 1-based column and row numbers, matching the labels
                            ' drawn in the grid.
                            errorNegocio.Descripcion = String.Format(Me.GetLocalResourceObject("errNumVotosFormato"), columnaAnterior + 1, filaActual + 1)
                            excepcionNegocio.agregarError(errorNegocio)
                        End If
                    End If

                    ' Each pair must add up to the count in txtNumeroParticipantes. With 5
                    ' participants, 3 and 2 pass, but 3 and 3 are reported.
                    If Convert.ToDouble(datosDelphy.TblDelphy(cierre).valorVertical + datosDelphy.TblDelphy(cierre).valorHorizontal) <> txtNumeroParticipantes.Text Then
                        Dim errorNegocio As New ErrorLogicaNegocio
                        errorNegocio.Descripcion = String.Format(Me.GetLocalResourceObject("errNumVotos"), columnaAnterior + 1, filaActual + 1)
                        excepcionNegocio.agregarError(errorNegocio)
                    End If
                    cierre += 1
                End If
                columnaActual += 1
            Next
        Next
        If excepcionNegocio.getListaErrores.Count > 0 Then
            Throw excepcionNegocio
        End If
        Return datosDelphy
    End Function

    ''' <summary>
    ''' Llena los resultados finales de las categorias
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Private Sub LlenarResultadosFinales(ByVal ds As DsDelphy)
        Dim columnaLlena As Integer
        Dim cellHorizontal As HtmlTableCell
        Dim rowHorizontal As HtmlTableRow
        Dim cellVertical As HtmlTableCell
        Dim rowVertical As HtmlTableRow
        Dim tabla As HtmlTable
        Dim tablaCategorias As TextBox
        Dim valorHorizontal As Integer
        Dim valorVertical As Integer
        Dim lblIdCategoria As Label
        Dim celdaTabla As TableCell
        Dim filaTabla As GridViewRow
        Dim valorTextBox As TextBox
        columnaLlena = 1

        ' For category k (columnaLlena, 1-based), the score is the bottom-left boxes in its own
        ' row plus the top-right boxes in its own column. Take 3 categories and 5 participants,
        ' where the first value in each pair is top-right: pair (2,1) 4 and 1, pair (3,1) 3 and 2,
        ' pair (3,2) 2 and 3. Category 1 scores 4+3=7, category 2 scores 1+2=3 and category 3
        ' scores 2+3=5. The total is 15, three pairs of 5.
        For Each fila As GridViewRow In gvRiesgos.Rows
            lblIdCategoria = CType(fila.Cells(0).FindControl("lblIdEstudioCategoria"), Label)
            valorHorizontal = 0
            valorVertical = 0

            ' Category 1's row has no input cells, so it gets no bottom-left votes.
            If columnaLlena = 1 Then
                valorHorizontal = 0
            Else
                For i As Integer = 1 To columnaLlena - 1
                    ' Row k-1 is category k's row, and cells 1 to k-1 are its pairs with earlier
                    ' categories.
                    celdaTabla = gvDelphy.Rows(columnaLlena - 1).Cells(i)
                    tabla = CType(celdaTabla.Controls(0), HtmlTable)
                    rowVertical = tabla.Rows(1)
                    cellVertical = rowVertical.Cells(0)
                    tablaCategorias = cellVertical.Controls(0)

                    ' Blank boxes add nothing to the score.
                    If tablaCategorias.Text <> "" Then
                        valorHorizontal += tablaCategorias.Text
                    End If

                Next
            End If

            ' Row 0's Cells.Count includes the hidden cells, so this equals the category count;
            ' the last category's column has no input cells.
            If columnaLlena = gvDelphy.Rows(0).Cells.Count - 1 Then
                valorVertical = 0
            Else
                ' Rows k to n-1 hold category k's column; the last two rows are the results and
                ' ranking rows.
                For i As Integer = columnaLlena To gvDelphy.Rows.Count - 3
                    filaTabla = gvDelphy.Rows(i)
                    celdaTabla = filaTabla.Cells(columnaLlena)
                    tabla = CType(celdaTabla.Controls(0), HtmlTable)
                    rowHorizontal = tabla.Rows(0)
                    cellHorizontal = rowHorizontal.Cells(1)
                    valorTextBox = cellHorizontal.Controls(0)

                    If valorTextBox.Text <> "" Then
                        valorVertical += valorTextBox.Text
                    End If
                Next
            End If

            tabla = CrearTablaResultados(valorHorizontal, valorVertical)
            ' Row Rows.Count-2 is the "R" row, and its cell k shows category k's result.
            gvDelphy.Rows(gvDelphy.Rows.Count - 2).Cells(columnaLlena).Controls.Add(tabla)
            ' Rows are appended in gvRiesgos order, so index k-1 belongs to category k and to grid
            ' column k.
            ds.TblEstudioCategoria.AddTblEstudioCategoriaRow(ds.TblEstudioCategoria.NewTblEstudioCategoriaRow)
            ds.TblEstudioCategoria(columnaLlena - 1).idEstudioCategoria = CInt(lblIdCategoria.Text)
            ds.TblEstudioCategoria(columnaLlena - 1).fechaEvaluacion = Date.Now
            ds.TblEstudioCategoria(columnaLlena - 1).puntajeObtenido = valorHorizontal + valorVertical
            columnaLlena += 1
        Next

        ' Positions follow descending score through the sorted view: in the example, scores 7, 3
        ' and 5 give positions 1, 3 and 2. Equal scores get consecutive positions in view order.
        ds.TblEstudioCategoria.DefaultView.Sort = "puntajeObtenido DESC"
        Dim contador = 1
        For Each fila As DataRowView In ds.TblEstudioCategoria.DefaultView
            For Each dtl As DsDelphy.TblEstudioCategoriaRow In ds.TblEstudioCategoria
                If dtl.idEstudioCategoria = fila("idEstudioCategoria") Then
                    dtl.posicionCategoria = contador
                End If
            Next
            contador += 1
        Next

        ' The last row shows each category's position in red under its column.
        For i As Integer = 1 To gvDelphy.Rows(gvDelphy.Rows.Count - 1).Cells.Count - 1
            celdaTabla = gvDelphy.Rows(gvDelphy.Rows.Count - 1).Cells(i)
            celdaTabla.Text = ds.TblEstudioCategoria(i - 1).posicionCategoria
            celdaTabla.HorizontalAlign = HorizontalAlign.Center
            celdaTabla.ForeColor = Color.Red
        Next

        btnReporte.Enabled = (gvDelphy.Rows.Count > 0)
    End Sub

    ''' <summary>
    ''' Obtiene el Id de la categoria al que pertenece la fila o columna.
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ObtenerId(ByVal index As Integer) As Integer
        ' Both grids follow gvRiesgos row order, so a gvDelphy row index r, or column index minus
        ' one, selects the category here.
        Dim lblCategoriaId As Label = gvRiesgos.Rows(index).Cells(0).FindControl("lblIdEstudioCategoria")
        Return CInt(lblCategoriaId.Text)
    End Function

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim reporteSeleccionado As String = drpReportes.SelectedValue
        ' Values 1 and 2 choose one of the two reports; any other value does nothing. The ids come
        ' from the fields refilled in Page_Load.
        If reporteSeleccionado = 1 Then
            Response.Redirect("../Reportes/Etapa2/ReporteRangosEvaluacionDelphy.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
        ElseIf reporteSeleccionado = 2 Then
            Response.Redirect("../Reportes/Etapa2/ReporteResultadosEvaluacionDelphy.aspx?IdEmpresa=" & idEmpresa & "&IdEstudio=" & idEstudio & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

End Class
