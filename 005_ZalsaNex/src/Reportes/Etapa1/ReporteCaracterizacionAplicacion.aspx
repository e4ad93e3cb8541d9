<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteCaracterizacionAplicacion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteCaracterizacionAplicacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteCaracterizacionAplicacion, ComAlvozoReportes" />
</asp:Content>
