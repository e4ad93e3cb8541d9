<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioAmenazaControlResumido" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSitioAmenazaControlResumido" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioAmenazaControlResumido, ComAlvozoReportes" />
</asp:Content>
