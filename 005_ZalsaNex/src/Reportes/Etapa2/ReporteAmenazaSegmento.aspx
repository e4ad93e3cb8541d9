<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazaSegmento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazaSegmento" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazaSegmento, ComAlvozoReportes" />
</asp:Content>
