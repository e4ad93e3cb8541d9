<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasEstudio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasEstudio" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasEstudio, ComAlvozoReportes" />
</asp:Content>
