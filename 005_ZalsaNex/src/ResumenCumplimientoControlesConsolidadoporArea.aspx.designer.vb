Option Strict On
Option Explicit On


Partial Public Class ResumenCumplimientoControlesConsolidadoporArea

    '''<summary>
    '''Control rvControlesAVerificar.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvControlesAVerificar As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
