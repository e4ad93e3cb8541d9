<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaComprobacion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaComprobacion" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaComprobacion, ComAlvozoReportes" />
</asp:Content>
