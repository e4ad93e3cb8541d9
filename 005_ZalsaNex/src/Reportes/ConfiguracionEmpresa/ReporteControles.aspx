<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteControles" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteControles" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteControles, ComAlvozoReportes" />
</asp:Content>
