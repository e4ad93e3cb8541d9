<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.TecnicasSeleccionadas" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvTecnicasSeleccionadas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.TecnicasSeleccionadas, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Visible="false" Text="No hay información para el reporte" />
</asp:Content>
