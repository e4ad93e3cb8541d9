<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListarAuditoresRegionalesAsignados" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAuditoresAsignados" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AuditoresAsignadosporRegional, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay auditores asignados a las regionales" Visible="false" />
</asp:Content>
