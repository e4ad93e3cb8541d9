<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.InFormeControInternoDetallado" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInformeControlInternoDetallado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.InFormeControInternoDetallado, ComAlvozoReportes" />
</asp:Content>
