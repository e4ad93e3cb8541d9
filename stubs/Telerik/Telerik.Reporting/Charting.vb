' Stand-in for Telerik Reporting: the legacy chart's series and appearance (Telerik.Reporting.Charting
' and Telerik.Reporting.Charting.Styles).
Imports System.Drawing
Imports Telerik.Reporting.Charting.Styles

Namespace Telerik.Reporting.Charting.Styles

    ''' <summary>Medida de un margen o relleno del gráfico: porcentaje ("10%") o píxeles ("10px").</summary>
    <System.ComponentModel.TypeConverter(GetType(Unit.ConvertidorUnidad))>
    Public Class Unit
        Public Sub New(ByVal value As Single, ByVal porcentaje As Boolean)
            Me.Value = value
            Me.EsPorcentaje = porcentaje
        End Sub

        Public ReadOnly Property Value As Single
        Public ReadOnly Property EsPorcentaje As Boolean

        Public Shared Function Percentage(ByVal value As Integer) As Unit
            Return New Unit(value, True)
        End Function

        Public Shared Function Parse(ByVal texto As String) As Unit
            Dim t As String = texto.Trim().ToLowerInvariant()
            Dim porcentaje As Boolean = t.EndsWith("%")
            t = t.TrimEnd("%"c, "p"c, "x"c).Trim()
            Return New Unit(Single.Parse(t, Globalization.CultureInfo.InvariantCulture), porcentaje)
        End Function

        Public Overrides Function ToString() As String
            Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & If(EsPorcentaje, "%", "px")
        End Function

        ''' <summary>Lee la unidad desde texto (así la guardan los .resx de los reportes).</summary>
        Public Class ConvertidorUnidad
            Inherits System.ComponentModel.TypeConverter

            Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
                Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
            End Function

            Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
                If TypeOf value Is String Then Return Unit.Parse(CStr(value))
                Return MyBase.ConvertFrom(context, culture, value)
            End Function
        End Class
    End Class

    Public Class ChartMargins
        Public Property Top As Unit
        Public Property Bottom As Unit
        Public Property Left As Unit
        Public Property Right As Unit
    End Class

    Public Class ChartMarginsTitle
        Inherits ChartMargins
    End Class

    Public Class ChartPaddings
        Inherits ChartMargins
    End Class

    Public Enum CornerType
        Normal
        Round
        Rounded
        Cut
        Line
        Sharp
        Square
        Straight
    End Enum

    Public Class Corners
        Public Property TopLeft As CornerType
        Public Property TopRight As CornerType
        Public Property BottomLeft As CornerType
        Public Property BottomRight As CornerType
        Public Property RoundSize As Integer
    End Class

    Public Enum FillType
        Solid
        Gradient
    End Enum

    Public Class FillStyle
        Public Property FillType As FillType
        Public Property MainColor As Color
        Public Property SecondColor As Color
        Public Property GammaCorrection As Boolean = True
    End Class

    Public Class StyleTick
        Public Property Width As Single
    End Class

    <Flags()>
    Public Enum AlignedPositions
        None = 0
        Center = 1
        Left = 2
        Right = 4
        Top = 8
        Bottom = 16
        TopLeft = Top Or Left
        TopRight = Top Or Right
        RightTop = TopRight
        BottomLeft = Bottom Or Left
        BottomRight = Bottom Or Right
        BottomCenter = Bottom Or Center
        InsideCenter = 32
        [Default] = 64
    End Enum

    Public Enum ChartAxisVisibility
        Auto
        Show
        [True]
        Visible
    End Enum

    Public Enum ChartAxisLayoutMode
        Normal
        Inside
    End Enum

    Public Enum ChartValueFormat
        General
        Percent
        ShortDate
    End Enum

    ''' <summary>Apariencia de las etiquetas de los puntos de una serie.</summary>
    Public Class StyleSeriesItemLabel
        Public Enum ItemLabelLocation
            Auto
            Best
            BestFit
            Center
            Ends
            InBarBegin
            Inside
            Outside
            OutsideEnd
            LabelLocationOutsideEnd
        End Enum

        Public Property LabelLocation As ItemLabelLocation
        Public Property Visible As Boolean = True
        Public ReadOnly Property Position As New ChartBaseLabel.Posicion()
    End Class

End Namespace

Namespace Telerik.Reporting.Charting

    ''' <summary>
    ''' Only bar, stacked bar, pie and Gantt series are listed in this stub, while Telerik's legacy
    ''' chart ChartSeriesType also has line, area, point and other series types.
    ''' </summary>
    Public Enum ChartSeriesType
        Bar
        StackedBar
        Pie
        Gantt
    End Enum

    Public Enum ChartSeriesOrientation
        Vertical
        Horizontal
    End Enum

    Public Enum ChartSeriesLegendDisplayMode
        SeriesName
        ShowAllItemsForSingleSeries
    End Enum

    Public Enum ChartYAxisMode
        Normal
        Extended
    End Enum

    ''' <summary>Una etiqueta del gráfico que se puede ocultar; sus clases anidadas son las piezas de apariencia.</summary>
    Public Class ChartBaseLabel
        Public Property Visible As Boolean = True

        Public Class PropiedadesTexto
            Public Property Color As Color
            Public Property Font As Font
        End Class

        Public Class AparienciaTexto
            Public ReadOnly Property TextProperties As New PropiedadesTexto()
        End Class

        Public Class BloqueTexto
            Public Property Text As String = ""
            Public ReadOnly Property Appearance As New AparienciaTexto()
        End Class

        Public Class Borde
            Public Property Color As Color
            Public Property Width As Single
        End Class

        Public Class Posicion
            Public Property AlignedPosition As AlignedPositions
            Public Property Auto As Boolean = True
            Public Property X As Single
            Public Property Y As Single
        End Class

        Public Class Dimensiones
            Public Property Margins As New ChartMargins()
            Public Property Paddings As New ChartPaddings()
        End Class

        Public Class Lineas
            Public Property Color As Color
            Public Property Width As Single
        End Class

        Public Class Visibilidad
            Public Property Visible As Boolean = True
        End Class
    End Class

    ''' <summary>Etiqueta con posición y dimensiones propias (el título y la leyenda del gráfico).</summary>
    Public Class ExtendedLabel
        Inherits ChartBaseLabel

        Public ReadOnly Property Appearance As New AparienciaEtiqueta()
        Public ReadOnly Property TextBlock As New BloqueTexto()

        Public Class AparienciaEtiqueta
            Public Property Visible As Boolean = True
            Public ReadOnly Property Border As New Borde()
            Public ReadOnly Property Dimensions As New Dimensiones()
            Public ReadOnly Property Position As New Posicion()
            Public ReadOnly Property ItemTextAppearance As New AparienciaTexto()
        End Class
    End Class

    Public Class ChartSeriesItem
        Public Property YValue As Double
        ''' <summary>Segundo valor (el inicio de una barra de Gantt).</summary>
        Public Property YValue2 As Double
        Public ReadOnly Property Appearance As New AparienciaPunto()

        Public Class AparienciaPunto
            Public ReadOnly Property FillStyle As New FillStyle()
        End Class
    End Class

    Public Class ChartSeries
        Public Property Name As String = ""
        Public Property Type As ChartSeriesType
        ''' <summary>Columna de los datos que da el texto de cada punto.</summary>
        Public Property DataLabelsColumn As String = ""
        Public ReadOnly Property Items As New Collection(Of ChartSeriesItem)
        Public ReadOnly Property Appearance As New AparienciaSerie()

        Public Sub AddItem(ByVal item As ChartSeriesItem)
            Items.Add(item)
        End Sub

        Public Sub AddItem(ByVal value As Double)
            Items.Add(New ChartSeriesItem With {.YValue = value})
        End Sub

        Public Class AparienciaSerie
            Public Property BarWidthPercent As Integer = 100
            Public Property LegendDisplayMode As ChartSeriesLegendDisplayMode
            Public ReadOnly Property FillStyle As New FillStyle()
            Public ReadOnly Property LabelAppearance As New StyleSeriesItemLabel()
            Public ReadOnly Property PointMark As New ChartBaseLabel.Visibilidad()
            Public ReadOnly Property TextAppearance As New ChartBaseLabel.AparienciaTexto()
        End Class
    End Class

End Namespace
