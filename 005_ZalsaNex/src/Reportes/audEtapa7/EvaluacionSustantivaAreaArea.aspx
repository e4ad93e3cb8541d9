<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.EvaluacionSustantivaAreaArea" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEvaluacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.EvaluacionAreaArea, ComAlvozoReportes" />
</asp:Content>
