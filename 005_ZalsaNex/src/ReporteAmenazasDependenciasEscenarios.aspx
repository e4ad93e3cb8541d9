<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasDependenciasEscenarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasEscenariosCategorias" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasEscenariosCategorias, ComAlvozoReportes" />
</asp:Content>
