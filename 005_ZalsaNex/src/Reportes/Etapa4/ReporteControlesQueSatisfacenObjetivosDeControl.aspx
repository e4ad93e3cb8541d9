<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteControlesQueSatisfacenObjetivosDeControl" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteControlesQueSatisfacenObjetivosDeControl" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteControlesQueSatisfacenObjetivosDeControl, ComAlvozoReportes" />
</asp:Content>
