Option Strict On
Option Explicit On

Partial Public Class CaracteristicaSeleccionada

    '''<summary>
    '''Control rvCobit.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificaciones, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvCobit As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
