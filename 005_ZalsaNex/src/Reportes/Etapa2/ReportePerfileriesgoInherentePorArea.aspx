<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfileriesgoInherentePorArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfileriesgoInherentePorArea" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorArea, ComAlvozoReportes" />
</asp:Content>
