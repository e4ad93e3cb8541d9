Partial Public Class ReportePerfileriesgoInherentePorEscenario

    '''<summary>
    '''rvReportePerfileriesgoInherentePorEscenario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReportePerfileriesgoInherentePorEscenario As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
