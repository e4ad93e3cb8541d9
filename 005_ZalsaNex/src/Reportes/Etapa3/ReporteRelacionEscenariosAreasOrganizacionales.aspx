<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRelacionEscenariosAreasOrganizacionales" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRelacionEscenariosAreasOrganizacionales" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRelacionEscenariosAreasOrganizacionales, ComAlvozoReportes" />
</asp:Content>
