Partial Public Class ReportePerfileriesgoInherentePorEscenarioNivel3

    '''<summary>
    '''rvReportePerfileriesgoInherentePorEscenarioNivel3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReportePerfileriesgoInherentePorEscenarioNivel3 As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
