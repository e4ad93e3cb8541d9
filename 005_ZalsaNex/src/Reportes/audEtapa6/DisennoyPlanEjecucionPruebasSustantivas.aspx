<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.DisennoyPlanEjecucionPruebasSustantivas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvDiseno" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.DisennoyPlanEjecucionPruebasSustantivas, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:Content>
