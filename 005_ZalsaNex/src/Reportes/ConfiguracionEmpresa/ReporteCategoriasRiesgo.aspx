<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteCategoriasRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCategoriasRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.audReporteCategoriasRiesgo, ComAlvozoReportes" />
</asp:Content>
