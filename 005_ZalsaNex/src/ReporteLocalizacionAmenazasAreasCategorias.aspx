<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteLocalizacionAmenazasAreasCategorias" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteLocalizacionAmenazasAreasCategorias" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteLocalizacionAmenazasAreasCategorias, ComAlvozoReportes" />
</asp:Content>
