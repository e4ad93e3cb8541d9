<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResultadoEvaluacion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvResultadoEvaluacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ResultadoEvaluacion, ComAlvozoReportes" />
</asp:Content>
