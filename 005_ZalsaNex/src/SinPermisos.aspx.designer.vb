Option Strict On
Option Explicit On


Partial Public Class SinPermisos

    '''<summary>
    '''Control lblNoPermisos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoPermisos As Global.System.Web.UI.WebControls.Label
End Class
