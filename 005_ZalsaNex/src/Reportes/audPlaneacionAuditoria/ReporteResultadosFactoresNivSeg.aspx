<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteResultadosFactoresNivSeg" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvResultFactoresPorEntidad" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteResultadosFactoresNivSeg, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="<%$ Resources:Idioma, NoInformacion %>" Visible="false" />
</asp:Content>
