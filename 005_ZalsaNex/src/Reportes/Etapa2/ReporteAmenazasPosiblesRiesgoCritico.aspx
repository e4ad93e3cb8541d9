<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteAmenazasPosiblesRiesgoCritico" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReporteAmenazasPosiblesRiesgoCritico" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteAmenazasPosiblesRiesgoCritico, ComAlvozoReportes" />
</asp:Content>
