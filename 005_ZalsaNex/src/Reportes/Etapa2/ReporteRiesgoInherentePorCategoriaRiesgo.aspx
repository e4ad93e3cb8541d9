<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRiesgoInherentePorCategoriaRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRiesgoInherentePorCategoriaRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRiesgoInherentePorCategoriaRiesgo, ComAlvozoReportes" />
</asp:Content>
