Option Strict On
Option Explicit On


Partial Public Class SitioAmenazaControl

    '''<summary>
    '''Control rvSitioAmenazaControl.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvSitioAmenazaControl As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
