<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEscenarioObjetivo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEscenarioObjetivo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteEscenarioObjetivo, ComAlvozoReportes" />
</asp:Content>
