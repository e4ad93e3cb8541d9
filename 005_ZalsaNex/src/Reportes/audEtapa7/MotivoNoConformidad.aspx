<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MotivoNoConformidad" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvNoConformidad" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MotivoNoConformidad, ComAlvozoReportes" />
</asp:Content>
