Option Strict On
Option Explicit On


Partial Public Class RecursosdeTiempoAuditor

    '''<summary>
    '''rvRecursosdeTiempoAuditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvRecursosdeTiempoAuditor As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
