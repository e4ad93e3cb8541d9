Option Strict On
Option Explicit On

Partial Public Class CartaEntrega

    '''<summary>
    '''lblIdSitioSeleccionado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdSitioSeleccionado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdEstudioArea control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEstudioArea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdFechaCorte control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdFechaCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvCartaEntrega control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvCartaEntrega As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''lblNoInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
