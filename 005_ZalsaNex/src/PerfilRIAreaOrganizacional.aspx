<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIAreaOrganizacional" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRIArea" runat="server" Text="Perfil de riesgo inherente por área organizacional" />
<asp:GridView ID="gvPerfilRIAreaOrg" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idArea" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="nombreArea" HeaderText="<%$ Resources:Idioma, lblArea %>" />
<asp:BoundField DataField="totalAmenazas" HeaderText="<%$ Resources:Idioma, lblTotalAmenazas %>" />
<asp:BoundField DataField="RiesgoInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="significadoRiesgo" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idArea") %>' Text="<%$ Resources:Idioma, lblVer %>" /><asp:Label ID="lblColor" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorArea" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorArea, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
