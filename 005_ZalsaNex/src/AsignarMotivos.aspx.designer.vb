Partial Public Class AsignarMotivos

    '''<summary>
    '''lblIdEmpresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdEstudio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdZona control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdZona As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNomEmpresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNombreEmpresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstudio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNombreEstudio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblMotivosIncumplimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMotivosIncumplimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSitioPrueba control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSitioPrueba As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTecnicaAuditoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTecnicaAuditoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblControl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblControl As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblRespuesta control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblRespuesta As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSeleccioneMotivo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSeleccioneMotivo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblExito control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoMotivosseleccionados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoMotivosseleccionados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvListaMotivos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents gvListaMotivos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''lblNoMotivos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoMotivos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnAgregar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAgregar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnMantenimientoMotivos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoMotivos As Global.System.Web.UI.WebControls.Button
End Class
