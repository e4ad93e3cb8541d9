<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteObjetivosControlEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteObjetivosControlEscenario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteObjetivosControlEscenario, ComAlvozoReportes" />
</asp:Content>
