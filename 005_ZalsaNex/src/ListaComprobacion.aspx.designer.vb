Partial Public Class ListaComprobacion

    '''<summary>
    '''rvListaComprobacion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvListaComprobacion As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
