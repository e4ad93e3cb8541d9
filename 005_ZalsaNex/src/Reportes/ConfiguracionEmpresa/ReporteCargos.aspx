<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteCargos" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCargos" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteCargos, ComAlvozoReportes" />
</asp:Content>
