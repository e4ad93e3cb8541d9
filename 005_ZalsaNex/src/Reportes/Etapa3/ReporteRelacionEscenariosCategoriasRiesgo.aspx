<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteRelacionEscenariosCategoriasRiesgo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteRelacionEscenariosCategoriasRiesgo" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteRelacionEscenariosCategoriasRiesgo, ComAlvozoReportes" />
</asp:Content>
