Partial Public Class ListaChequeoAmenaza

    '''<summary>
    '''Control rvListaChequeoAmenaza.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvListaChequeoAmenaza As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
