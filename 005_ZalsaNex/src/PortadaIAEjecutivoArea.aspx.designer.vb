Partial Public Class PortadaIAEjecutivoArea

    '''<summary>
    '''Control rvPortada.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvPortada As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
