<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRiesgoAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRiesgoAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRiesgoAmenaza, ComAlvozoReportes" />
</asp:Content>
