Option Strict On
Option Explicit On


Partial Public Class SesionIniciadaEnOtroEquipo

    '''<summary>
    '''Control lblNoSesionIniciadaOtroEquipo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoSesionIniciadaOtroEquipo As Global.System.Web.UI.WebControls.Label
End Class
