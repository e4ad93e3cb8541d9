<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAmenazas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazas, ComAlvozoReportes" />
</asp:Content>
