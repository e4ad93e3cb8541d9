<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AlcancePruebaSustantiva" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAlcancePruebaSustantiva" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AlcancePruebaSustantiva, ComAlvozoReportes" />
</asp:Content>
