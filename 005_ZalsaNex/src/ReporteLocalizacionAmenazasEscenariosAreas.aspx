<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteLocalizacionAmenazasEscenariosAreas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteLocalizacionAmenazasEscenariosAreas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteLocalizacionAmenazasEscenariosAreas, ComAlvozoReportes" />
</asp:Content>
