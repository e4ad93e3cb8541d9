<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.NotasAuditor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvNotasAuditor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.NotasAuditorPendientes, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay notas pendientes en esta etapa" Visible="false" />
</asp:Content>
