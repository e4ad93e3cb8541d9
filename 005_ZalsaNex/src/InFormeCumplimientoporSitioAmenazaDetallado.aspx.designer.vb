Partial Public Class InFormeCumplimientoporSitioAmenazaDetallado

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
    '''rvInformeControlInternoDetallado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvInformeControlInternoDetallado As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
