Partial Public Class MotivoNoConformidad

    '''<summary>
    '''Control rvNoConformidad.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvNoConformidad As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
