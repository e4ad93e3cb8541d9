<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.ComparacionRiesgoResidual" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvInforme" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.ComparacionRiesgoResidual, ComAlvozoReportes" />
</asp:Content>
