<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIAreaOrganizacionalNivelTres" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdNivel" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenazaArea" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblIndicadoresRangoPerdida" runat="server" Text="Amenazas por rango de pérdida" />
<asp:Label ID="lblDatosArea" runat="server" Text="<%$ Resources:Idioma, lblDatosArea %>" />
<asp:Label ID="lblNombreArea" runat="server" Text="Área:" />
<asp:Label ID="lblArea" runat="server" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Número total de amenazas:" />
<asp:Label ID="lblAmenazas" runat="server" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo inherente:" />
<asp:Label ID="lblRiesgoInherente" runat="server" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" />
<asp:GridView ID="gvRangoPerdida" runat="server" AutoGenerateColumns="false">
<Columns>
<asp:BoundField DataField="idRango" HeaderText="<%$ Resources:Idioma, lblCodigo %>" />
<asp:BoundField DataField="descripcionRango" HeaderText="<%$ Resources:Idioma, lblRango %>" />
<asp:BoundField DataField="totalAmenazas" HeaderText="<%$ Resources:Idioma, lblTotalAmenazas %>" />
</Columns>
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorAreaNivel3" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorAreaNivel3, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
