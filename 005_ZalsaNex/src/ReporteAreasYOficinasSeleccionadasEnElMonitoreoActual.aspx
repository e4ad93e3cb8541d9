<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAreasYOficinasSeleccionadasEnElMonitoreoActual" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioPruebaSeleccionadoE7, ComAlvozoReportes" />
</asp:Content>
