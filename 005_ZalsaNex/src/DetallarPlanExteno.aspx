<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DetallarPlanExteno" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" Visible="false" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" Visible="false" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Detalle del trabajo del plan" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo del plan" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal">
<Items><asp:MenuItem Text="Trabajo" Value="0" /><asp:MenuItem Text="Otros gastos" Value="1" /><asp:MenuItem Text="Auditores" Value="2" /></Items>
</asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblHoraslabmayordurest" runat="server" Visible="false" />
<asp:Label ID="lblTrabajo" runat="server" Text="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TextBox ID="txtTrabajo" runat="server" />
<asp:RequiredFieldValidator ID="rfvTrabajo" runat="server" ControlToValidate="txtTrabajo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="*" />
<asp:Label ID="lblAlcance" runat="server" Text="<%$ Resources:Idioma, lblAlcance %>" />
<asp:TextBox ID="txtAlcance" runat="server" />
<asp:RequiredFieldValidator ID="rfvAlcance" runat="server" ControlToValidate="txtAlcance" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAlcenceObligatorio" runat="server" Text="*" />
<asp:Label ID="lblDurEstimada" runat="server" Text="Duración estimada (horas)" />
<asp:TextBox ID="txtDurEstimada" runat="server" />
<asp:RegularExpressionValidator ID="rvNumerosDuracionEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvdurEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDurEstimada" runat="server" Text="*" />
<asp:Label ID="lblHorasLab" runat="server" Text="Horas laborales por día" />
<asp:TextBox ID="txtHorasLab" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvHoraslab" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="*" />
<asp:Label ID="lblFechaInicio" runat="server" Text="Fecha de inicio" />
<asp:Label ID="lblAsterisco5" runat="server" Text="*" />
<asp:TextBox ID="txtFechaInicio" runat="server" />
<asp:Button ID="btnSeleccionarFechaInicio" runat="server" Text="..." CausesValidation="false" />
<asp:Calendar ID="cdFechaInicio" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rvtxtFechainicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaInicio" runat="server" Text="dd/mm/aaaa" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblCantAuditores" runat="server" Text="Cantidad de auditores" />
<asp:TextBox ID="txtCantAuditores" runat="server" />
<asp:RequiredFieldValidator ID="rfvCantidadAuditories" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadAuditoresObligatoria" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvnumeroCAntidadAuditores" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Label ID="lblDiasFeriados" runat="server" Text="Días feriados" />
<asp:TextBox ID="txtDiasFeriados" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDiasFeriados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDiasFeriados" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvnumerodiasferiados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Label ID="lblValorHora" runat="server" Text="<%$ Resources:Idioma, lblValorHora %>" />
<asp:TextBox ID="txtValorHora" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtValorHora" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblsupervisa" runat="server" Text="<%$ Resources:Idioma, lblSupervisor %>" />
<asp:TextBox ID="txtSupervisor" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtSupervisor" runat="server" ControlToValidate="txtSupervisor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtSupervisor" runat="server" Text="*" />
<asp:Button ID="btnCalcularSemReq" runat="server" Text="<%$ Resources:Idioma, btnCalcularSemReq %>" />
<table id="tblOtrosDatos" runat="server" visible="false">
<tr><td>
<asp:Label ID="lblSemanaReq" runat="server" />
<asp:Label ID="lblDistribucion" runat="server" Text="Distribución de las horas" />
<asp:Label ID="lblSupervisor" runat="server" Text="<%$ Resources:Idioma, lblSupervisor %>" />
<asp:TextBox ID="txtHorasResp" runat="server" ReadOnly="true" />
<asp:Label ID="lblGerente" runat="server" Text="Gerente" />
<asp:TextBox ID="txtDurHorasGerente" runat="server" ReadOnly="true" />
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:TextBox ID="txtDurHorasAud" runat="server" ReadOnly="true" />
</td></tr>
</table>
<asp:Label ID="lblTiemposEstimados" runat="server" Text="<%$ Resources:Idioma, lblTiemposEstimados %>" />
<asp:GridView ID="gvTiemposEstimados" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="nombreTrabajo" HeaderText="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:BoundField DataField="fechaInicio" HeaderText="Inicio" DataFormatString="{0:dd/MM/yyyy}" />
<asp:BoundField DataField="fechaFinS" HeaderText="Fin" />
<asp:BoundField DataField="duracionDias" HeaderText="Días" />
<asp:BoundField DataField="duracionSemana" HeaderText="Semanas" />
<asp:BoundField DataField="diasCalendario" HeaderText="Días calendario" />
<asp:BoundField DataField="costosPersonal" HeaderText="Costo de personal" />
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="Tab2" runat="server">
<asp:Panel ID="panelOtrosGastos" runat="server">
<asp:Label ID="lblIdOtrosGastos" runat="server" Visible="false" />
<asp:TextBox ID="TxtIdOtroGasto" runat="server" Visible="false" />
<asp:Label ID="Label3" runat="server" Text="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:TextBox ID="txtDescripcionConsumo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDescripcionConsumo" runat="server" ControlToValidate="txtDescripcionConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDescripcionConsumo" runat="server" Text="*" />
<asp:Label ID="Label1" runat="server" Text="<%$ Resources:Idioma, lblPrecio %>" />
<asp:TextBox ID="txtPrecio" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtPrecio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPrecioobligatorio" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvprecioobligatorio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblCatidadexternasotrosgastos" runat="server" Text="<%$ Resources:Idioma, lblCantidad %>" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RequiredFieldValidator ID="rvCantidadObligatoria" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadObligatoriaotros" runat="server" Text="*" />
<asp:RegularExpressionValidator ID="rvCantidadobligatoriadeotros" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+$" />
<asp:Button ID="btnGuardarOtros" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Panel>
<asp:Label ID="lblOtrosGastos2" runat="server" Text="<%$ Resources:Idioma, lblOtrosGastos %>" />
<asp:GridView ID="gvOtrosGastos" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="NombreConcepto" HeaderText="<%$ Resources:Idioma, lblDescripcion %>" />
<asp:BoundField DataField="costoUnitario" HeaderText="<%$ Resources:Idioma, lblPrecio %>" />
<asp:BoundField DataField="Cantidad" HeaderText="<%$ Resources:Idioma, lblCantidad %>" />
<asp:BoundField DataField="costoTotal" HeaderText="Total" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idConcepto") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
<asp:View ID="Tab3" runat="server">
<asp:Panel ID="panelAuditores" runat="server">
<asp:Label ID="lblNombre" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:TextBox ID="txtDescripcionAuditoria" runat="server" />
<asp:TextBox ID="txtIdResponsable" runat="server" Visible="false" />
<asp:RequiredFieldValidator ID="rvAuditorobligatorio" runat="server" ControlToValidate="txtDescripcionAuditoria" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAuditorobligatorio" runat="server" Text="*" />
<asp:Label ID="lblResponsabilidad" runat="server" Text="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:DropDownList ID="drpResponsabilidad" runat="server" />
<asp:Label ID="Label7" runat="server" Text="<%$ Resources:Idioma, lblCargo %>" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:Button ID="btnGuardarAud" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
</asp:Panel>
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvResponsables" runat="server" AutoGenerateColumns="false" AllowPaging="true">
<Columns>
<asp:BoundField DataField="responsable" HeaderText="<%$ Resources:Idioma, lblAuditor %>" />
<asp:BoundField DataField="nombreResponsabilidad" HeaderText="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:BoundField DataField="nombreCargo" HeaderText="<%$ Resources:Idioma, lblCargo %>" />
<asp:TemplateField>
<ItemTemplate><asp:LinkButton ID="lnkEditar" runat="server" CommandName="EDITAR" CommandArgument='<%# Eval("idResponsableTrabajoAudCandidato") %>' CausesValidation="false" Text="<%$ Resources:Idioma, lblEditar %>" /></ItemTemplate>
</asp:TemplateField>
</Columns>
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
