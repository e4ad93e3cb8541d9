' Stand-in for Telerik Reporting: Telerik.Reporting.Drawing (units, points, sizes, styles, line shapes).
Namespace Telerik.Reporting.Drawing

    ''' <summary>
    ''' Only centimetres, inches and points exist in this stub, while Telerik's UnitType also has
    ''' pixels, millimetres and other units.
    ''' </summary>
    Public Enum UnitType
        Cm
        Inch
        Point
        Pt = Point
    End Enum

    ''' <summary>
    ''' This stub holds only a value and its unit, with no parsing, arithmetic or conversion between
    ''' units, all of which Telerik's Drawing.Unit offers.
    ''' </summary>
    Public Structure Unit
        Private ReadOnly _valor As Double
        Private ReadOnly _tipo As UnitType

        Public Sub New(ByVal value As Double, ByVal type As UnitType)
            _valor = value
            _tipo = type
        End Sub

        Public ReadOnly Property Value() As Double
            Get
                Return _valor
            End Get
        End Property

        Public ReadOnly Property Type() As UnitType
            Get
                Return _tipo
            End Get
        End Property

        Public Shared Function Cm(ByVal value As Double) As Unit
            Return New Unit(value, UnitType.Cm)
        End Function

        Public Shared Function Point(ByVal value As Double) As Unit
            Return New Unit(value, UnitType.Point)
        End Function

        Public Overrides Function ToString() As String
            Dim sufijo As String = If(_tipo = UnitType.Cm, "cm", If(_tipo = UnitType.Inch, "in", "pt"))
            Return _valor.ToString(Globalization.CultureInfo.InvariantCulture) & sufijo
        End Function
    End Structure

    Public Structure PointU
        Public X As Unit
        Public Y As Unit

        Public Sub New(ByVal x As Unit, ByVal y As Unit)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    Public Structure SizeU
        Public Width As Unit
        Public Height As Unit

        Public Sub New(ByVal width As Unit, ByVal height As Unit)
            Me.Width = width
            Me.Height = height
        End Sub
    End Structure

    Public Enum HorizontalAlign
        General
        Left
        Center
        Right
        Justify
    End Enum

    Public Enum VerticalAlign
        Top
        Middle
    End Enum

    Public Enum BorderType
        None
        Solid
        Dashed
        Dotted
        Dot
        [Double]
        Outset
    End Enum

    Public Enum BackgroundRepeat
        Repeat
        RepeatX
        NoRepeat
        None
    End Enum

    Public Enum LineStyle
        Solid
    End Enum

    Public Enum ImageSizeMode
        Stretch
    End Enum

    Public Class Font
        Public Property Name As String = "Arial"
        Public Property Size As Unit = New Unit(10, UnitType.Point)
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
        Public Property Strikeout As Boolean
    End Class

    Public Class BorderStyle
        Public Property [Default] As BorderType
        Public Property Top As BorderType
        Public Property Bottom As BorderType
        Public Property Right As BorderType
    End Class

    Public Class BackgroundImage
        Public Property ImageData As System.Drawing.Image
        Public Property Repeat As BackgroundRepeat
    End Class

    Public Class Style
        Public Property Visible As Boolean = True
        Public Property Color As System.Drawing.Color
        Public Property BackgroundColor As System.Drawing.Color
        Public Property Font As New Font()
        Public Property BorderStyle As New BorderStyle()
        Public Property BackgroundImage As New BackgroundImage()
        Public Property TextAlign As HorizontalAlign
        Public Property VerticalAlign As VerticalAlign
        Public Property LineStyle As LineStyle
        Public Property LineWidth As Unit
    End Class

End Namespace

Namespace Telerik.Reporting.Drawing.Shapes

    Public Enum LineDirection
        EW
        [In]
    End Enum

    Public Class LineShape
        Public Sub New(ByVal direction As LineDirection)
            Me.Direction = direction
        End Sub

        Public ReadOnly Property Direction As LineDirection
    End Class

End Namespace
