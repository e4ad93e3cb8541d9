<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteEstudios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvEstudios" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteEstudios, ComAlvozoReportes" />
</asp:Content>
