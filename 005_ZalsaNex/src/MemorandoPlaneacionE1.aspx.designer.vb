Option Strict On
Option Explicit On


Partial Public Class MemorandoPlaneacionE1

    '''<summary>
    '''Control rvMemorandoPlaneacionE1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvMemorandoPlaneacionE1 As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
