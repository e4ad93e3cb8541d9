<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIEscenarioNivelTres" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdEscenario" runat="server" />
<asp:Label ID="lblIdNivel" runat="server" />
<asp:Label ID="lblIdEstudioAmenazaEscenario" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblIndicadoresRangoPerdida" runat="server" Text="Indicadores rango perdida" />
<asp:Label ID="lblDatosEscenario" runat="server" Text="<%$ Resources:Idioma, lblDatosEscenario %>" />
<asp:Label ID="lblNombreEscenario" runat="server" Text="Nombre escenario" />
<asp:Label ID="lblEscenario" runat="server" Text="<%$ Resources:Idioma, lblEscenario %>" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Nunero total amenazas" />
<asp:Label ID="lblAmenazas" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo categoria" />
<asp:Label ID="lblRiesgoInherente" runat="server" Text="Riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="Significado riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" Text="Significado riesgo" />
<asp:GridView ID="gvRangoPerdida" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorEscenarioNivel3" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorEscenarioNivel3, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
