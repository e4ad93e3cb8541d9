Partial Public Class DefinirAlcanceE7

    '''<summary>
    '''Control lblIdEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblIdEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblSeleccioneTecnica.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblSeleccioneTecnica As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control drpTecnica.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents drpTecnica As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lblDescripcionTecnica.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblDescripcionTecnica As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblExito.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblAmenaza.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblAmenaza As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvCifra.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents gvCifra As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control gvAmenaza.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents gvAmenaza As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lblEscenario.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEscenario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvEscenario.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents gvEscenario As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control gvObjetivo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents gvObjetivo As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control btnReporte.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo al archivo del diseñador movido al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button
End Class
