<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarMotivosIncumplimientoE6" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaMotivosE6" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaMotivosIncumplimiento, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" Text="No hay información para el reporte" />
</asp:Content>
