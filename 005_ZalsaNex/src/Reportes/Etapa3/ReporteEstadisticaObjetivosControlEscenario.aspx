<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEstadisticaObjetivosControlEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteEstadisticaObjetivosControlEscenario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteEstadisticaObjetivosControlEscenario, ComAlvozoReportes" />
</asp:Content>
