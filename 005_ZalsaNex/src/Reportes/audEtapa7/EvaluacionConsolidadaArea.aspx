<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluacionConsolidadaArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEvaluacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EvaluacionConsolidadaArea, ComAlvozoReportes" />
</asp:Content>
