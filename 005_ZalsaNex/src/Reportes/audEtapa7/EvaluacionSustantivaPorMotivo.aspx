<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluacionSustantivaPorMotivo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEvaluacionSustantivaPorMotivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EvaluacionSustantivaPorMotivo, ComAlvozoReportes" />
</asp:Content>
