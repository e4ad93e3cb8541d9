Option Strict On
Option Explicit On

Partial Public Class DisennoyPlanEjecucionPruebasSustantivas

    '''<summary>
    '''Control rvDiseno.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvDiseno As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''Control lblNoInfo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
