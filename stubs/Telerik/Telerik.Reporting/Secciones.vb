' Stand-in for Telerik Reporting: the report sections, groups and Telerik.Reporting.Data.Grouping.
Imports Telerik.Reporting.Drawing

Namespace Telerik.Reporting

    ''' <summary>
    ''' Only None and After exist here; Telerik's PageBreak also has Before and BeforeAndAfter.
    ''' </summary>
    Public Enum PageBreak
        None
        After
    End Enum

    Public Enum GroupKeepTogether
        None
        FirstDetail
    End Enum

    Public MustInherit Class ReportSectionBase
        Inherits ReportItemBase

        Public Property Height As Unit
        Public Property KeepTogether As Boolean
    End Class

    Public Class DetailSection
        Inherits ReportSectionBase

        Public Property PageBreak As PageBreak
    End Class

    Public Class PageHeaderSection
        Inherits ReportSectionBase

        Public Property PrintOnLastPage As Boolean = True
    End Class

    Public Class PageFooterSection
        Inherits ReportSectionBase
    End Class

    Public Class ReportHeaderSection
        Inherits ReportSectionBase
    End Class

    Public Class ReportFooterSection
        Inherits ReportSectionBase

        Public Property PageBreak As PageBreak
    End Class

    Public Class GroupHeaderSection
        Inherits ReportSectionBase

        Public Property PrintOnEveryPage As Boolean
    End Class

    Public Class GroupFooterSection
        Inherits ReportSectionBase

        Public Property PrintOnEveryPage As Boolean
    End Class

    Public Class Group
        Public Property Name As String = ""
        Public Property GroupHeader As GroupHeaderSection
        Public Property GroupFooter As GroupFooterSection
        Public Property GroupKeepTogether As GroupKeepTogether
        Public ReadOnly Property Grouping As New GroupingCollection()

        Public Class GroupingCollection
            Inherits Collection(Of Data.Grouping)

            Public Sub AddRange(ByVal groupings As Data.Grouping())
                For Each g As Data.Grouping In groupings
                    Add(g)
                Next
            End Sub
        End Class
    End Class

End Namespace

Namespace Telerik.Reporting.Data

    Public Class Grouping
        Public Sub New(ByVal expression As String)
            Me.Expression = expression
        End Sub

        Public ReadOnly Property Expression As String
    End Class

End Namespace
