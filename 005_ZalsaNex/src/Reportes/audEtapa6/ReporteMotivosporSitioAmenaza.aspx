<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteMotivosporSitioAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvHallazgos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteMotivosResultadosporSitioAmenaza, ComAlvozoReportes" />
</asp:Content>
