<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteObjetivosControl" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvObjetivosControl" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteObjetivosControl, ComAlvozoReportes" />
</asp:Content>
