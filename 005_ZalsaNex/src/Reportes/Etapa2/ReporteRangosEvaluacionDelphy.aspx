<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRangosEvaluacionDelphy" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRangosEvaluacionDelphy" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRangosEvaluacionDelphy, ComAlvozoReportes" />
</asp:Content>
