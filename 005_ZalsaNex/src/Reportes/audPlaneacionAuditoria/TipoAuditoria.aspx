<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TipoAuditoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvTipoAuditoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TipoAuditoria, ComAlvozoReportes" />
</asp:Content>
