Partial Public Class ListaChequeo

    '''<summary>
    '''Control rvListaChequeo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvListaChequeo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
