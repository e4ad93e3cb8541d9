<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteLocalizacionAmenazasEscenariosCategorias" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteLocalizacionAmenazasEscenariosCategorias" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteLocalizacionAmenazasEscenariosCategorias, ComAlvozoReportes" />
</asp:Content>
