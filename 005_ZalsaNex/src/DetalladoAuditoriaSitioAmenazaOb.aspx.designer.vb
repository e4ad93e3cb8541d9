Option Strict On
Option Explicit On

Partial Public Class DetalladoAuditoriaSitioAmenazaOb

    '''<summary>
    '''Control rvInformeAuditoria.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificaciones, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvInformeAuditoria As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
