<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfileriesgoInherentePorAreaNivel3" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfileriesgoInherentePorAreaNivel3" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorAreaNivel3, ComAlvozoReportes" />
</asp:Content>
