<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteObjetivosControlPorEscenariosDetalle" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteObjetivosControlPorEscenariosDetalle" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteObjetivosControlPorEscenariosDetalle, ComAlvozoReportes" />
</asp:Content>
