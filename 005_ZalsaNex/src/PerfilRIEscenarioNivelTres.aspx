<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIEscenarioNivelTres" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdEscenario" runat="server" Visible="false" />
<asp:Label ID="lblIdNivel" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblIndicadoresRangoPerdida" runat="server" Text="Amenazas por rango de pérdida" />
<asp:Label ID="lblDatosEscenario" runat="server" Text="<%$ Resources:Idioma, lblDatosEscenario %>" />
<asp:Label ID="lblNombreEscenario" runat="server" Text="Escenario:" />
<asp:Label ID="lblEscenario" runat="server" />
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
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorEscenarioNivel3" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorEscenarioNivel3, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
