Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Título de la sección de hallazgos y recomendaciones en los informes de control interno.
''' </summary>
Partial Public Class SubReporteTituloHallazgosyRecomendaciones
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared Function HallazgosyRecomendaciones() As String
        Return My.Resources.Idioma.HallazgosyrecomendacionesCI
    End Function

End Class
