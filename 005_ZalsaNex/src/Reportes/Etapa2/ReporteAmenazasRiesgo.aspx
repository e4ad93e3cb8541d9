<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasRiesgo, ComAlvozoReportes" />
</asp:Content>
