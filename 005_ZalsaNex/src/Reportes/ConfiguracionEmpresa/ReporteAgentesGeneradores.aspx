<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAgentesGeneradores" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAgentesGeneradores" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAgentesGeneradores, ComAlvozoReportes" />
</asp:Content>
