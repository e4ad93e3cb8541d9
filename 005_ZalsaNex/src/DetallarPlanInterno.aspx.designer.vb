Option Strict On
Option Explicit On

Partial Public Class DetallarPlanInterno

    '''<summary>
    '''lblIdEmpresaAuditada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEmpresaAuditada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdEmpresaAuditora control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdEmpresaAuditora As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIdTrabajoAudCandidato control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdTrabajoAudCandidato As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblMensajeBorrado control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeBorrado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblMensajeBorrado2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMensajeBorrado2 As Global.System.Web.UI.WebControls.Label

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
    '''lblTitulo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ucErroresLN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ucErroresLN As Global.ZalsaNex.UCErroresLogicaNegocio

    '''<summary>
    '''lblPeriodoAuditoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPeriodoAuditoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblPeriodoPlanAuditoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPeriodoPlanAuditoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTrabajoAuditarTitulo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTrabajoAuditarTitulo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTrabajoAuditar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTrabajoAuditar As Global.System.Web.UI.WebControls.Label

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
    '''MultiView1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MultiView1 As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''Tab1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Tab1 As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblAlcance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAlcance As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtAlcance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAlcance As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvAlcance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvAlcance As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblAlcenceObligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAlcenceObligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaInicio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAsterisco5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAsterisco5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaInicio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnSeleccionarFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSeleccionarFechaInicio As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cvtxtFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cvtxtFechaInicio As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''rvFEchaobliga control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvFEchaobliga As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblFechainicioobligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechainicioobligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cdFechaInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cdFechaInicio As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''lblDurEstimada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDurEstimada As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDurEstimada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDurEstimada As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvNumerosDuracionEstimada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvNumerosDuracionEstimada As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''rvDurEstimada control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvDurEstimada As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblDurEstimadaObligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDurEstimadaObligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCantAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantAuditores As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCantAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCantAuditores As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rfvCantidadAuditories control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvCantidadAuditories As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblCantidadAuditoresObligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantidadAuditoresObligatoria As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvnumeroCAntidadAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvnumeroCAntidadAuditores As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''lblHorasLab control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblHorasLab As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtHorasLab control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHorasLab As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvhoraslabobligatorias control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvhoraslabobligatorias As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''rvtxtHoraslab control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvtxtHoraslab As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtHorasLab control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtHorasLab As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDiasFeriados0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasFeriados0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDiasFeriados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDiasFeriados As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvnumerodiasferiados0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvnumerodiasferiados0 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''rvDiasFeriados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvDiasFeriados As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblDiasFeriados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasFeriados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblHoraslabmayordurest control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblHoraslabmayordurest As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnCalcularSemReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCalcularSemReq As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblDiasHanReqSinFeriados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasHanReqSinFeriados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDiasHabilesSinFeriadosBD control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasHabilesSinFeriadosBD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDiasCalendario control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasCalendario As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDiasCalendarioSinFeriadosBD control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDiasCalendarioSinFeriadosBD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaFinsinFeriados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaFinsinFeriados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaFinSinFeriadosBD control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaFinSinFeriadosBD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaFinsinFeriados2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaFinsinFeriados2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFechaFinConFeriadosBD control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFechaFinConFeriadosBD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSemenasRequeridasSinFeriados2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSemenasRequeridasSinFeriados2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblSemanaReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSemanaReq As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TabAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TabAuditores As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblCantidadAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantidadAuditores As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCantidadAuditoresInformativo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantidadAuditoresInformativo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblResponsabilidad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblResponsabilidad As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpResponsabilidad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpResponsabilidad As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Label7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpCargo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpCargo As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblNombre control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNombre As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDescripcionAuditoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDescripcionAuditoria As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtIdResponsable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIdResponsable As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvAuditorobligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvAuditorobligatorio As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblAuditorobligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAuditorobligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblporcentajeHoras control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblporcentajeHoras As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtHorasAsignadas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHorasAsignadas As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvtxtHorasAsignadas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvtxtHorasAsignadas As Global.System.Web.UI.WebControls.RangeValidator

    '''<summary>
    '''rvobligatxtHorasAsignadas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvobligatxtHorasAsignadas As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtHorasAsignadas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtHorasAsignadas As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvporcentajeNumero control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvporcentajeNumero As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''lbllblCostoHora control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbllblCostoHora As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtValorHora control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtValorHora As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvtxtValorHora control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvtxtValorHora As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Label2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''numtxtValorHora control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents numtxtValorHora As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''btnGuardarAud control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarAud As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblAuditores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAuditores As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvResponsables control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents gvResponsables As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''TabOtrosGastos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TabOtrosGastos As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''lblIdOtrosGastos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIdOtrosGastos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TxtIdOtroGasto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtIdOtroGasto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblDescribeotrosgastos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDescribeotrosgastos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDescripcionConsumo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDescripcionConsumo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvtxtDescripcionConsumo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvtxtDescripcionConsumo As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lbltxtDescripcionConsumo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltxtDescripcionConsumo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPrecio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrecio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvtxtPrecio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvtxtPrecio As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblPrecioobligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPrecioobligatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvprecioobligatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvprecioobligatorio As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''lblCantidadOtrosGastos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantidadOtrosGastos As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCantidad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCantidad As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''rvCantidadObligatoria control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvCantidadObligatoria As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''lblCantidadObligatoriaotros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCantidadObligatoriaotros As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rvCantidadobligatoriadeotros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rvCantidadobligatoriadeotros As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''btnGuardarOtros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGuardarOtros As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblOtrosGastos2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOtrosGastos2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gvOtrosGastos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents gvOtrosGastos As Global.System.Web.UI.WebControls.GridView
End Class
