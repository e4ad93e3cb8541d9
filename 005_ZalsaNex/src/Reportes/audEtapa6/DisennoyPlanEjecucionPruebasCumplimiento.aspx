<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DisennoyPlanEjecucionPruebasCumplimiento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvDisenno" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasCumplimiento, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" Text="No hay información para el reporte" />
</asp:Content>
