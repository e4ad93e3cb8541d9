<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RecursosdeTiempo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRecursosdeTiempo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.RecursosdeTiempo, ComAlvozoReportes" />
</asp:Content>
