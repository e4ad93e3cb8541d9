<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.PortadaIAConsolidadoArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvPortada" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteIAConsolidadoArea, ComAlvozoReportes" />
</asp:Content>
