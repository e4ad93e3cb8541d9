<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteGuiaParaIdentificarAplicacionControlesPorEscenarios" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios, ComAlvozoReportes" />
</asp:Content>
