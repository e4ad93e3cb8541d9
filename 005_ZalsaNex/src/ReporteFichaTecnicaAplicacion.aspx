<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteFichaTecnicaAplicacion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteFichaTecnicaAplicacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteFichaTecnicaAplicacion, ComAlvozoReportes" />
</asp:Content>
