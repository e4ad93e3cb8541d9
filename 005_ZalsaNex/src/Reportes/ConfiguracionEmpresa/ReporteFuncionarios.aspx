<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReporteFuncionarios" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvFuncionarios" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteFuncionarios, ComAlvozoReportes" />
</asp:Content>
