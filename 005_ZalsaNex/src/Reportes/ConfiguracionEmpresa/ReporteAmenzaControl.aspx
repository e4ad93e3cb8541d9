<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenzaControl" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAmenazaControl" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazaControl, ComAlvozoReportes" />
</asp:Content>
