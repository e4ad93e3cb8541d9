<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteSegmentos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSegmentos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteSegmentos, ComAlvozoReportes" />
</asp:Content>
