Partial Public Class EvaluacionSustantivaPorMotivo

    '''<summary>
    '''Control rvEvaluacionSustantivaPorMotivo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvEvaluacionSustantivaPorMotivo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
