<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MatrizPlanAnualporTipoAuditoriaCategoria" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMatrizPlanAnualporTipoAuditoriaCategoria" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MatizPlanAnualporTipoAuditoriaCategoria, ComAlvozoReportes" />
</asp:Content>
