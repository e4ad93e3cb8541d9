<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResumenCumplimientoControlesporAreaySitio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvControlesAVerificar" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteResultadosEvaluacionporAreaySitio, ComAlvozoReportes" />
</asp:Content>
