' Stand-in for Telerik Reporting: Telerik.Reporting.Chart, the legacy chart item, with its plot area,
' axes and series.
Imports System.Drawing
Imports Telerik.Reporting.Charting
Imports Telerik.Reporting.Charting.Styles

Namespace Telerik.Reporting

    Public Class Chart
        Inherits ReportItem

        ''' <summary>Se produce cuando el gráfico necesita sus series; el sender es el Processing.Chart.</summary>
        Public Event NeedDataSource As EventHandler

        Public Property BitmapResolution As Single = 96
        Public Property ImageFormat As System.Drawing.Imaging.ImageFormat
        Public Property IntelligentLabelsEnabled As Boolean
        Public Property SeriesOrientation As ChartSeriesOrientation
        Public ReadOnly Property Appearance As New AparienciaGrafico()
        Public ReadOnly Property ChartTitle As New ExtendedLabel()
        Public ReadOnly Property Legend As New ExtendedLabel()
        Public ReadOnly Property PlotArea As New AreaGrafico()
        Public ReadOnly Property Series As New SeriesCollection()

        Friend Sub LanzarNeedDataSource(ByVal graficoProcesado As Processing.Chart)
            RaiseEvent NeedDataSource(graficoProcesado, EventArgs.Empty)
        End Sub

        Public Class AparienciaGrafico
            Public ReadOnly Property Border As New ChartBaseLabel.Borde()
            Public ReadOnly Property Dimensions As New ChartBaseLabel.Dimensiones()
        End Class

        Public Class SeriesCollection
            Inherits Collection(Of ChartSeries)
        End Class

        Public Class AreaGrafico
            Public ReadOnly Property Appearance As New AparienciaArea()
            Public ReadOnly Property EmptySeriesMessage As New MensajeSinSeries()
            Public ReadOnly Property XAxis As New Eje()
            Public ReadOnly Property YAxis As New Eje()
            Public ReadOnly Property YAxis2 As New Eje()
        End Class

        Public Class AparienciaArea
            Public Property Corners As New Corners()
            Public ReadOnly Property Border As New ChartBaseLabel.Borde()
            Public ReadOnly Property Dimensions As New ChartBaseLabel.Dimensiones()
            Public ReadOnly Property FillStyle As New FillStyle()
            Public ReadOnly Property Position As New ChartBaseLabel.Posicion()
        End Class

        Public Class MensajeSinSeries
            Public Property Visible As Boolean = True
            Public ReadOnly Property Appearance As New ChartBaseLabel.Visibilidad()
        End Class

        ''' <summary>Un eje; el eje X lleva además los rótulos de los puntos, en el orden de los puntos.</summary>
        Public Class Eje
            Public Property AutoScale As Boolean = True
            Public Property IsZeroBased As Boolean = True
            Public Property AxisMode As ChartYAxisMode
            Public Property LayoutMode As ChartAxisLayoutMode
            Public Property Visible As ChartAxisVisibility
            Public ReadOnly Property Appearance As New AparienciaEje()
            Public ReadOnly Property AxisLabel As New RotuloEje()
            Public ReadOnly Property TextAppearance As New ChartBaseLabel.AparienciaTexto()
            ''' <summary>
            ''' Axis items are plain strings here, and AddItem only appends the label; in Telerik
            ''' the axis items are ChartAxisItem objects with their own appearance.
            ''' </summary>
            Public ReadOnly Property Items As New List(Of String)

            Public Sub AddItem(ByVal label As String)
                Items.Add(label)
            End Sub

            Public Sub Clear()
                Items.Clear()
            End Sub
        End Class

        Public Class AparienciaEje
            Public Property ValueFormat As ChartValueFormat
            Public Property CustomFormat As String = ""
            Public ReadOnly Property LabelAppearance As New AparienciaRotulos()
            Public ReadOnly Property MajorGridLines As New ChartBaseLabel.Lineas()
            Public ReadOnly Property MinorGridLines As New ChartBaseLabel.Lineas()
            Public ReadOnly Property MinorTick As New StyleTick()
            Public ReadOnly Property TextAppearance As New ChartBaseLabel.AparienciaTexto()
        End Class

        Public Class AparienciaRotulos
            Public Property RotationAngle As Single
            Public ReadOnly Property Position As New ChartBaseLabel.Posicion()
        End Class

        Public Class RotuloEje
            Public ReadOnly Property Appearance As New AparienciaRotuloEje()
            Public ReadOnly Property TextBlock As New ChartBaseLabel.BloqueTexto()
        End Class

        Public Class AparienciaRotuloEje
            Public Property Corners As New Corners()
            Public ReadOnly Property Border As New ChartBaseLabel.Borde()
        End Class
    End Class

End Namespace
