Partial Public Class AsignarMotivosE8

    '''<summary>
    '''Control lblIdEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblIdEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblIdZona.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblIdZona As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblidFechaCorte.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblidFechaCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNomEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblMotivosIncumplimiento.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblMotivosIncumplimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEtapa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEtapa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblTipoSeguimiento.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblTipoSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblFechadeCorte.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblFechadeCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEscenariodeRiesgooSitio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEscenariodeRiesgooSitio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblRecomendacion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblRecomendacion As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblFechaCompromiso.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblFechaCompromiso As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEstadoAtencion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblEstadoAtencion As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblSeleccioneMotivo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblSeleccioneMotivo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblMotivoAsterisco.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblMotivoAsterisco As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblExito.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNoMotivosseleccionados.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoMotivosseleccionados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvListaMotivos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents gvListaMotivos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lblNoMotivos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblNoMotivos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblcomentarioAuditor.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblcomentarioAuditor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblMotivoAsterisco0.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblMotivoAsterisco0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control txtopinionAuditor.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txtopinionAuditor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control rvtxtopinionAuditor.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents rvtxtopinionAuditor As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Control lbltxtopinionAuditorobliga.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lbltxtopinionAuditorobliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control btnAgregar.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btnAgregar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control btnMantenimientoMotivos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btnMantenimientoMotivos As Global.System.Web.UI.WebControls.Button
End Class
