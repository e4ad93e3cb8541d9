Option Strict On
Option Explicit On


Partial Public Class ListarAuditoresRegionalesAsignados

    '''<summary>
    '''Control rvAuditoresAsignados.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents rvAuditoresAsignados As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''Control lblNoInfo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al generador de código.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
