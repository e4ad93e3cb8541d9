<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditoriaporAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAvanceAuditoriaporAuditor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AvanceAuditoriaporAuditor, ComAlvozoReportes" />
</asp:Content>
