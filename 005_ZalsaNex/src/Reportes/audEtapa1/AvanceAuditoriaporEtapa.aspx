<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditoriaporEtapa" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAvanceAuditoriaporEtapa" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AvanceAuditoriaporEtapa, ComAlvozoReportes" />
</asp:Content>
