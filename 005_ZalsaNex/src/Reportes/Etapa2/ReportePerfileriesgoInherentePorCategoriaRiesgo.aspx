<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfileriesgoInherentePorCategoriaRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfileriesgoInherentePorCategoriaRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorCategoriaRiesgo, ComAlvozoReportes" />
</asp:Content>
