<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MatrizPlanAnualporSectorCategoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMatrizPlanAnualporSectorCategoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MatizPlanAnualporSectorCategoria, ComAlvozoReportes" />
</asp:Content>
