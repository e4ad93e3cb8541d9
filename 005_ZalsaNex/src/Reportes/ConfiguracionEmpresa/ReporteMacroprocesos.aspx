<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteMacroprocesos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMacroProcesos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteMacroprocesos, ComAlvozoReportes" />
</asp:Content>
