<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.SitioPruebaSeleccionadoE6" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvSitioPruebaSeleccionado" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.SitioPruebaSeleccionadoE6, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:Content>
