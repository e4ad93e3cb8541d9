<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasAgenteGenerador" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasAgenteGenerador" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasAgenteGenerador, ComAlvozoReportes" />
</asp:Content>
