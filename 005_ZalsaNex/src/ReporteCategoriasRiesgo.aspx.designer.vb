Option Strict On
Option Explicit On


Partial Public Class ReporteCategoriasRiesgo

    '''<summary>
    '''rvCategoriasRiesgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvCategoriasRiesgo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
