Option Strict On
Option Explicit On


Partial Public Class ListaHallazgosEvaluacion

    '''<summary>
    '''Control rvListaComprobacion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvListaComprobacion As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
