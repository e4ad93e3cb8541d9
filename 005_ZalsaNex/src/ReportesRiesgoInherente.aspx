<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportesRiesgoInherente" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioCategoria" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioArea" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioEscenario" runat="server" Visible="false" />
<asp:Label ID="lblVistaReporte" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblReporteRICategoria" runat="server" Text="Riesgo inherente por categoría de riesgo" />
<asp:Label ID="lblReporteRIAreas" runat="server" Text="Riesgo inherente por área" />
<asp:Label ID="lblReporteRIEscenarios" runat="server" Text="Riesgo inherente por escenario" />
<asp:Label ID="lblElemento" runat="server" />
<asp:GridView ID="gvListaAmenaza" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idAmenaza" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionAmenaza" HeaderText="<%$ Resources:Idioma, lblAmenaza %>" />
<asp:BoundField DataField="descripcionProbabilidad" HeaderText="<%$ Resources:Idioma, lblProbabilidad %>" />
<asp:BoundField DataField="valorProbabilidad" HeaderText="<%$ Resources:Idioma, lblValor %>" />
<asp:BoundField DataField="descripcionImpacto" HeaderText="<%$ Resources:Idioma, lblImpacto %>" />
<asp:BoundField DataField="valorImpacto" HeaderText="<%$ Resources:Idioma, lblValor %>" />
<asp:BoundField DataField="descripcionRiesgoInherente" HeaderText="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:TemplateField><ItemTemplate><asp:Label ID="lblColor" runat="server" Visible="false" Text='<%# Eval("colorNivel") %>' /></ItemTemplate></asp:TemplateField>
</Columns>
</asp:GridView>
<asp:Label ID="lblProbabilidad" runat="server" />
<asp:GridView ID="gvSemaforo" runat="server" AutoGenerateColumns="true" ShowFooter="true">
</asp:GridView>
<asp:Label ID="lblImpacto" runat="server" Text="<%$ Resources:Idioma, lblImpacto %>" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
