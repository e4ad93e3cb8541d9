<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazaDependencia" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazaDependencia" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazaDependencia, ComAlvozoReportes" />
</asp:Content>
