<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteListarMotivosIncumplimientoE8" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaMotivosE6" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaMotivosIncumplimientoE8, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:Content>
