<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.OtrosRecursos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvOtrosRecursos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.OtrosRecursos, ComAlvozoReportes" />
<asp:Label ID="lblNoInfo" runat="server" Text="No hay información para el reporte" Visible="false" />
</asp:Content>
