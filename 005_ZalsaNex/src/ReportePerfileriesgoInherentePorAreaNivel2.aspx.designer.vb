Option Strict On
Option Explicit On


Partial Public Class ReportePerfileriesgoInherentePorAreaNivel2

    '''<summary>
    '''rvReportePerfileriesgoInherentePorAreaNivel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReportePerfileriesgoInherentePorAreaNivel2 As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
