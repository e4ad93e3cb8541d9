<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluacionSustantivaPorAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEvaluacionSustantivaPorAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EvaluacionSustantivaPorAmenaza, ComAlvozoReportes" />
</asp:Content>
