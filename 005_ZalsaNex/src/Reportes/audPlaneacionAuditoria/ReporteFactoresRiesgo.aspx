<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteFactoresRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvFactoresRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteFactoresRiesgoPorEmpresa, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="<%$ Resources:Idioma, lblNoExiste %>" Visible="false" />
</asp:Content>
