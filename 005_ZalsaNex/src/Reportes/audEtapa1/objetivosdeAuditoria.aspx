<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.objetivosdeAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvobjetivosdeAuditoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.objetivosdeAuditoria, ComAlvozoReportes" />
</asp:Content>
