<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaChequeo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaChequeo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaChequeo, ComAlvozoReportes" />
</asp:Content>
