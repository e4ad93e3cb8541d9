<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRelacionAreasCategoriasRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRelacionAreasCategoriasRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRelacionAreasCategoriasRiesgo, ComAlvozoReportes" />
</asp:Content>
