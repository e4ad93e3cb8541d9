<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RecomendacionesHallazgos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRecomendacionesHallazgos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.RecomendacionesHallazgoss, ComAlvozoReportes" />
</asp:Content>
