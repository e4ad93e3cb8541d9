<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.Criterio" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCriterio" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.Criterio, ComAlvozoReportes" />
</asp:Content>
