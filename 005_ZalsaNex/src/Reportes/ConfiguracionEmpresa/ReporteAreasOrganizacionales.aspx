<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAreasOrganizacionales" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAreasOrganizacionales" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAreasOrganizacionales, ComAlvozoReportes" />
</asp:Content>
