Partial Public Class programaTrabajosAuditoriasporEmpresadetalle

    '''<summary>
    '''Control rvRespuestaFactor.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvRespuestaFactor As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
