<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PerfilRIAreaOrganizacionalNivelDos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdArea" runat="server" />
<asp:Label ID="lblIdNivelRojo" runat="server" />
<asp:Label ID="lblIdNivelAmarillo" runat="server" />
<asp:Label ID="lblIdNivelVerde" runat="server" />
<asp:Label ID="lblIdNivelNaranja" runat="server" />
<asp:Label ID="lblIdEstudioAmenazaArea" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPerfilRIArea" runat="server" Text="Perfil RI area" />
<asp:Label ID="lblDatosArea" runat="server" Text="<%$ Resources:Idioma, lblDatosArea %>" />
<asp:Label ID="lblNombreArea" runat="server" Text="Nombre area" />
<asp:Label ID="lblArea" runat="server" Text="<%$ Resources:Idioma, lblArea %>" />
<asp:Label ID="lblNuneroTotalAmenazas" runat="server" Text="Nunero total amenazas" />
<asp:Label ID="lblAmenazas" runat="server" Text="<%$ Resources:Idioma, lblAmenazas %>" />
<asp:Label ID="lblRiesgoCategoria" runat="server" Text="Riesgo categoria" />
<asp:Label ID="lblRiesgoInherente" runat="server" Text="Riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgoInherente" runat="server" Text="Significado riesgo inherente" />
<asp:Label ID="lblSignificadoRiesgo" runat="server" Text="Significado riesgo" />
<asp:Label ID="lblNivel1" runat="server" Text="Nivel" />
<asp:Label ID="lblNivel2" runat="server" Text="Nivel" />
<asp:Label ID="lblNivel3" runat="server" Text="Nivel" />
<asp:Label ID="lblMuyAlto" runat="server" Text="Muy alto" />
<asp:LinkButton ID="lnkNivelMuyAlto" runat="server" Text="Nivel muy alto" />
<asp:Label ID="lblVerMA" runat="server" Text="Ver MA" />
<asp:Label ID="lblAlto" runat="server" Text="<%$ Resources:Idioma, lblAlto %>" />
<asp:LinkButton ID="lnkNivelAlto" runat="server" Text="Nivel alto" />
<asp:Label ID="lblVerA" runat="server" Text="Ver a" />
<asp:Label ID="lblAceptable" runat="server" Text="<%$ Resources:Idioma, lblAceptable %>" />
<asp:LinkButton ID="lnkNivelAceptable" runat="server" Text="Nivel aceptable" />
<asp:Label ID="lblVer" runat="server" Text="<%$ Resources:Idioma, lblVer %>" />
<telerik:ReportViewer ID="rvReporteGraficaPerfileriesgoInherentePorAreaNivel2" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorAreaNivel2, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
