<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ResponsablerporRecomendacionparaEnvioCorreo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvResponsablesdeImplantar" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ResponsablerporRecomendacionparaEnvioCorreo, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:Content>
