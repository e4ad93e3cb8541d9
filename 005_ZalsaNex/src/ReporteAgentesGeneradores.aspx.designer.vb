Option Strict On
Option Explicit On


Partial Public Class ReporteAgentesGeneradores

    '''<summary>
    '''rvAgentesGeneradores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvAgentesGeneradores As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
