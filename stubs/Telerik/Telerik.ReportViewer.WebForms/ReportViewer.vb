' Stand-in for Telerik's web ReportViewer (Telerik.ReportViewer.WebForms.ReportViewer): a WebForms
' control that shows its report as a plain HTML table (see Telerik.Reporting's ProcesadorHtml) and, as
' Telerik's viewer does, keeps the report it showed (in the session) for the page's postbacks.
Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Namespace Telerik.ReportViewer.WebForms

    Public Class ReportViewer
        Inherits WebControl

        ''' <summary>El reporte que se muestra; en el marcado se da por nombre de tipo (Report="Espacio.Clase, Ensamblado").</summary>
        <TypeConverter(GetType(ConvertidorReporte))>
        Public Property Report As IReportDocument

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        ''' <summary>La entrada de la sesión con el reporte de este visor en esta dirección (página y consulta).</summary>
        Private ReadOnly Property Clave As String
            Get
                Return "ReportViewer|" & Page.Request.RawUrl & "|" & UniqueID
            End Get
        End Property

        ''' <summary>En un postback de la página vuelve el reporte que se mostró, antes de que el código de la página lo use.</summary>
        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            MyBase.OnInit(e)
            If Page.IsPostBack AndAlso Page.Session(Clave) IsNot Nothing Then Report = Page.Session(Clave)
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim reporte As Telerik.Reporting.Report = TryCast(Report, Telerik.Reporting.Report)
            If Page IsNot Nothing Then Page.Session(Clave) = Report
            If reporte Is Nothing Then Return
            ' Los manejadores de NeedDataSource de los gráficos les añaden series y rótulos en cada generación;
            ' después vuelven a tener los de antes, para que el reporte guardado se genere igual en un postback.
            Dim devolver As New List(Of Action)
            Graficos(reporte, devolver)
            writer.Write(Telerik.Reporting.Processing.ProcesadorHtml.Generar(reporte))
            devolver.ForEach(Sub(a) a())
        End Sub

        ''' <summary>Por cada gráfico del elemento (y de sus subreportes), lo que lo deja con las series y rótulos del eje X que tiene ahora.</summary>
        Private Shared Sub Graficos(ByVal elemento As ReportItemBase, ByVal devolver As List(Of Action))
            Dim grafico As Chart = TryCast(elemento, Chart)
            If grafico IsNot Nothing Then
                Dim series As New List(Of Charting.ChartSeries)(grafico.Series), rotulos As New List(Of String)(grafico.PlotArea.XAxis.Items)
                devolver.Add(Sub()
                                 grafico.Series.Clear()
                                 series.ForEach(AddressOf grafico.Series.Add)
                                 grafico.PlotArea.XAxis.Items.Clear()
                                 grafico.PlotArea.XAxis.Items.AddRange(rotulos)
                             End Sub)
            End If
            Dim subreporte As SubReport = TryCast(elemento, SubReport)
            If subreporte IsNot Nothing AndAlso subreporte.ReportSource IsNot Nothing Then Graficos(subreporte.ReportSource, devolver)
            For Each hijo As ReportItemBase In elemento.Items
                Graficos(hijo, devolver)
            Next
        End Sub

        ''' <summary>Crea el reporte a partir del nombre de su tipo, y se lo describe al compilador de páginas como New Clase().</summary>
        Public Class ConvertidorReporte
            Inherits TypeConverter

            Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
                Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
            End Function

            Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
                Dim nombre As String = TryCast(value, String)
                If nombre Is Nothing Then Return MyBase.ConvertFrom(context, culture, value)
                If nombre.Trim() = "" Then Return Nothing
                Return Activator.CreateInstance(BuscarTipo(nombre.Trim()))
            End Function

            Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
                Return destinationType Is GetType(InstanceDescriptor) OrElse MyBase.CanConvertTo(context, destinationType)
            End Function

            Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
                If destinationType Is GetType(InstanceDescriptor) AndAlso value IsNot Nothing Then
                    Return New InstanceDescriptor(value.GetType().GetConstructor(Type.EmptyTypes), Nothing)
                End If
                Return MyBase.ConvertTo(context, culture, value, destinationType)
            End Function

            ''' <summary>El tipo por su nombre calificado con ensamblado, o por su nombre completo en los ensamblados cargados.</summary>
            Private Shared Function BuscarTipo(ByVal nombre As String) As Type
                Dim tipo As Type = Type.GetType(nombre, False, True)
                If tipo IsNot Nothing Then Return tipo
                For Each ensamblado As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                    tipo = ensamblado.GetType(nombre, False, True)
                    If tipo IsNot Nothing Then Return tipo
                Next
                Throw New TypeLoadException("No se encuentra el reporte '" & nombre & "'.")
            End Function
        End Class

    End Class

End Namespace
