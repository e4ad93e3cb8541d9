<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ConsolidadoSAPEporCategoriaRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblVerSAPE" runat="server" Text="Protección existente y riesgo residual" />
<asp:Label ID="lblCategoriasRiesgo" runat="server" Text="Categorías de riesgo" />
<asp:GridView ID="gvListaCategorias" runat="server" AutoGenerateColumns="false" ShowFooter="true">
<Columns>
<asp:TemplateField HeaderText="Id"><ItemTemplate><%# Eval("idCategoriaRiesgo") %><asp:Label ID="lblColorRI" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /><asp:Label ID="lblColorRR" runat="server" Visible="false" Text='<%# Eval("colorNivelRR") %>' /></ItemTemplate></asp:TemplateField>
<asp:BoundField DataField="descripcionCategoria" HeaderText="Categorías de riesgo" />
<asp:BoundField DataField="valorRiesgoInherente" HeaderText="Valor RI" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="Hallazgo" HeaderText="<%$ Resources:Idioma, lblHallazgo %>" />
<asp:BoundField DataField="valorProteccion" HeaderText="Valor PE" />
<asp:BoundField DataField="proteccionExistente" HeaderText="Protección existente" />
<asp:BoundField DataField="valorriesgoresidual" HeaderText="Valor RR" />
<asp:BoundField DataField="riesgoResidual" HeaderText="Riesgo residual" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvSemaforo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaConsolidadoPEporCategoria, ComAlvozoReportes" />
<asp:Label ID="lblopinionAuditor0" runat="server" Text="Opinión del auditor" />
<asp:TextBox ID="txtopinionAuditor" runat="server" TextMode="MultiLine" />
<asp:RequiredFieldValidator ID="rfvtxtopinionAuditor" runat="server" ControlToValidate="txtopinionAuditor" ErrorMessage="*" Display="Dynamic" />
<asp:Label ID="lblDescripcionObligatoria" runat="server" Visible="false" />
<asp:Label ID="lblExito" runat="server" Visible="false" />
<asp:Button ID="btnguardarOpinionAuditor" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" CausesValidation="false" />
</asp:Content>
