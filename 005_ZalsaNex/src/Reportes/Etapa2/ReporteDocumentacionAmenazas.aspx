<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteDocumentacionAmenazas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteDocumentacionAmenazas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteDocumentacionAmenazas, ComAlvozoReportes" />
</asp:Content>
