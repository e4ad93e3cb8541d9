<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfileriesgoInherentePorCategoriaRiesgoNivel2" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfileriesgoInherentePorCategoriaRiesgoNivel2" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorCategoriaRiesgoNivel2, ComAlvozoReportes" />
</asp:Content>
