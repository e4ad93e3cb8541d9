Partial Public Class InFormeCumplimientoporAreaConsolidadoDetallado

    '''<summary>
    '''rvInformeConsolidadoAreasDetallado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvInformeConsolidadoAreasDetallado As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
