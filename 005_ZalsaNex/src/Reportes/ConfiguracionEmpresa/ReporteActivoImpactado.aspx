<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteActivoImpactado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvActivoImpactado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteActivoImpactado, ComAlvozoReportes" />
</asp:Content>
