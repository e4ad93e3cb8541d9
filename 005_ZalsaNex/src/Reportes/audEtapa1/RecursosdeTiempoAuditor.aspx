<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.RecursosdeTiempoAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRecursosdeTiempoAuditor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.RecursosdeTiempoAuditor, ComAlvozoReportes" />
</asp:Content>
