<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasRiesgosDependencias" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasRiesgosDependencias" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasRiesgosDependencias, ComAlvozoReportes" />
</asp:Content>
