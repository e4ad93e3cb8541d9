<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteResultadosEvaluacionDelphy" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteResultadosEvaluacionDelphy" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteResultadosEvaluacionDelphy, ComAlvozoReportes" />
</asp:Content>
