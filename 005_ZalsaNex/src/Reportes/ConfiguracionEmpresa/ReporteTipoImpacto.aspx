<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteTipoImpacto" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvTipoImpacto" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TipoImpacto, ComAlvozoReportes" />
</asp:Content>
