' Stand-in for Telerik's web ReportViewer (Telerik.ReportViewer.WebForms.ReportViewer): a WebForms
' control that shows its report as a plain HTML table (see Telerik.Reporting's ProcesadorHtml).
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

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim reporte As Telerik.Reporting.Report = TryCast(Report, Telerik.Reporting.Report)
            If reporte IsNot Nothing Then writer.Write(Telerik.Reporting.Processing.ProcesadorHtml.Generar(reporte))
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
