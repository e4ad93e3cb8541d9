Option Strict On
Option Explicit On


Partial Public Class TecnicaSeleccionadaE7

    '''<summary>
    '''rvTecnicaSeleccionada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvTecnicaSeleccionada As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
