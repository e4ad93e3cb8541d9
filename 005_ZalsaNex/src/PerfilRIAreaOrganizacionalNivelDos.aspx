<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIAreaOrganizacionalNivelDos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudio" runat="server" Visible="false" />
<asp:Label ID="lblIdArea" runat="server" Visible="false" />
<asp:Label ID="lblIdNivelRojo" runat="server" Visible="false" />
<asp:Label ID="lblIdNivelAmarillo" runat="server" Visible="false" />
<asp:Label ID="lblIdNivelVerde" runat="server" Visible="false" />
<asp:Label ID="lblIdNivelNaranja" runat="server" Visible="false" />
<asp:Label ID="lblIdEstudioAmenazaArea" runat="server" Visible="false" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" />
<asp:Label ID="lblPerfilRIArea" runat="server" Text="Perfil de riesgo inherente por área organizacional" />
<asp:Label ID="lblDatosArea" runat="server" Text="<%$ Resources:Idioma, lblDatosArea %>" />
<asp:Label ID="lblNombreArea" runat="server" Text="Área:" />
<asp:Label ID="lblArea" runat="server" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Número total de amenazas:" />
<asp:Label ID="lblAmenazas" runat="server" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo inherente:" />
<asp:Label ID="lblRiesgoInherente" runat="server" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="<%$ Resources:Idioma, lblSignificadoRI %>" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" />
<asp:Label ID="lblNivel1" runat="server" Text="Nivel" />
<asp:LinkButton ID="lnkNivelMuyAlto" runat="server" Text="Muy alto" Visible="false" />
<asp:Label ID="lblMuyAlto" runat="server" />
<asp:Label ID="lblVerMA" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<asp:Label ID="lblNivel2" runat="server" Text="Nivel" />
<asp:LinkButton ID="lnkNivelAlto" runat="server" Text="<%$ Resources:Idioma, lblAlto %>" Visible="false" />
<asp:Label ID="lblAlto" runat="server" />
<asp:Label ID="lblVerA" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<asp:Label ID="lblNivel3" runat="server" Text="Nivel" />
<asp:LinkButton ID="lnkNivelAceptable" runat="server" Text="<%$ Resources:Idioma, lblAceptable %>" Visible="false" />
<asp:Label ID="lblAceptable" runat="server" />
<asp:Label ID="lblVer" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorAreaNivel2" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorAreaNivel2, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
