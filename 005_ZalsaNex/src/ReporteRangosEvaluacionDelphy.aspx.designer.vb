Partial Public Class ReporteRangosEvaluacionDelphy

    '''<summary>
    '''rvReporteRangosEvaluacionDelphy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteRangosEvaluacionDelphy As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
