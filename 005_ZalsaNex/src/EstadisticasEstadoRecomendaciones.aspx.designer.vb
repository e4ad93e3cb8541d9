Option Strict On
Option Explicit On

Partial Public Class EstadisticasEstadoRecomendaciones

    '''<summary>
    '''lblEtapa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEtapa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipoSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvHallazgos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvHallazgos As Global.Telerik.ReportViewer.WebForms.ReportViewer

End Class
