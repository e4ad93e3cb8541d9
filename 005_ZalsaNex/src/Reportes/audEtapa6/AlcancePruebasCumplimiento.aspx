<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.AlcancePruebasCumplimiento" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvAlcance" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.AlcancePruebasCumplimiento, ComAlvozoReportes" />
</asp:Content>
