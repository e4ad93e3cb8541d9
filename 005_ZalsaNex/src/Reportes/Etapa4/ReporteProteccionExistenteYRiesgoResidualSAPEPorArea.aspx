<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteProteccionExistenteYRiesgoResidualSAPEPorArea" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea, ComAlvozoReportes" />
</asp:Content>
