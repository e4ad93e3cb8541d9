<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteIdentificacionControlesPorAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteIdentificacionControlesPorAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteIdentificacionControlesPorAmenaza, ComAlvozoReportes" />
</asp:Content>
