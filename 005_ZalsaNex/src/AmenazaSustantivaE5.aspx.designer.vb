Option Strict On
Option Explicit On

Partial Public Class AmenazaSustantivaE5

    '''<summary>
    '''Control rvAmenazaE5.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificaciones, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvAmenazaE5 As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
