Option Strict On
Option Explicit On


Partial Public Class ReporteMotivosporSitioAmenaza

    '''<summary>
    '''Control rvHallazgos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvHallazgos As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
