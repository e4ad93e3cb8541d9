<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AvanceAuditoriaAcumuladoporAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAvanceAuditoriaAcumuladoporAuditor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AvanceAuditoriaAcumuladoporAuditor, ComAlvozoReportes" />
</asp:Content>
