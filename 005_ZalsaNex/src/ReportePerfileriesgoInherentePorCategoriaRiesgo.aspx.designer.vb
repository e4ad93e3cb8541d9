Partial Public Class ReportePerfileriesgoInherentePorCategoriaRiesgo

    '''<summary>
    '''rvReportePerfileriesgoInherentePorCategoriaRiesgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReportePerfileriesgoInherentePorCategoriaRiesgo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
