' Stand-in for Telerik Reporting: Telerik.Reporting.Report (the report definition), its parameters,
' page settings and IReportDocument.
Imports Telerik.Reporting.Drawing

Namespace Telerik.Reporting

    ''' <summary>Lo que un visor muestra: un reporte.</summary>
    Public Interface IReportDocument
    End Interface

    ''' <summary>
    ''' Only four kinds are declared; Telerik's ReportParameterType also has Float, so a parameter
    ''' of that kind cannot be declared here.
    ''' </summary>
    Public Enum ReportParameterType
        [String]
        [Integer]
        [DateTime]
        [Boolean]
    End Enum

    Public Class ReportParameter
        Public Property Name As String = ""
        Public Property Type As ReportParameterType
        Public Property Value As Object
    End Class

    Public Class Report
        Inherits ReportItemBase
        Implements IReportDocument, System.ComponentModel.ISupportInitialize

        ''' <summary>Se produce cuando el procesamiento necesita los datos; el sender es el Processing.Report.</summary>
        Public Event NeedDataSource As EventHandler

        Public Property DataSource As Object
        Public Property Width As Unit
        Public ReadOnly Property Groups As New GroupCollection()
        Public ReadOnly Property PageSettings As New PageSettingsData()
        Public ReadOnly Property ReportParameters As New ReportParameterCollection()

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Friend Sub LanzarNeedDataSource(ByVal reporteProcesado As Processing.Report)
            RaiseEvent NeedDataSource(reporteProcesado, EventArgs.Empty)
        End Sub

        Public Class GroupCollection
            Inherits Collection(Of Group)

            Public Sub AddRange(ByVal groups As Group())
                For Each g As Group In groups
                    Add(g)
                Next
            End Sub
        End Class

        Public Class ReportParameterCollection
            Inherits Collection(Of ReportParameter)

            ''' <summary>El parámetro declarado con ese nombre (sin distinguir mayúsculas).</summary>
            Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportParameter
                Get
                    For Each p As ReportParameter In Me
                        If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) Then Return p
                    Next
                    Throw New KeyNotFoundException("El reporte no declara el parámetro '" & name & "'.")
                End Get
            End Property
        End Class

        Public Class PageSettingsData
            Public Property Landscape As Boolean
            Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
            Public ReadOnly Property Margins As New MarginsU()
        End Class

        Public Class MarginsU
            Public Property Top As Unit
            Public Property Bottom As Unit
            Public Property Left As Unit
            Public Property Right As Unit
        End Class
    End Class

End Namespace
