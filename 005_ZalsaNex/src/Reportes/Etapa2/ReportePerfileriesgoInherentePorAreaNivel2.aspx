<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfileriesgoInherentePorAreaNivel2" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfileriesgoInherentePorAreaNivel2" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorAreaNivel2, ComAlvozoReportes" />
</asp:Content>
