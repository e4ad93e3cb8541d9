<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblTitulo" runat="server" Text="Avance de la auditoría" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoMotivosSobretiempo" runat="server" Visible="false" />
<asp:GridView ID="gvListaAvanceAuditoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="descripcion" HeaderText="Etapa" />
<asp:BoundField DataField="porcentaje" HeaderText="%" />
<asp:BoundField DataField="horasEstimadas" HeaderText="Horas estimadas" />
<asp:TemplateField HeaderText="Horas reales">
<ItemTemplate>
<asp:Label ID="lblIdEtapa" runat="server" Text='<%# Eval("id") %>' Visible="false" />
<asp:Label ID="lblHorasReales" runat="server" Text='<%# Eval("horasreales") %>' />
<asp:TextBox ID="txtHorasReales" runat="server" Text='<%# Eval("horasreales") %>' />
</ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="porcentajehorasreales" HeaderText="% real" />
<asp:BoundField DataField="diferencia" HeaderText="Diferencia" />
<asp:BoundField DataField="porcentajediferencia" HeaderText="% diferencia" />
</Columns>
</asp:GridView>
<asp:Label ID="lblTituloMotivos" runat="server" Text="Motivos del sobretiempo" />
<asp:GridView ID="gvMotivosSobretiempo" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:TemplateField>
<ItemTemplate>
<asp:CheckBox ID="chkSeleccionaMotivo" runat="server" />
<asp:Label ID="lblIdMotivos" runat="server" Text='<%# Eval("seleccionado") %>' Visible="false" />
</ItemTemplate>
</asp:TemplateField>
<asp:BoundField DataField="idMotivo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcion" HeaderText="Motivo" />
<asp:BoundField DataField="detalle" HeaderText="<%$ Resources:Idioma, lblDetalle %>" />
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnMantMotivosSobretiempo" runat="server" Text="Motivos de sobretiempo" />
<asp:Panel ID="PanelContGrafica" runat="server" />
<telerik:ReportViewer ID="rvGraficaEstadoAvance" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaEstadoAvanceAuditoria, ComAlvozoReportes" />
</asp:Content>
