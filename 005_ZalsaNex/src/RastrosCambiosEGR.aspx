<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRastrosCambios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRastrosCambios" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRastrosCambios, ComAlvozoReportes" />
</asp:Content>
