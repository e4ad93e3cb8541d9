Partial Public Class ReportePerfileriesgoInherentePorCategoriaRiesgoNivel2

    '''<summary>
    '''rvReportePerfileriesgoInherentePorCategoriaRiesgoNivel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReportePerfileriesgoInherentePorCategoriaRiesgoNivel2 As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
