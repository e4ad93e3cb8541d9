Option Strict On
Option Explicit On


Partial Public Class ReporteRelacionEscenariosCategoriasRiesgo

    '''<summary>
    '''rvReporteRelacionEscenariosCategoriasRiesgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteRelacionEscenariosCategoriasRiesgo As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
