Partial Public Class ResultadoEvaluacion

    '''<summary>
    '''Control rvResultadoEvaluacion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvResultadoEvaluacion As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
