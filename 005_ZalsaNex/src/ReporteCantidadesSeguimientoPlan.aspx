<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteCantidadesSeguimientoPlan" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvRespuestaFactor" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteCantidadesSeguimientoPlan, ComAlvozoReportes" />
</asp:Content>
