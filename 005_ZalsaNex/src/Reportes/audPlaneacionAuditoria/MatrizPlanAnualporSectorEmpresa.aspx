<%@ Page Language="C#" MasterPageFile="~/EncabezadoAudap.Master" AutoEventWireup="false" Inherits="ZalsaNex.MatrizPlanAnualporSectorEmpresa" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContenidoPrincipal" runat="server">
<telerik:ReportViewer ID="rvMatrizPlanAnualporSectorEmpresa" runat="server" Width="100%" Height="600px" Report="Com.Alvozo.Reportes.MatizPlanAnualporSectorEmpresa, ComAlvozoReportes" />
</asp:Content>
