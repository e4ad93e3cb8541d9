<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteVulnerabilidad" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvVulnerabilidad" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteVulnerabilidad, ComAlvozoReportes" />
</asp:Content>
