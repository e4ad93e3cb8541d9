<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEscenarios" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteEscenarios, ComAlvozoReportes" />
</asp:Content>
