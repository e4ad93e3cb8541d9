<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria, ComAlvozoReportes" />
</asp:Content>
