Partial Public Class ReporteAmenazasEscenarioDependencia

    '''<summary>
    '''rvReporteAmenazasEscenarioDependencia control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvReporteAmenazasEscenarioDependencia As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
