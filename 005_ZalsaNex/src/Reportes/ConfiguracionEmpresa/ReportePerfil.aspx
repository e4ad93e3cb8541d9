<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ReportePerfil" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvReportePerfilUsuario" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ReporteUsuarioPerfil, ComAlvozoReportes" />
</asp:Content>
