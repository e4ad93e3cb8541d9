<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DetallarPlanInterno" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado" runat="server" Visible="false" />
<asp:Label ID="lblMensajeBorrado2" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Detalle del trabajo del plan" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblTrabajoAuditarTitulo" runat="server" Text="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:Label ID="lblTrabajoAuditar" runat="server" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal">
<Items><asp:MenuItem Text="Alcance y duración" Value="0" /><asp:MenuItem Text="Auditores" Value="1" /><asp:MenuItem Text="Otros gastos" Value="2" /></Items>
</asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblAlcance" runat="server" Text="<%$ Resources:Idioma, lblAlcance %>" />
<asp:TextBox ID="txtAlcance" runat="server" />
<asp:RequiredFieldValidator ID="rfvAlcance" runat="server" ControlToValidate="txtAlcance" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAlcenceObligatorio" runat="server" Text="*" />
<asp:Label ID="lblFechaInicio" runat="server" Text="Fecha de inicio" />
<asp:Label ID="lblAsterisco5" runat="server" Text="*" />
<asp:TextBox ID="txtFechaInicio" runat="server" />
<asp:Button ID="btnSeleccionarFechaInicio" runat="server" Text="..." CausesValidation="false" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:RequiredFieldValidator ID="rvFEchaobliga" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblFechainicioobligatoria" runat="server" Text="dd/mm/aaaa" />
<asp:Calendar ID="cdFechaInicio" runat="server" Visible="false" />
<asp:Label ID="lblDurEstimada" runat="server" Text="Duración estimada (horas)" />
<asp:TextBox ID="txtDurEstimada" runat="server" />
<asp:RegularExpressionValidator ID="rvNumerosDuracionEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvDurEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDurEstimadaObligatoria" runat="server" Text="*" />
<asp:Label ID="lblCantAuditores" runat="server" Text="Cantidad de auditores" />
<asp:TextBox ID="txtCantAuditores" runat="server" />
<asp:RequiredFieldValidator ID="rfvCantidadAuditories" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadAuditoresObligatoria" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvnumeroCAntidadAuditores" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Label ID="lblHorasLab" runat="server" Text="Horas laborales por día" />
<asp:TextBox ID="txtHorasLab" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvtxtHoraslab" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="*" />
<asp:Label ID="lblDiasFeriados0" runat="server" Text="Días feriados" />
<asp:TextBox ID="txtDiasFeriados" runat="server" />
<asp:RegularExpressionValidator ID="rvnumerodiasferiados0" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:RequiredFieldValidator ID="rvDiasFeriados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDiasFeriados" runat="server" Text="*" />
<asp:Label ID="lblHoraslabmayordurest" runat="server" Visible="false" />
<asp:Button ID="btnCalcularSemReq" runat="server" Text="<%$ Resources:Idioma, btnCalcularSemReq %>" />
<asp:Label ID="lblDiasHanReqSinFeriados" runat="server" Text="Días hábiles requeridos" />
<asp:Label ID="lblDiasHabilesSinFeriadosBD" runat="server" />
<asp:Label ID="lblDiasCalendario" runat="server" Text="Días calendario" />
<asp:Label ID="lblDiasCalendarioSinFeriadosBD" runat="server" />
<asp:Label ID="lblFechaFinsinFeriados" runat="server" Text="Fecha de fin sin feriados" />
<asp:Label ID="lblFechaFinSinFeriadosBD" runat="server" />
<asp:Label ID="lblFechaFinsinFeriados2" runat="server" Text="Fecha de fin con feriados" />
<asp:Label ID="lblFechaFinConFeriadosBD" runat="server" />
<asp:Label ID="lblSemenasRequeridasSinFeriados2" runat="server" Text="Semanas requeridas" />
<asp:Label ID="lblSemanaReq" runat="server" />
</asp:View>
<asp:View ID="TabAuditores" runat="server">
<asp:Label ID="lblCantidadAuditores" runat="server" Text="Cantidad de auditores" />
<asp:Label ID="lblCantidadAuditoresInformativo" runat="server" />
<asp:Label ID="lblResponsabilidad" runat="server" Text="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:DropDownList ID="drpResponsabilidad" runat="server" AutoPostBack="true" />
<asp:Label ID="Label7" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:Label ID="lblNombre" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:TextBox ID="txtDescripcionAuditoria" runat="server" />
<asp:TextBox ID="txtIdResponsable" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rvAuditorobligatorio" runat="server" ControlToValidate="txtDescripcionAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAuditorobligatorio" runat="server" Text="*" />
<asp:Label ID="lblporcentajeHoras" runat="server" Text="Porcentaje de horas" />
<asp:TextBox ID="txtHorasAsignadas" runat="server" />
<asp:RangeValidator ID="rvtxtHorasAsignadas" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" Type="Integer" MinimumValue="0" MaximumValue="100" />
<asp:RequiredFieldValidator ID="rvobligatxtHorasAsignadas" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasAsignadas" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvporcentajeNumero" runat="server" ControlToValidate="txtHorasAsignadas" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Label ID="lbllblCostoHora" runat="server" Text="<%$ Resources:Idioma, lblCostoHora %>" />
<asp:TextBox ID="txtValorHora" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="Label2" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="numtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Button ID="btnGuardarAud" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvResponsables" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="responsable" HeaderText="<%$ Resources:Idioma, lblAuditor %>" />
<asp:BoundField DataField="DescripcionNivel" HeaderText="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:BoundField DataField="DescripcionCargoNivel" HeaderText="<%$ Resources:Idioma, lblCargo %>" />
<asp:BoundField DataField="NoHoras" HeaderText="% horas" />
<asp:BoundField DataField="NumeroHorasporAuditor" HeaderText="Horas" />
<asp:BoundField DataField="costoTotalporAuditor" HeaderText="Costo" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idResponsableTrabajoAudCandidato") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idResponsableTrabajoAudCandidato") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="TabOtrosGastos" runat="server">
<asp:Label ID="lblIdOtrosGastos" runat="server" Visible="false" />
<asp:TextBox ID="TxtIdOtroGasto" runat="server" Visible="false" />
<asp:Label ID="lblDescribeotrosgastos" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionConsumo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDescripcionConsumo" runat="server" ControlToValidate="txtDescripcionConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDescripcionConsumo" runat="server" Text="*" />
<asp:Label ID="Label1" runat="server" Text="<%$ Resources:Idioma, lblPrecio %>" />
<asp:TextBox ID="txtPrecio" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtPrecio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPrecioobligatorio" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvprecioobligatorio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblCantidadOtrosGastos" runat="server" Text="<%$ Resources:Idioma, lblCantidad %>" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RequiredFieldValidator ID="rvCantidadObligatoria" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadObligatoriaotros" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvCantidadobligatoriadeotros" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Button ID="btnGuardarOtros" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Label ID="lblOtrosGastos2" runat="server" Text="<%$ Resources:Idioma, lblOtrosGastos %>" />
<asp:GridView ID="gvOtrosGastos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="NombreConcepto" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:BoundField DataField="costounitario" HeaderText="<%$ Resources:Idioma, lblPrecio %>" />
<asp:BoundField DataField="Cantidad" HeaderText="<%$ Resources:Idioma, lblCantidad %>" />
<asp:BoundField DataField="costoTotal" HeaderText="Total" />
<asp:TemplateField>
<ItemTemplate>
<asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idConcepto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" />
<asp:LinkButton ID="lnkEliminar" runat="server" CommandName="ELIMINAR" CommandArgument='<%# Eval("idConcepto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEliminar %>" />
</ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
