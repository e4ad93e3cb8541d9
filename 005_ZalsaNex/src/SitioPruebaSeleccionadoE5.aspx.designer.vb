Partial Public Class SitioPruebaSeleccionadoE5

    '''<summary>
    '''Control rvSitioPruebaSeleccionado.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvSitioPruebaSeleccionado As Global.Telerik.ReportViewer.WebForms.ReportViewer

    '''<summary>
    '''Control lblNoInfo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoInfo As Global.System.Web.UI.WebControls.Label
End Class
