<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DetallarPlanExteno" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresaAuditada" runat="server" />
<asp:Label ID="lblIdEmpresaAuditora" runat="server" />
<asp:Label ID="lblIdTrabajoAudCandidato" runat="server" />
<asp:Label ID="lblNomEmpresa" runat="server" Text="Nom empresa" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblPeriodoAuditoria" runat="server" Text="Periodo auditoria" />
<asp:Label ID="lblPeriodoPlanAuditoria" runat="server" Text="Periodo plan auditoria" />
<asp:Label ID="lblEmpresaAuditada" runat="server" Text="<%$ Resources:Idioma, lblEmpresaAuditada %>" />
<asp:Label ID="lblExito" runat="server" Text="<%$ Resources:Idioma, lblExito %>" />
<asp:Menu ID="MenuPestanas" runat="server" Orientation="Horizontal"><Items><asp:MenuItem Text="Tab" Value="0" /><asp:MenuItem Text="Tab" Value="1" /><asp:MenuItem Text="Tab" Value="2" /></Items></asp:Menu>
<asp:MultiView ID="MultiView1" runat="server" ActiveViewIndex="0">
<asp:View ID="Tab1" runat="server">
<asp:Label ID="lblHoraslabmayordurest" runat="server" Text="Horaslabmayordurest" />
<asp:Label ID="lblTrabajo" runat="server" Text="<%$ Resources:Idioma, lblTrabajo %>" />
<asp:TextBox ID="txtTrabajo" runat="server" />
<asp:RequiredFieldValidator ID="rfvTrabajo" runat="server" ControlToValidate="txtTrabajo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Text="Descripcion obligatoria" />
<asp:Label ID="lblAlcance" runat="server" Text="<%$ Resources:Idioma, lblAlcance %>" />
<asp:TextBox ID="txtAlcance" runat="server" />
<asp:RequiredFieldValidator ID="rfvAlcance" runat="server" ControlToValidate="txtAlcance" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAlcenceObligatorio" runat="server" Text="Alcence obligatorio" />
<asp:Label ID="lblDurEstimada" runat="server" Text="<%$ Resources:Idioma, lblDurEstimada %>" />
<asp:TextBox ID="txtDurEstimada" runat="server" />
<asp:RegularExpressionValidator ID="rvNumerosDuracionEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvdurEstimada" runat="server" ControlToValidate="txtDurEstimada" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDurEstimada" runat="server" Text="Txt dur estimada" />
<asp:Label ID="lblHorasLab" runat="server" Text="Horas lab" />
<asp:TextBox ID="txtHorasLab" runat="server" />
<asp:RegularExpressionValidator ID="rvhoraslabobligatorias" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:RequiredFieldValidator ID="rvHoraslab" runat="server" ControlToValidate="txtHorasLab" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtHorasLab" runat="server" Text="Txt horas lab" />
<asp:Label ID="lblFechaInicio" runat="server" Text="Fecha inicio" />
<asp:Label ID="lblAsterisco5" runat="server" Text="Asterisco" />
<asp:TextBox ID="txtFechaInicio" runat="server" />
<asp:Button ID="btnSeleccionarFechaInicio" runat="server" Text="Seleccionar fecha inicio" />
<asp:Calendar ID="cdFechaInicio" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtFechainicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtFechaInicio" runat="server" Text="Txt fecha inicio" />
<asp:CompareValidator ID="cvtxtFechaInicio" runat="server" ControlToValidate="txtFechaInicio" ErrorMessage="*" Display="Dynamic" Operator="DataTypeCheck" Type="Date" />
<asp:Label ID="lblCantAuditores" runat="server" Text="<%$ Resources:Idioma, lblCantAuditores %>" />
<asp:TextBox ID="txtCantAuditores" runat="server" />
<asp:RequiredFieldValidator ID="rfvCantidadAuditories" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadAuditoresObligatoria" runat="server" Text="Cantidad auditores obligatoria" />
<asp:RegularExpressionValidator ID="rvnumeroCAntidadAuditores" runat="server" ControlToValidate="txtCantAuditores" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblDiasFeriados" runat="server" Text="Dias feriados" />
<asp:TextBox ID="txtDiasFeriados" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDiasFeriados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDiasFeriados" runat="server" Text="Txt dias feriados" />
<asp:RegularExpressionValidator ID="rvnumerodiasferiados" runat="server" ControlToValidate="txtDiasFeriados" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblValorHora" runat="server" Text="<%$ Resources:Idioma, lblValorHora %>" />
<asp:TextBox ID="txtValorHora" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtValorHora" runat="server" Text="Txt valor hora" />
<asp:RegularExpressionValidator ID="rvValorHora" runat="server" ControlToValidate="txtValorHora" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblsupervisa" runat="server" Text="Supervisa" />
<asp:TextBox ID="txtSupervisor" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtSupervisor" runat="server" ControlToValidate="txtSupervisor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtSupervisor" runat="server" Text="Txt supervisor" />
<asp:Button ID="btnCalcularSemReq" runat="server" Text="<%$ Resources:Idioma, btnCalcularSemReq %>" />
<table id="tblOtrosDatos" runat="server">
<tr><td>
<asp:Label ID="lblSemanaReq" runat="server" Text="<%$ Resources:Idioma, lblSemanaReq %>" />
<asp:Label ID="lblDistribucion" runat="server" Text="Distribucion" />
<asp:Label ID="lblSupervisor" runat="server" Text="<%$ Resources:Idioma, lblSupervisor %>" />
<asp:TextBox ID="txtHorasResp" runat="server" />
<asp:Label ID="lblGerente" runat="server" Text="Gerente" />
<asp:TextBox ID="txtDurHorasGerente" runat="server" />
<asp:Label ID="lblAuditor" runat="server" Text="<%$ Resources:Idioma, lblAuditor %>" />
<asp:TextBox ID="txtDurHorasAud" runat="server" />
<asp:Label ID="lblTiemposEstimados" runat="server" Text="<%$ Resources:Idioma, lblTiemposEstimados %>" />
<asp:GridView ID="gvTiemposEstimados" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
</td></tr>
</table>
</asp:View>
<asp:View ID="Tab2" runat="server">
<asp:Panel ID="panelOtrosGastos" runat="server" />
<asp:Label ID="lblIdOtrosGastos" runat="server" />
<asp:TextBox ID="TxtIdOtroGasto" runat="server" />
<asp:Label ID="Label3" runat="server" Text="Label" />
<asp:TextBox ID="txtDescripcionConsumo" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtDescripcionConsumo" runat="server" ControlToValidate="txtDescripcionConsumo" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lbltxtDescripcionConsumo" runat="server" Text="Txt descripcion consumo" />
<asp:Label ID="Label1" runat="server" Text="Label" />
<asp:TextBox ID="txtPrecio" runat="server" />
<asp:RequiredFieldValidator ID="rvtxtPrecio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblPrecioobligatorio" runat="server" Text="Precioobligatorio" />
<asp:RegularExpressionValidator ID="rvprecioobligatorio" runat="server" ControlToValidate="txtPrecio" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Label ID="lblCatidadexternasotrosgastos" runat="server" Text="Catidadexternasotrosgastos" />
<asp:TextBox ID="txtCantidad" runat="server" />
<asp:RequiredFieldValidator ID="rvCantidadObligatoria" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblCantidadObligatoriaotros" runat="server" Text="Cantidad obligatoriaotros" />
<asp:RegularExpressionValidator ID="rvCantidadobligatoriadeotros" runat="server" ControlToValidate="txtCantidad" ErrorMessage="*" Display="Dynamic" ValidationExpression="^\d+([.,]\d+)?$" />
<asp:Button ID="btnGuardarOtros" runat="server" Text="Guardar otros" />
<asp:Label ID="lblOtrosGastos2" runat="server" Text="Otros gastos" />
<asp:GridView ID="gvOtrosGastos" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
</asp:View>
<asp:View ID="Tab3" runat="server">
<asp:Panel ID="panelAuditores" runat="server" />
<asp:Label ID="lblNombre" runat="server" Text="Nombre" />
<asp:TextBox ID="txtDescripcionAuditoria" runat="server" />
<asp:TextBox ID="txtIdResponsable" runat="server" />
<asp:RequiredFieldValidator ID="rvAuditorobligatorio" runat="server" ControlToValidate="txtIdResponsable" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblAuditorobligatorio" runat="server" Text="Auditorobligatorio" />
<asp:Label ID="lblResponsabilidad" runat="server" Text="<%$ Resources:Idioma, lblResponsabilidad %>" />
<asp:DropDownList ID="drpResponsabilidad" runat="server" />
<asp:Label ID="Label7" runat="server" Text="Label" />
<asp:DropDownList ID="drpCargo" runat="server" />
<asp:Button ID="btnGuardarAud" runat="server" Text="Guardar aud" />
<asp:Label ID="lblAuditores" runat="server" Text="<%$ Resources:Idioma, lblAuditores %>" />
<asp:GridView ID="gvResponsables" runat="server" AutoGenerateColumns="true" AllowPaging="true">
</asp:GridView>
</asp:View>
</asp:MultiView>
</asp:Content>
