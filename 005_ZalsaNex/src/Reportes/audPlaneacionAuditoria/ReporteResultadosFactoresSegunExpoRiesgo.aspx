<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteResultadosFactoresSegunExpoRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvResultadosFactoresPorExpoRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteResultadosFactoresSegunExpoRiesgo, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="<%$ Resources:Idioma, NoInformacion %>" Visible="false" />
</asp:Content>
