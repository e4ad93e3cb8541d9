<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRICategoriaRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRICategoria" runat="server" Text="Perfil de riesgo inherente por categoría de riesgo" />
<asp:GridView ID="gvPerfilRICategoria" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idCategoriaRiesgo" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionCategoria" HeaderText="<%$ Resources:Idioma, lblCategoria %>" />
<asp:BoundField DataField="TotalAmenazas" HeaderText="<%$ Resources:Idioma, lblTotalAmenazas %>" />
<asp:BoundField DataField="RInherente" HeaderText="Riesgo inherente" />
<asp:BoundField DataField="significadoRiesgo" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:TemplateField><ItemTemplate><asp:LinkButton ID="lnkVer" runat="server" CommandName="VER" CommandArgument='<%# Eval("idCategoriaRiesgo") %>' Text="<%$ Resources:Idioma, lblVer %>" /><asp:Label ID="lblColor" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgo, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
