Option Strict On
Option Explicit On


Partial Public Class PlanSeguimienotHallazgosyRecomendacionesControInterno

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
    '''lblAreassSinOpinion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAreassSinOpinion As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblareaSeleccionada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblareaSeleccionada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEtapa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEtapa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblrecomendacionSeleccionada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblrecomendacionSeleccionada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIndexrecomendacionSeleccionada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIndexrecomendacionSeleccionada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipoSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstadoPestanna1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEstadoPestanna1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstadoPestanna2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEstadoPestanna2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstadoPestanna3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEstadoPestanna3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEmpresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label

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
    '''lblTituloplanSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloplanSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdHallazgo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDescripcionHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDescripcionHallazgo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDetalleHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDetalleHallazgo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEscenario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEscenario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''lblTituloRecomendaciones0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloRecomendaciones0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''gvListaRecomendacionesSeleccionar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents gvListaRecomendacionesSeleccionar As Global.System.Web.UI.WebControls.GridView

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
    '''mvPlaneacionSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents mvPlaneacionSeguimiento As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''vwInformacionGeneralHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwInformacionGeneralHallazgo As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblCausasHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCausasHallazgo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCausasHallazgo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCausasHallazgo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblDescripcionImpacto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDescripcionImpacto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblImpacto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblImpacto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDescripcionImpacto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDescripcionImpacto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblTituloRecomendaciones control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloRecomendaciones As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvListaRecomendaciones control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents gvListaRecomendaciones As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''vwResponsablesRecomendacion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwResponsablesRecomendacion As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblTituloResponsablesImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloResponsablesImplantar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblArea control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblArea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpAreaResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpAreaResponsableImplantar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpAreaResponsabledeImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpAreaResponsabledeImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblAreaResponsableImplantarObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAreaResponsableImplantarObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoAreaRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioAreaRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargosAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargosAreaRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarAreaRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioAreaRI As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioAreaRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargosAreaRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargosAreaRI As Global.System.Web.UI.WebControls.Button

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
    '''rvdrpCargoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvdrpCargoResponsableImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbldrpCargoResponsableImplantarobliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldrpCargoResponsableImplantarobliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoCargoRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoCargoRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioCargoRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioCargoRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargosRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarCargosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarCargosRI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioCargosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioCargosRI As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioCargosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioCargosRI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargosRI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargosRI As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblFuncionario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFuncionario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpFuncionarioResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpFuncionarioResponsableImplantar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rvdrpFuncionarioResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvdrpFuncionarioResponsableImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFuncionarioResponsableImplantarobliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFuncionarioResponsableImplantarobliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCompromisoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaCompromisoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnCalendarioCompromisoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCalendarioCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CalendarCompromisoResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarCompromisoResponsableImplantar As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvFechaCompromisoImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvFechaCompromisoImplantar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Label1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnGuardarResponsableImplantar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarResponsableImplantar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwAuditorAsignado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwAuditorAsignado As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblTituloAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloAuditorSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAuditorSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpAuditorSeguimiento As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblCargoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoAuditorSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoAuditorSeguimiento As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblFechaCompromisoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCompromisoAuditorSeguimiento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaCompromisoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaCompromisoAuditorSeguimiento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnCalendarioCompromisoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCalendarioCompromisoAuditorSeguimiento As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CalendarCompromisoAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarCompromisoAuditorSeguimiento As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvFechaCompromisoAuditorAsignado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvFechaCompromisoAuditorAsignado As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Label2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnGuardarAuditorSeguimiento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarAuditorSeguimiento As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwResponsablesSupervisar As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblTituloResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTituloResponsablesSupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAreaResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAreaResponsablesSupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpAreaResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpAreaResponsablesSupervisar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpAreaResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpAreaResponsablesSupervisar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Label3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoAreaRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioAreaRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargosAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargosAreaRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarAreaRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioAreaRS As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioAreaRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargosAreaRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargosAreaRS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCargoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoResponsablesSupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoResponsablesSupervisar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpCargoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpCargoResponsablesSupervisar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblCargoObligatoriosupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoObligatoriosupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoCargoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoCargoRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioCargoRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioCargoRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargosRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscarCargosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscarCargosRS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioCargosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioCargosRS As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioCargosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioCargosRS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargosRS control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargosRS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblFuncionarioResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFuncionarioResponsablesSupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpFuncionarioResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpFuncionarioResponsablesSupervisar As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpFuncionarioResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpFuncionarioResponsablesSupervisar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFuncionarioResponsablesSupervisarObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFuncionarioResponsablesSupervisarObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCompromisoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCompromisoResponsablesSupervisar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaCompromisoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaCompromisoResponsablesSupervisar As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnCalendarioCompromisoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCalendarioCompromisoResponsablesSupervisar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CalendarCompromisoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarCompromisoResponsablesSupervisar As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvtxtFechaCompromisoResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtFechaCompromisoResponsablesSupervisar As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFechaCompromisosupervisarobligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCompromisosupervisarobligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnGuardarResponsablesSupervisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarResponsablesSupervisar As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnMantenimientoAreas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoAreas As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnMantenimientocargos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientocargos As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnMantenimientoFuncionarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoFuncionarios As Global.System.Web.UI.WebControls.Button
End Class
