Option Strict On
Option Explicit On


Partial Public Class ResponsablesdeImplantar

    '''<summary>
    '''rvResponsablesdeImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvResponsablesdeImplantar As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''lblNoInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
