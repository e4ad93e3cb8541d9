Option Strict On
Option Explicit On


Partial Public Class SitioAmenazaControlResumido

    '''<summary>
    '''Control rvSitioAmenazaControlResumido.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvSitioAmenazaControlResumido As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
