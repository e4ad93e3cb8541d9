<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRISegmento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblIdEmpresa" runat="server" />
<asp:Label ID="lblIdEstudio" runat="server" />
<asp:Label ID="lblIdAgente" runat="server" />
<asp:Label ID="lblEmpresa" runat="server" Text="<%$ Resources:Idioma, lblEmpresa %>" />
<asp:Label ID="lblNombreEmpresa" runat="server" Text="Nombre empresa" />
<asp:Label ID="lblEstudio" runat="server" Text="<%$ Resources:Idioma, lblEstudio %>" />
<asp:Label ID="lblNombreEstudio" runat="server" Text="Nombre estudio" />
<asp:Label ID="lblPerfilRISegmento" runat="server" Text="Perfil RI segmento" />
<asp:Label ID="lblNoSegmento" runat="server" Text="No segmento" />
<asp:GridView ID="gvPerfilRISegmento" runat="server" AutoGenerateColumns="true">
</asp:GridView>
<telerik:ReportViewer ID="rvReporteGraficaRiesgoInherentePorSegmento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGraficaRiesgoInherentePorSegmento, ComAlvozoReportes" />
<asp:Button ID="btnReporte" runat="server" Text="<%$ Resources:Idioma, btnReporte %>" />
</asp:Content>
