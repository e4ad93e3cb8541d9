Option Strict On
Option Explicit On


Partial Public Class ListarMotivosIncumplimientoE6

    '''<summary>
    '''Control rvListaMotivosE6.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvListaMotivosE6 As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''Control lblNoInfo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
