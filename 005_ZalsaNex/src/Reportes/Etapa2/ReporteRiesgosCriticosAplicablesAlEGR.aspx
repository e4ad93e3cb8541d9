<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRiesgosCriticosAplicablesAlEGR" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRiesgosCriticosAplicablesAlEGR" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SubReporteRiesgosCriticosAplicablesAlEGR, ComAlvozoReportes" />
</asp:Content>
