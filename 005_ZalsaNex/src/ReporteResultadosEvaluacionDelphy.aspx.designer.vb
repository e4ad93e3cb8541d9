Partial Public Class ReporteResultadosEvaluacionDelphy

    '''<summary>
    '''rvReporteResultadosEvaluacionDelphy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteResultadosEvaluacionDelphy As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
