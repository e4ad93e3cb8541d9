<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ControlesSeleccionadosxTecnicaSeleccionada" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvControlesAVerificar" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ControlesSeleccionadosxTecnicaSeleccionada, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" Text="No hay información para el reporte" />
</asp:Content>
