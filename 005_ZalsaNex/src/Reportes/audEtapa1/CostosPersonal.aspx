<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CostosPersonal" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCostosPersonal" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CostosPersonal, ComAlvozoReportes" />
</asp:Content>
