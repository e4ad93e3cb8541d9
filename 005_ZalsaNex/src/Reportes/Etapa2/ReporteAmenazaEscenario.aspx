<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazaEscenario" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazaEscenario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazaEscenario, ComAlvozoReportes" />
</asp:Content>
