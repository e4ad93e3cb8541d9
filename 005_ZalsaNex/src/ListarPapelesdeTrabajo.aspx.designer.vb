Option Strict On
Option Explicit On


Partial Public Class ListarPapelesdeTrabajo

    '''<summary>
    '''Control lblIdEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEmpresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblNombreEstudio.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control lblPapelesTrabajo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblPapelesTrabajo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control ucErroresLN.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents ucErroresLN As Global.ZalsaNex.UCErroresLogicaNegocio

    '''<summary>
    '''Control lblImpacto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblImpacto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control panelGrid.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents panelGrid As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control gvListapapelesTrabajo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents gvListapapelesTrabajo As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lblReferenciasMagneticasArchivoPermanente.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblReferenciasMagneticasArchivoPermanente As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvReferencias.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents gvReferencias As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lblReferenciasMagneticasHallazgos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblReferenciasMagneticasHallazgos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvListaReferenciasHalazgos.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents gvListaReferenciasHalazgos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lblReferenciasMagneticasDisennoyPlan.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents lblReferenciasMagneticasDisennoyPlan As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control gvListaReferenciasDisenoyPlanEjecucion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de códigos subyacente.
    '''</remarks>
    Protected WithEvents gvListaReferenciasDisenoyPlanEjecucion As Global.System.Web.UI.WebControls.GridView
End Class
