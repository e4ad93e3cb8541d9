' Stand-in for Telerik Reporting: the report items (Telerik.Reporting.ReportItemBase and what derives from it).
Imports Telerik.Reporting.Drawing

Namespace Telerik.Reporting

    Public MustInherit Class ReportItemBase
        Private _items As ItemCollection

        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        Public Property Style As New Style()

        ''' <summary>El elemento que contiene a este (sección o reporte); Nothing si no está en ninguno.</summary>
        Friend Property Contenedor As ReportItemBase

        ''' <summary>El reporte que contiene al elemento; un reporte es su propio reporte.</summary>
        Public ReadOnly Property Report As Report
            Get
                Dim elemento As ReportItemBase = Me
                While elemento IsNot Nothing AndAlso Not TypeOf elemento Is Report
                    elemento = elemento.Contenedor
                End While
                Return CType(elemento, Report)
            End Get
        End Property

        Public ReadOnly Property Items() As ItemCollection
            Get
                If _items Is Nothing Then _items = New ItemCollection(Me)
                Return _items
            End Get
        End Property

        Public Class ItemCollection
            Inherits Collection(Of ReportItemBase)

            Private ReadOnly _dueno As ReportItemBase

            Friend Sub New(ByVal dueno As ReportItemBase)
                _dueno = dueno
            End Sub

            Public Sub AddRange(ByVal items As ReportItemBase())
                For Each item As ReportItemBase In items
                    Add(item)
                Next
            End Sub

            ''' <summary>Quita el primer elemento que tiene ese nombre; no hace nada si no hay ninguno.</summary>
            Public Sub RemoveByKey(ByVal key As String)
                For i As Integer = 0 To Count - 1
                    If String.Equals(Me(i).Name, key, StringComparison.OrdinalIgnoreCase) Then
                        RemoveAt(i)
                        Return
                    End If
                Next
            End Sub

            Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ReportItemBase)
                item.Contenedor = _dueno
                MyBase.InsertItem(index, item)
            End Sub

            Protected Overrides Sub RemoveItem(ByVal index As Integer)
                Me(index).Contenedor = Nothing
                MyBase.RemoveItem(index)
            End Sub
        End Class
    End Class

    Public MustInherit Class ReportItem
        Inherits ReportItemBase

        Public Property Location As PointU
        Public Property Size As SizeU
    End Class

    Public Class TextBox
        Inherits ReportItem

        ''' <summary>Texto fijo, o expresión si empieza con "=".</summary>
        Public Property Value As String = ""
        Public Property Format As String = ""
        Public Property StyleName As String = ""
        Public Property CanGrow As Boolean
        Public Property CanShrink As Boolean
        Public Property Angle As Double
    End Class

    Public Class PictureBox
        Inherits ReportItem

        ''' <summary>Imagen, ruta de la imagen o expresión.</summary>
        Public Property Value As Object
        Public Property Sizing As ImageSizeMode
    End Class

    Public Class Shape
        Inherits ReportItem

        Public Property ShapeType As Shapes.LineShape
    End Class

    Public Class Parameter
        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        ''' <summary>Valor fijo o expresión (=Parameters.X, =Fields.x o un literal).</summary>
        Public Property Value As String
    End Class

    Public Class SubReport
        Inherits ReportItem

        Public Property ReportSource As Report
        Public Property KeepTogether As Boolean
        Public ReadOnly Property Parameters As New Collection(Of Parameter)
    End Class

End Namespace
