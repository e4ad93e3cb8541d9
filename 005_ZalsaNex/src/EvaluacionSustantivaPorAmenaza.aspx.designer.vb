Partial Public Class EvaluacionSustantivaPorAmenaza

    '''<summary>
    '''Control rvEvaluacionSustantivaPorAmenaza.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvEvaluacionSustantivaPorAmenaza As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
