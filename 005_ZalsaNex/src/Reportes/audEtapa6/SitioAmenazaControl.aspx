<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioAmenazaControl" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSitioAmenazaControl" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioAmenazaControl, ComAlvozoReportes" />
</asp:Content>
