<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario, ComAlvozoReportes" />
</asp:Content>
