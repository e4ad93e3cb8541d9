Partial Public Class ReporteRiesgoInherentePorCategoriaRiesgo

    '''<summary>
    '''rvReporteRiesgoInherentePorCategoriaRiesgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteRiesgoInherentePorCategoriaRiesgo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
