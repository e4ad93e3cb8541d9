Option Strict On
Option Explicit On


Partial Public Class ConfiguracionMensajesRecordatorio

    '''<summary>
    '''lblIdEmpresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipoSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoResponsabilidad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipoResponsabilidad As Global.System.Web.UI.WebControls.Label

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
    '''lblResultadosporSitioyamenaza control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblResultadosporSitioyamenaza As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblExito control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MenuPestanas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuPestanas As Global.System.Web.UI.WebControls.Menu

    '''<summary>
    '''mvEnvioAlertas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents mvEnvioAlertas As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''vwEnvioAlertasRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwEnvioAlertasRI As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblAsunto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsunto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtAsuntoRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAsuntoRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensaje control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensaje As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoInicialRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoInicialRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeParrafoCentral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeParrafoCentral As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoCentralRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoCentralRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeFirmaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeFirmaRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblUsuario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblUsuario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpusuarioResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpusuarioResponsableImplantar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rvdrpusuarioResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvdrpusuarioResponsableImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbldrpusuarioResponsableImplantarrobliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldrpusuarioResponsableImplantarrobliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoUsuarioRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoUsuarioRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioUsuarioRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioUsuarioRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoUsuarioRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoUsuarioRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarUsuariosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarUsuariosRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioUsuariosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioUsuariosRI As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioUsuariosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioUsuariosRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarUsuariosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarUsuariosRI As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCargo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoResponsableImplantar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnMSGEnviaAlertaResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMSGEnviaAlertaResponsableImplantar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwEnvioAlertasAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwEnvioAlertasAA As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblAsuntoAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsuntoAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtAsuntoAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAsuntoAA As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoInicialAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoInicialAA As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeParrafoCentralAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeParrafoCentralAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoCentralAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoCentralAA As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeFirmaAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeFirmaAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblUsuarioAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblUsuarioAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpusuarioAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpusuarioAA As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rvdrpusuarioResponsableImplantar0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvdrpusuarioResponsableImplantar0 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbldrpusuarioResponsableImplantarrobliga0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldrpusuarioResponsableImplantarrobliga0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoUsuarioAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoUsuarioAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioUsuarioAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioUsuarioAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoUsuarioAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoUsuarioAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarUsuariosAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarUsuariosAA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioUsuariosAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioUsuariosAA As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioUsuariosAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioUsuariosAA As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarUsuariosAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarUsuariosAA As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCargo0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargo0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoAA control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoAA As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnMSGEnviaAlertaAuditorAsignado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMSGEnviaAlertaAuditorAsignado As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwEnvioAlertasRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwEnvioAlertasRS As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblAsuntoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsuntoRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtAsuntoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAsuntoRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoInicialRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoInicialRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeParrafoCentralRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeParrafoCentralRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMensajeParrafoCentralRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMensajeParrafoCentralRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblMensajeFirmaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeFirmaRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblUsuarioRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblUsuarioRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpusuarioRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpusuarioRS As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rvdrpusuarioResponsableImplantar1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvdrpusuarioResponsableImplantar1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbldrpusuarioResponsableImplantarrobliga1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldrpusuarioResponsableImplantarrobliga1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoUsuarioRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoUsuarioRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioUsuarioRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioUsuarioRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoUsuarioRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoUsuarioRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarUsuariosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarUsuariosRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioUsuariosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioUsuariosRS As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioUsuariosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioUsuariosRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarUsuariosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarUsuariosRS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCargoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoRS As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnMSGEnviaAlertaResponsableSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMSGEnviaAlertaResponsableSupervisar As Global.System.Web.UI.WebControls.Button
End Class
