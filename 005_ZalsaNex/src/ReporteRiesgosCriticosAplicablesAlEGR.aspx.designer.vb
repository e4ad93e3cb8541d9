Partial Public Class ReporteRiesgosCriticosAplicablesAlEGR

    '''<summary>
    '''rvReporteRiesgosCriticosAplicablesAlEGR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteRiesgosCriticosAplicablesAlEGR As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
