Option Strict On
Option Explicit On


Partial Public Class ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios

    '''<summary>
    '''Control rvReporteGuiaParaIdentificarAplicacionControlesPorEscenarios.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvReporteGuiaParaIdentificarAplicacionControlesPorEscenarios As Global.Telerik.ReportViewer.WebForms.ReportViewer
End Class
