Option Strict On
Option Explicit On


Partial Public Class ReporteSegmentos

    '''<summary>
    '''Control rvSegmentos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvSegmentos As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
