<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteOficinas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteOficinas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteOficinas, ComAlvozoReportes" />
</asp:Content>
