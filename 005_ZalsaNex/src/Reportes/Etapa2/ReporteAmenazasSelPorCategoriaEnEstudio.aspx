<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasSelPorCategoriaEnEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
<telerik:ReportViewer ID="rvAmenazasSelPorCategoriaEnEstudio" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasSelPorCategoriaEnEstudio, ComAlvozoReportes" />
</asp:Content>
