' Stand-in for Telerik Reporting: the processing and rendering that Telerik's engine does, reduced to
' a plain HTML table. No layout engine: it raises NeedDataSource on the report (and on each chart and
' subreport, the subreport with its parameters worked out from =Parameters.X, =Fields.x or a literal),
' then writes the report's fixed text, its parameter values, the rows its handler bound and each
' chart's series items.
Imports System.Data
Imports System.Text
Imports Telerik.Reporting.Drawing

Namespace Telerik.Reporting.Processing

    Friend Module ProcesadorHtml

        ''' <summary>Procesa el reporte y devuelve su HTML.</summary>
        Friend Function Generar(ByVal definicion As Telerik.Reporting.Report) As String
            Dim html As New StringBuilder()
            Procesar(definicion, Nothing, html)
            Return html.ToString()
        End Function

        Private Sub Procesar(ByVal definicion As Telerik.Reporting.Report, ByVal valoresRecibidos As IDictionary(Of String, Object), ByVal html As StringBuilder)
            Dim reporte As New Report(definicion)
            For Each p As ReportParameter In definicion.ReportParameters
                reporte.Parameters.Fijar(p.Name, Convertir(p.Value, p.Type))
            Next
            If valoresRecibidos IsNot Nothing Then
                For Each par As KeyValuePair(Of String, Object) In valoresRecibidos
                    Dim tipo As ReportParameterType = ReportParameterType.String
                    For Each p As ReportParameter In definicion.ReportParameters
                        If String.Equals(p.Name, par.Key, StringComparison.OrdinalIgnoreCase) Then tipo = p.Type
                    Next
                    reporte.Parameters.Fijar(par.Key, Convertir(par.Value, tipo))
                Next
            End If

            ' Como en Telerik, NeedDataSource solo se produce si la definición no trae ya sus datos.
            If definicion.DataSource Is Nothing Then
                definicion.LanzarNeedDataSource(reporte)
            Else
                reporte.DataSource = definicion.DataSource
            End If
            If Not definicion.Visible Then Return

            Dim tabla As DataTable = TablaDe(reporte)
            Dim columnas As Integer = If(tabla Is Nothing, 1, Math.Max(1, tabla.Columns.Count))
            Dim primera As DataRow = If(tabla IsNot Nothing AndAlso tabla.Rows.Count > 0, tabla.Rows(0), Nothing)
            ' Groups and their Grouping expressions are not used: the report's group header and
            ' footer sections are written once, as are the page header and footer, whereas Telerik
            ' repeats them for each group and each page.
            Dim encabezados As List(Of ReportSectionBase) = Secciones(definicion, GetType(PageHeaderSection), GetType(ReportHeaderSection), GetType(GroupHeaderSection))
            Dim detalles As List(Of ReportSectionBase) = Secciones(definicion, GetType(DetailSection))

            html.Append("<table class=""reporte"" data-reporte=""").Append(Codificar(definicion.GetType().FullName)).Append(""">")

            For Each seccion As ReportSectionBase In encabezados
                EscribirTextos(seccion, columnas, html)
            Next
            For Each seccion As ReportSectionBase In detalles
                EscribirTextos(seccion, columnas, html)
            Next

            ' Parameter values and, further down, every column of the bound table are written as
            ' rows of their own; Telerik puts in its output only what the report's items show.
            For Each p As Report.ParameterValue In reporte.Parameters
                html.Append("<tr class=""parametro""><th>").Append(Codificar(p.Name)).Append("</th><td colspan=""").Append(columnas).Append(""">")
                html.Append(Codificar(Texto(p.Value))).Append("</td></tr>")
            Next

            For Each seccion As ReportSectionBase In encabezados
                EscribirElementos(seccion, reporte, primera, columnas, html)
            Next

            If tabla Is Nothing Then
                For Each seccion As ReportSectionBase In detalles
                    EscribirElementos(seccion, reporte, Nothing, columnas, html)
                Next
            Else
                html.Append("<tr class=""columnas"">")
                For Each c As DataColumn In tabla.Columns
                    html.Append("<th>").Append(Codificar(c.ColumnName)).Append("</th>")
                Next
                html.Append("</tr>")
                For Each fila As DataRow In tabla.Rows
                    html.Append("<tr class=""fila"">")
                    For Each c As DataColumn In tabla.Columns
                        html.Append("<td>").Append(Codificar(Texto(fila(c)))).Append("</td>")
                    Next
                    html.Append("</tr>")
                    For Each seccion As ReportSectionBase In detalles
                        EscribirElementos(seccion, reporte, fila, columnas, html)
                    Next
                Next
            End If

            For Each seccion As ReportSectionBase In Secciones(definicion, GetType(GroupFooterSection), GetType(ReportFooterSection), GetType(PageFooterSection))
                EscribirTextos(seccion, columnas, html)
                EscribirElementos(seccion, reporte, primera, columnas, html)
            Next

            html.Append("</table>")
        End Sub

        ''' <summary>Las secciones visibles del reporte de esos tipos, en el orden de los tipos.</summary>
        Private Function Secciones(ByVal definicion As Telerik.Reporting.Report, ByVal ParamArray tipos As Type()) As List(Of ReportSectionBase)
            Dim lista As New List(Of ReportSectionBase)
            For Each tipo As Type In tipos
                For Each item As ReportItemBase In definicion.Items
                    If item.GetType() Is tipo AndAlso item.Visible Then lista.Add(DirectCast(item, ReportSectionBase))
                Next
            Next
            Return lista
        End Function

        ''' <summary>Escribe el texto fijo (el que no es una expresión) de la sección, de arriba abajo y de izquierda a derecha.</summary>
        Private Sub EscribirTextos(ByVal seccion As ReportSectionBase, ByVal columnas As Integer, ByVal html As StringBuilder)
            Dim textos As New List(Of TextBox)
            For Each item As ReportItemBase In seccion.Items
                Dim caja As TextBox = TryCast(item, TextBox)
                ' Text boxes whose value starts with = are left out and never evaluated, unlike
                ' Telerik, which evaluates such expressions and shows their results.
                If caja IsNot Nothing AndAlso caja.Visible AndAlso Not String.IsNullOrEmpty(caja.Value) AndAlso Not caja.Value.StartsWith("=") Then
                    textos.Add(caja)
                End If
            Next
            textos.Sort(Function(a, b)
                            Dim arriba As Integer = EnCm(a.Location.Y).CompareTo(EnCm(b.Location.Y))
                            Return If(arriba <> 0, arriba, EnCm(a.Location.X).CompareTo(EnCm(b.Location.X)))
                        End Function)
            For Each caja As TextBox In textos
                html.Append("<tr class=""texto""><td colspan=""").Append(columnas).Append(""">").Append(Codificar(caja.Value)).Append("</td></tr>")
            Next
        End Sub

        ''' <summary>Procesa y escribe los subreportes y gráficos visibles de la sección para una fila (Nothing si no hay datos).</summary>
        Private Sub EscribirElementos(ByVal seccion As ReportSectionBase, ByVal reporte As Report, ByVal fila As DataRow, ByVal columnas As Integer, ByVal html As StringBuilder)
            ' Picture boxes and shapes produce no output here, though Telerik renders them.
            For Each item As ReportItemBase In seccion.Items
                If Not item.Visible Then Continue For
                Dim sub1 As SubReport = TryCast(item, SubReport)
                If sub1 IsNot Nothing AndAlso sub1.ReportSource IsNot Nothing Then
                    Dim valores As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For Each p As Parameter In sub1.Parameters
                        valores(p.Name) = Evaluar(p.Value, reporte, fila)
                    Next
                    html.Append("<tr class=""subreporte""><td colspan=""").Append(columnas).Append(""">")
                    Procesar(sub1.ReportSource, valores, html)
                    html.Append("</td></tr>")
                End If
                Dim grafico As Telerik.Reporting.Chart = TryCast(item, Telerik.Reporting.Chart)
                If grafico IsNot Nothing Then
                    grafico.LanzarNeedDataSource(New Chart(grafico, reporte))
                    html.Append("<tr class=""grafico""><td colspan=""").Append(columnas).Append(""">")
                    EscribirGrafico(grafico, html)
                    html.Append("</td></tr>")
                End If
            Next
        End Sub

        ''' <summary>Una tabla por gráfico: por cada serie, su nombre y sus puntos con el rótulo del eje X del mismo orden.</summary>
        Private Sub EscribirGrafico(ByVal grafico As Telerik.Reporting.Chart, ByVal html As StringBuilder)
            Dim rotulos As List(Of String) = grafico.PlotArea.XAxis.Items
            html.Append("<table class=""grafico"" data-grafico=""").Append(Codificar(grafico.Name)).Append(""">")
            For Each serie As Charting.ChartSeries In grafico.Series
                html.Append("<tr class=""serie""><th colspan=""3"">").Append(Codificar(serie.Name)).Append("</th></tr>")
                For i As Integer = 0 To serie.Items.Count - 1
                    Dim punto As Charting.ChartSeriesItem = serie.Items(i)
                    html.Append("<tr class=""punto""><td>").Append(Codificar(If(i < rotulos.Count, rotulos(i), ""))).Append("</td>")
                    html.Append("<td>").Append(Codificar(Texto(punto.YValue))).Append("</td>")
                    If serie.Type = Charting.ChartSeriesType.Gantt Then html.Append("<td>").Append(Codificar(Texto(punto.YValue2))).Append("</td>")
                    html.Append("</tr>")
                Next
            Next
            html.Append("</table>")
        End Sub

        ''' <summary>Valor de un parámetro de subreporte: =Parameters.X, =Fields.x, un literal ="texto" o numérico, o el texto tal cual.</summary>
        Private Function Evaluar(ByVal expresion As String, ByVal reporte As Report, ByVal fila As DataRow) As Object
            ' Only these forms are understood. Telerik's expression language also has functions,
            ' operators and other objects; here those end in NotSupportedException.
            If expresion Is Nothing OrElse Not expresion.StartsWith("=") Then Return expresion
            Dim e As String = expresion.Substring(1).Trim()
            If e.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase) Then
                Return reporte.Parameters(e.Substring("Parameters.".Length)).Value
            End If
            If e.StartsWith("Fields.", StringComparison.OrdinalIgnoreCase) Then
                Dim campo As String = e.Substring("Fields.".Length)
                If fila Is Nothing OrElse Not fila.Table.Columns.Contains(campo) Then Return Nothing
                Return If(IsDBNull(fila(campo)), Nothing, fila(campo))
            End If
            If e.Length >= 2 AndAlso e.StartsWith("""") AndAlso e.EndsWith("""") Then
                Return e.Substring(1, e.Length - 2).Replace("""""", """")
            End If
            Dim entero As Integer
            If Integer.TryParse(e, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, entero) Then Return entero
            Dim real As Double
            If Double.TryParse(e, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, real) Then Return real
            Throw New NotSupportedException("Expresión no soportada en un parámetro de subreporte: " & expresion)
        End Function

        ''' <summary>Lleva el valor al tipo declarado del parámetro; un parámetro de texto guarda el valor tal como llega.</summary>
        Private Function Convertir(ByVal valor As Object, ByVal tipo As ReportParameterType) As Object
            If valor Is Nothing OrElse IsDBNull(valor) Then Return Nothing
            If TypeOf valor Is String AndAlso CStr(valor) = "" AndAlso tipo <> ReportParameterType.String Then Return Nothing
            Select Case tipo
                Case ReportParameterType.Integer
                    Return Convert.ToInt32(valor, Globalization.CultureInfo.CurrentCulture)
                Case ReportParameterType.DateTime
                    Return Convert.ToDateTime(valor, Globalization.CultureInfo.CurrentCulture)
                Case ReportParameterType.Boolean
                    Return Convert.ToBoolean(valor, Globalization.CultureInfo.CurrentCulture)
                Case Else
                    Return valor
            End Select
        End Function

        ''' <summary>La tabla que el manejador de NeedDataSource dejó en el reporte procesado, o Nothing.</summary>
        Private Function TablaDe(ByVal reporte As Report) As DataTable
            ' Only a DataTable, DataView or DataSet gives rows here. Telerik also binds lists,
            ' other enumerable sources and its data source components, and those leave this report
            ' without rows.
            Dim fuente As Object = reporte.DataSource
            If TypeOf fuente Is DataTable Then Return DirectCast(fuente, DataTable)
            If TypeOf fuente Is DataView Then Return DirectCast(fuente, DataView).ToTable()
            Dim conjunto As DataSet = TryCast(fuente, DataSet)
            If conjunto IsNot Nothing Then
                If Not String.IsNullOrEmpty(reporte.DataMember) AndAlso conjunto.Tables.Contains(reporte.DataMember) Then Return conjunto.Tables(reporte.DataMember)
                If conjunto.Tables.Count > 0 Then Return conjunto.Tables(0)
            End If
            Return Nothing
        End Function

        Private Function EnCm(ByVal medida As Unit) As Double
            Select Case medida.Type
                Case UnitType.Inch
                    Return medida.Value * 2.54
                Case UnitType.Point
                    Return medida.Value * 2.54 / 72
                Case Else
                    Return medida.Value
            End Select
        End Function

        Private Function Texto(ByVal valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
            Return Convert.ToString(valor, Globalization.CultureInfo.CurrentCulture)
        End Function

        ''' <summary>Escapa los caracteres que el HTML reserva; los acentos quedan como están.</summary>
        Private Function Codificar(ByVal texto As String) As String
            If texto Is Nothing Then Return ""
            Return texto.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace(ChrW(34), "&quot;")
        End Function

    End Module

End Namespace
