Partial Public Class CartadeEntrega

    '''<summary>
    '''lblIdCarta control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdCarta As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdSitioSeleccionado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdSitioSeleccionado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdEstudioArea control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEstudioArea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCorte control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCorte As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEtapa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEtapa As Global.System.Web.UI.WebControls.Label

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
    '''lblTitulo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSitio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSitio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblArea control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblArea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaCorteEnCarta control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaCorteEnCarta As Global.System.Web.UI.WebControls.Label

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
    '''mvCartaEntrega control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents mvCartaEntrega As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''vwDatosOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwDatosOrigen As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblCiudadOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCiudadOrigen As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCiudadOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCiudadOrigen As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvtxtCiudadOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtCiudadOrigen As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblCiudadOrigenObligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCiudadOrigenObligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaOrigen As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaorigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaorigen As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnFechaOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnFechaOrigen As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''calendarFechaOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents calendarFechaOrigen As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvtxtFechaorigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtFechaorigen As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtFechaorigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtFechaorigen As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cvtxtFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cvtxtFechaInicio As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''lblNombreRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreRemitente As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpAuditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpAuditor As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvtxtNombreRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtNombreRemitente As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtNombreRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtNombreRemitente As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoUsuarios As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCodigoNoValidoUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValidoUsuarios As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterioUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterioUsuarios As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscar1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscar1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterioUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterioUsuarios As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterioUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterioUsuarios As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarUsuarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarUsuarios As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblcargoRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblcargoRemitente As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoRemitente As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpCargoRemitente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpCargoRemitente As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblCargoRemitenteObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoRemitenteObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNombreGrupoAuditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreGrupoAuditor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtNombreGrupoAuditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNombreGrupoAuditor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvNombreGrupoAuditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvNombreGrupoAuditor As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblNombreGrupoAuditorObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreGrupoAuditorObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnGuardarDatosOrigen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarDatosOrigen As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwDatosDestino control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwDatosDestino As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblDestinatario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDestinatario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpPara control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpPara As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblCargoDestinatario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCargoDestinatario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargo As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rvfdrpCargo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvfdrpCargo As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''drpCargoObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnMantenimientoCargos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoCargos As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCodigoNoValido control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValido As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterio As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargos As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblNombresDestinatario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombresDestinatario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpNombresDestinatario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpNombresDestinatario As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvdrpNombresDestinatario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvdrpNombresDestinatario As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbldrpNombresDestinatarioobligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldrpNombresDestinatarioobligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnMantenimientoFuncionarios control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoFuncionarios As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCiudad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCiudad As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCiudad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCiudad As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvtxtCiudad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtCiudad As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtCiudad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtCiudad As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblEstadoInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEstadoInforme As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpEstadoInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpEstadoInforme As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnGuardarDatosDestino control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarDatosDestino As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwTextoCarta control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwTextoCarta As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblFraseCortesia control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFraseCortesia As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpFraseCortesia control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpFraseCortesia As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblParrafoInicial control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblParrafoInicial As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtParrafoInicial control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtParrafoInicial As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvtxtParrafoInicial control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtParrafoInicial As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtParrafoInicialObliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtParrafoInicialObliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblobjetivoEvaluacionCI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblobjetivoEvaluacionCI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtobjetivoEvaluacionCI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtobjetivoEvaluacionCI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvtxtobjetivoEvaluacionCI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtobjetivoEvaluacionCI As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtobjetivoEvaluacionCIobliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtobjetivoEvaluacionCIobliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFraseDespedida control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFraseDespedida As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpFraseDespedida control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpFraseDespedida As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblPeriodoRevisado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPeriodoRevisado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPeriodoRevisado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPeriodoRevisado As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvtxtPeriodoRevisado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtxtPeriodoRevisado As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtPeriodoRevisadoObliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtPeriodoRevisadoObliga As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvNumerosPeriodoRevisado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvNumerosPeriodoRevisado As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''btnGuardarTextoCarta control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarTextoCarta As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''vwValidaInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents vwValidaInforme As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblValidadoCon control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblValidadoCon As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargoValidacion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargoValidacion As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''rfvNombreValidadoCon control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvNombreValidadoCon As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblNombreValidadoConObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombreValidadoConObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnMantenimientoCargos0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMantenimientoCargos0 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblCodigoNoValido0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCodigoNoValido0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDebeSeleccionarCriterio0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDebeSeleccionarCriterio0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblNoCargos0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNoCargos0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblBuscar0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblBuscar0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rblCriterio0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rblCriterio0 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''txtCriterio0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCriterio0 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnBuscarCargos0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBuscarCargos0 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblFechaValidacionInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaValidacionInforme As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaValidacionInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaValidacionInforme As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnCalendarioValidacion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCalendarioValidacion As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CalendarValidacion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarValidacion As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''rfvFechaValidaInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvFechaValidaInforme As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFechaValidaInformeobligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaValidaInformeobligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cvFechaValidacionInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cvFechaValidacionInforme As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''btnGuardarValidacionInforme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarValidacionInforme As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnImprimirCartaentrega control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnImprimirCartaentrega As Global.System.Web.UI.WebControls.Button
End Class
