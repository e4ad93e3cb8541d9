<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ListaChequeoAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvListaChequeoAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ListaChequeoAmenaza, ComAlvozoReportes" />
</asp:Content>
