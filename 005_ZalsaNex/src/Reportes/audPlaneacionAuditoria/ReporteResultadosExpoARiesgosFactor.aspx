<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteResultadosExpoARiesgosFactor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteResultadosExpoARiesgosFactor, ComAlvozoReportes" />
</asp:Content>
