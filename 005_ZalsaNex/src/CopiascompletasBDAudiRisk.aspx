<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.CopiascompletasBDAudiRisk" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvCopiasCompletas" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.CopiascompletasBDAudiRisk, ComAlvozoReportes" />
</asp:Content>
