<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteFrecuenciaAmenaza" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvFrecuenciaAmenaza" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteFrecuenciaAmenaza, ComAlvozoReportes" />
</asp:Content>
