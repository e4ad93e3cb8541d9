<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditoria" %>
<%@ Register Src="~/UCErroresLogicaNegocio.ascx" TagName="UCErroresLogicaNegocio" TagPrefix="uc1" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblTitulo" runat="server" Text="Titulo" />
<uc1:UCErroresLogicaNegocio ID="ucErroresLN" runat="server" />
<asp:Label ID="lblNoMotivosSobretiempo" runat="server" Text="<%$ Resources:Idioma, lblNoMotivosSobretiempo %>" />
<asp:GridView ID="gvListaAvanceAuditoria" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionaMotivo" runat="server" /><asp:Label ID="lblIdMotivos" runat="server" /><asp:Label ID="lblIdEtapa" runat="server" /><asp:Label ID="lblHorasReales" runat="server" /><asp:TextBox ID="txtHorasReales" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblTituloMotivos" runat="server" Text="Titulo motivos" />
<asp:GridView ID="gvMotivosSobretiempo" runat="server" AutoGenerateColumns="true">
<Columns>
<asp:TemplateField><ItemTemplate><asp:CheckBox ID="chkSeleccionaMotivo" runat="server" /><asp:Label ID="lblIdMotivos" runat="server" /><asp:TextBox ID="txtHorasReales" runat="server" /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Button ID="btnGuardar" runat="server" Text="<%$ Resources:Idioma, btnGuardar %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
<asp:Button ID="btnMantMotivosSobretiempo" runat="server" Text="Mant motivos sobretiempo" />
<asp:Panel ID="PanelContGrafica" runat="server" />
<telerik:ReportViewer ID="rvGraficaEstadoAvance" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaEstadoAvanceAuditoria, ComAlvozoReportes" />
</asp:Content>
