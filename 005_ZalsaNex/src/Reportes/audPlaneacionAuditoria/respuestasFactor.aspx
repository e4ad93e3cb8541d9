<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.respuestasFactor" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.Respuestasfactor, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="<%$ Resources:Idioma, lblNoExiste %>" Visible="false" />
</asp:Content>
